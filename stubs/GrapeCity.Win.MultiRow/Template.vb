' Stand-in for the MultiRow grid library: the template (one Row section laid out once per record, and the
' column header sections), sections and their cell collections.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Data

Namespace GrapeCity.Win.MultiRow

    Public Class Template
        Public ReadOnly Property Row As New Row()
        Public ReadOnly Property ColumnHeaders As New List(Of ColumnHeaderSection)
        Public Property Height As Integer
        Public Property Width As Integer
    End Class

    Public Class CellCollection
        Inherits Collection(Of Cell)

        ' セル名で引く (なければ Nothing)
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Cell
            Get
                For Each c As Cell In Me
                    If c.Name = name Then Return c
                Next
                Return Nothing
            End Get
        End Property
    End Class

    Public Class Section
        Private mCells As CellCollection

        Public Property Name As String = ""
        Public Property Height As Integer
        Public Property Width As Integer

        Public ReadOnly Property Cells As CellCollection
            Get
                If mCells Is Nothing Then mCells = CreateCells()
                Return mCells
            End Get
        End Property

        Friend Overridable Function CreateCells() As CellCollection
            Return New CellCollection()
        End Function
    End Class

    Public Class ColumnHeaderSection
        Inherits Section
    End Class

    ''' <summary>
    ''' テンプレートの行、またはグリッドの1データ行。データ行のセルはテンプレートのセルと同名で、
    ''' Value に連結値を持つ (作成時の値)。
    ''' </summary>
    Public Class Row
        Inherits Section

        Private ReadOnly mTemplateRow As Row

        Public Property Border As Border
        Public ReadOnly Property DataBoundItem As Object

        Public Sub New()
        End Sub

        Friend Sub New(ByVal templateRow As Row, ByVal item As DataRowView)
            mTemplateRow = templateRow
            DataBoundItem = item
        End Sub

        Friend Overrides Function CreateCells() As CellCollection
            Dim cells As New CellCollection()
            If mTemplateRow IsNot Nothing Then
                For Each c As Cell In mTemplateRow.Cells
                    ' Every data-row cell is a plain Cell carrying only Name, DataField and the
                    ' bound value, so the template cell's type, style and ReadOnly are not copied.
                    ' In the library, a row's cells keep their template cell's type.
                    cells.Add(New Cell With {.Name = c.Name, .DataField = c.DataField, .Value = c.BoundValue(CType(DataBoundItem, DataRowView))})
                Next
            End If
            Return cells
        End Function
    End Class

End Namespace
