Imports Oracle.DataAccess.Client

''' <summary>
''' クラス選択。クラスマスタ（CLASS）の mintClass_S～mintClass_E のコードをチェックで選び、
''' OK で mudtClass_SET・mintClass_Max・mblnOutFlag に返す。前回の選択は mudtClass_SET で受け取る。
''' </summary>
Public Class mFrmクラス選択
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prefixed to the window title, as in mstr名称 &amp; "選択".
    ''' </summary>
    Public mstr名称 As String
    Public mintClass_Max As Integer
    ''' <summary>
    ''' Both input and output. On load, entries with blnSEL set mark the codes to pre-check. OK
    ''' rebuilds the array with one entry per row read, checked or not.
    ''' </summary>
    Public mudtClass_SET() As udtClass_SETData
    ''' <summary>
    ''' mintClass_S and mintClass_E are the inclusive bounds of the BETWEEN on CD.
    ''' </summary>
    Public mintClass_S As Integer
    Public mintClass_E As Integer
    ''' <summary>
    ''' True only after OK; Load resets it, so cancelling or closing leaves it False.
    ''' </summary>
    Public mblnOutFlag As Boolean

    ''' <summary>
    ''' Rows are kept in query order, so list index i and row i always describe the same code; OK
    ''' depends on this.
    ''' </summary>
    Private ReadOnly mdtbClass As New DataTable

    Friend WithEvents lstClass As New CheckedListBox With {.Location = New Point(12, 12), .Size = New Size(300, 300), .CheckOnClick = True}
    Friend WithEvents btn全選択 As New Button With {.Text = "全選択", .Location = New Point(12, 320)}
    Friend WithEvents btn全解除 As New Button With {.Text = "全解除", .Location = New Point(92, 320)}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(172, 320)}
    Friend WithEvents btnCancel As New Button With {.Text = "キャンセル", .Location = New Point(252, 320), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.ClientSize = New Size(340, 356)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Controls.AddRange(New Control() {lstClass, btn全選択, btn全解除, btnOK, btnCancel})
        Me.CancelButton = btnCancel
    End Sub

    Private Sub mFrmクラス選択_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Reset on every load, so a reused instance reports False unless OK is pressed again.
        mblnOutFlag = False
        Me.Text = mstr名称 & "選択"

        Using cmd As OracleCommand = mcnnMate.CreateCommand
            ' ORDER BY CD fixes the row order that the list items follow.
            cmd.CommandText = "SELECT CD, NM FROM CLASS WHERE KAISYA = :kaisya AND CD BETWEEN :cd_s AND :cd_e ORDER BY CD"
            cmd.Parameters.Add("kaisya", CObj(gintIni会社))
            cmd.Parameters.Add("cd_s", CObj(mintClass_S))
            cmd.Parameters.Add("cd_e", CObj(mintClass_E))
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                mdtbClass.Load(rdr)
            End Using
        End Using

        For Each dr As DataRow In mdtbClass.Rows
            Dim intCd As Integer = CInt(dr("CD"))
            ' 前回選択していたコードはチェックを付けて表示する
            Dim blnSEL As Boolean = mudtClass_SET IsNot Nothing AndAlso mudtClass_SET.Any(Function(u) u.blnSEL AndAlso u.intCd = intCd)
            ' The item text is the code and the trimmed name: code 12 with name "ABC " shows as
            ' "12 ABC".
            lstClass.Items.Add(Format(intCd, "####0") & " " & dr("NM").ToString.Trim, blnSEL)
        Next
    End Sub

    ''' <summary>
    ''' Handles both buttons: the select-all button checks every item, and the clear button passes
    ''' False and unchecks every item.
    ''' </summary>
    Private Sub btn全選択_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn全選択.Click, btn全解除.Click
        For i As Integer = 0 To lstClass.Items.Count - 1
            lstClass.SetItemChecked(i, sender Is btn全選択)
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        mintClass_Max = mdtbClass.Rows.Count
        ' With zero rows this is ReDim to -1, which leaves an empty array and mintClass_Max at 0.
        ReDim mudtClass_SET(mintClass_Max - 1)
        For i As Integer = 0 To mintClass_Max - 1
            ' Reads the check state by index and relies on list order matching mdtbClass row
            ' order.
            mudtClass_SET(i).blnSEL = lstClass.GetItemChecked(i)
            mudtClass_SET(i).intCd = CInt(mdtbClass.Rows(i)("CD"))
            ' The name is stored untrimmed, unlike the list text.
            mudtClass_SET(i).strNM = mdtbClass.Rows(i)("NM").ToString
        Next
        mblnOutFlag = True
        ' Close on a modal form gives DialogResult Cancel, so mblnOutFlag is what tells OK apart
        ' from cancel.
        Me.Close()
    End Sub

End Class
