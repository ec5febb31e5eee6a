' Stand-in for H8233MT, another program's stock-table (在庫表) screen: it shows the criteria it was
' given in a list and closes; it has no data of its own. Also its value objects Tenpo and SiireHinban.
Imports System.Collections.Generic
Imports System.Windows.Forms

Namespace H8233MT

    Public Class SearchCriteria
        Public Property Hinban As String
        Public Property Maker As Integer
        Public Property ColorName As String
        Public Property SizeName As String
    End Class

    Public Class mFrmH8233MT
        Inherits Form

        Private ReadOnly lstCriteria As New ListBox() With {.Dock = DockStyle.Fill}

        Public Property Criteria As List(Of SearchCriteria)

        Public Sub New()
            Me.Text = "在庫表"
            Me.KeyPreview = True
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.Controls.Add(lstCriteria)
            Dim btnClose As New Button() With {.Text = "閉じる", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}
            Me.Controls.Add(btnClose)
            Me.CancelButton = btnClose
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            If Criteria IsNot Nothing Then
                For Each sc As SearchCriteria In Criteria
                    lstCriteria.Items.Add(String.Join(" ", sc.Hinban, sc.Maker, sc.ColorName, sc.SizeName).Trim())
                Next
            End If
            MyBase.OnLoad(e)
        End Sub
    End Class

End Namespace

Namespace H8233MT.ValueObject

    Public Class Tenpo
        Public Property Cd As Integer
        Public Property GroupCd As Integer
    End Class

    Public Class SiireHinban
        Public ReadOnly Property Siire As Integer
        Public ReadOnly Property Hinban As String

        Public Sub New(ByVal siire As Integer, ByVal hinban As String)
            Me.Siire = siire
            Me.Hinban = hinban
        End Sub

        ''' <summary>(仕入先,品番) の行値。例: (1234,'AB-001')</summary>
        Public ReadOnly Property ToSqlValue As String
            Get
                Return "(" & Siire & ",'" & Hinban.Replace("'", "''") & "')"
            End Get
        End Property
    End Class

End Namespace
