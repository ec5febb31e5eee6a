' Stand-in for the MultiRow grid library: the cell types of Template1. A cell shows its DataField's value
' (or its own Value when unbound); FormatValue gives the text the grid draws.
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms

Namespace GrapeCity.Win.MultiRow

    ''' <summary>
    ''' DateTimePickerCell ignores its Format property when it produces display text. Its
    ''' FormatValue always gives yyyy/MM/dd in the invariant culture, whereas the library's cell
    ''' formats the date according to Format.
    ''' </summary>
    Public Class Cell
        Private mStyle As CellStyle

        Public Property Name As String = ""
        Public Property Location As Point
        Public Property Size As Size
        Public Property TabIndex As Integer
        Public Property Value As Object
        Public Property DataField As String = ""
        Public Property [ReadOnly] As Boolean

        Public Property Style As CellStyle
            Get
                If mStyle Is Nothing Then mStyle = New CellStyle()
                Return mStyle
            End Get
            Set(ByVal value As CellStyle)
                mStyle = value
            End Set
        End Property

        ' 行のデータ (未連結・行なしは Value)
        Friend Function BoundValue(ByVal item As DataRowView) As Object
            If item Is Nothing OrElse DataField = "" Then Return Value
            Return item(DataField)
        End Function

        Friend Overridable Function FormatValue(ByVal v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return v.ToString()
        End Function
    End Class

    Public Class HeaderCell
        Inherits Cell
        Public Property FlatStyle As FlatStyle
        Public Property HoverDirection As HoverDirection
    End Class

    Public Class ColumnHeaderCell
        Inherits HeaderCell
        Public Property SortCellName As String = ""
        Public Property SelectionMode As MultiRowSelectionMode
        Public Property ResizeMode As ResizeMode
    End Class

    Public Class RowHeaderCell
        Inherits HeaderCell
        Public Property ShowIndicator As Boolean
    End Class

    Public Class LabelCell
        Inherits Cell
    End Class

    Public Class NumericUpDownCell
        Inherits Cell
        Public Property DecimalPlaces As Integer
        Public Property ThousandsSeparator As Boolean
        Public Property Increment As Decimal
        Public Property InterceptArrowKeys As Boolean
        Public Property ShowSpinButton As CellButtonVisibility
        Public Property ShowSpinButtonInEditState As Boolean

        Friend Overrides Function FormatValue(ByVal v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return Convert.ToDecimal(v).ToString(If(ThousandsSeparator, "N", "F") & DecimalPlaces)
        End Function
    End Class

    Public Class DateTimePickerCell
        Inherits Cell
        Public Property Format As DateTimePickerFormat
        Public Property ShowDropDownButton As CellButtonVisibility
        Public Property ShowSpinButtonInEditState As Boolean

        Friend Overrides Function FormatValue(ByVal v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return Convert.ToDateTime(v).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class

    ' クリックで DataField の値 (Boolean) を反転する
    Public Class CheckBoxCell
        Inherits Cell
        Public Property CheckAlign As ContentAlignment
    End Class

End Namespace
