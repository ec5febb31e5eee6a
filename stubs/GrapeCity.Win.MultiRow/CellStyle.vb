' Stand-in for the MultiRow grid library: cell styles, borders and the enums the Template1 designer and the form set.
' The grid draws with BackColor, ForeColor, Font, TextAlign, WordWrap and Border; the rest is only stored.
Imports System.Drawing
Imports System.Windows.Forms

Namespace GrapeCity.Win.MultiRow

    Public Class CellStyle
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property DisabledForeColor As Color
        Public Property Font As Font
        Public Property Border As Border
        Public Property TextAlign As MultiRowContentAlignment
        Public Property WordWrap As MultiRowTriState
        Public Property ImageAlign As MultiRowContentAlignment
        Public Property ImeMode As ImeMode
        Public Property ImeSentenceMode As ImeSentenceMode
        Public Property TextAngle As Single
        Public Property TextEffect As TextEffect
        Public Property TextImageRelation As MultiRowTextImageRelation
        Public Property TextIndent As Integer
        ' 交互行の背景: GradientColors(0) を使う
        Public Property GradientColors As Color()
        Public Property GradientDirection As GradientDirection
        Public Property GradientStyle As GradientStyle
    End Class

    Public Class Border
        Public Property Outline As Line
        Public Property Left As Line
        Public Property Top As Line
        Public Property Right As Line
        Public Property Bottom As Line
    End Class

    ''' <summary>
    ''' Style is only stored. This grid draws every Line as a one-pixel solid pen of its Color,
    ''' whereas the library draws each LineStyle differently.
    ''' </summary>
    Public Class Line
        Public ReadOnly Property Style As LineStyle
        Public ReadOnly Property Color As Color

        Public Sub New(ByVal style As LineStyle, ByVal color As Color)
            Me.Style = style
            Me.Color = color
        End Sub
    End Class

    Public Enum LineStyle
        Thin
        Hair
    End Enum

    Public Enum MultiRowContentAlignment
        MiddleLeft
        MiddleCenter
        MiddleRight
    End Enum

    Public Enum MultiRowTriState
        [False]
        [True]
    End Enum

    Public Enum ImeSentenceMode
        [On]
    End Enum

    Public Enum TextEffect
        Flat
        Inset
        Embed
    End Enum

    Public Enum MultiRowTextImageRelation
        ImageBeforeText
        Overlay
    End Enum

    Public Enum GradientDirection
        Center
    End Enum

    Public Enum GradientStyle
        Vertical
    End Enum

    Public Enum HoverDirection
        None
    End Enum

    Public Enum MultiRowSelectionMode
        [Default]
        Cell
        RowHeader
    End Enum

    Public Enum ResizeMode
        None
    End Enum

    Public Enum CellButtonVisibility
        Visible
        NotShown
    End Enum

    Public Enum ViewMode
        ListBox
    End Enum

    Public Enum HorizontalAutoSizeMode
        None
    End Enum

End Namespace
