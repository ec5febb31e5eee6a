''' <summary>
''' レポートコード指定。1行に1件、開始だけならそのコード、終了もあれば「開始-終了」の範囲として
''' mstrReportCode に返す（fncWhereReport が解釈する形）。件数は mintItemCount。
''' </summary>
Public Class mFrmレポート選択
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prefixed to the window title, as in mstr名称 &amp; "指定".
    ''' </summary>
    Public mstr名称 As String
    ''' <summary>
    ''' On input an element may itself hold a comma list, which Load splits. On output each element
    ''' is one code or one "from-to" range, or the array is Nothing when nothing was entered.
    ''' </summary>
    Public mstrReportCode() As String
    Public mintItemCount As Integer
    ''' <summary>
    ''' True only after a valid OK; Load resets it.
    ''' </summary>
    Public mblnOutFlag As Boolean

    ''' <summary>
    ''' The user can add rows. The empty new-row line has Nothing cells, which OK reads as blank and
    ''' skips.
    ''' </summary>
    Friend WithEvents dgvCode As New DataGridView With {.Location = New Point(12, 12), .Size = New Size(260, 240), .RowHeadersVisible = False, .AllowUserToResizeRows = False}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(116, 260)}
    Friend WithEvents btnCancel As New Button With {.Text = "キャンセル", .Location = New Point(196, 260), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.ClientSize = New Size(284, 296)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        dgvCode.Columns.Add("FROM", "開始")
        dgvCode.Columns.Add("TO", "終了")
        Me.Controls.AddRange(New Control() {dgvCode, btnOK, btnCancel})
        Me.CancelButton = btnCancel
    End Sub

    Private Sub mFrmレポート選択_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        mblnOutFlag = False
        Me.Text = mstr名称 & "指定"
        If mstrReportCode Is Nothing Then Exit Sub
        ' For example {"5,10-20"} gives the items "5" and "10-20".
        For Each strItem As String In mstrReportCode.SelectMany(Function(s) Split(s, ","))
            ' The appended dash guarantees two parts: "5" becomes "5-" and gives {"5", ""}.
            ' "10-20" becomes "10-20-", and Take(2) gives {"10", "20"}.
            dgvCode.Rows.Add(Split(strItem & "-", "-").Take(2).ToArray)
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim lstCode As New List(Of String)
        Dim lngFrom, lngTo As Long
        ' Commits the cell still being edited so its text is read below.
        dgvCode.EndEdit()
        For Each dgr As DataGridViewRow In dgvCode.Rows
            ' CStr of a Nothing cell value gives "", so untouched cells count as blank.
            Dim strFrom As String = Trim(CStr(dgr.Cells(0).Value))
            Dim strTo As String = Trim(CStr(dgr.Cells(1).Value))
            If strFrom = "" AndAlso strTo = "" Then Continue For
            ' コードは0以上の整数、範囲は開始≦終了
            If Not Long.TryParse(strFrom, lngFrom) OrElse lngFrom < 0 OrElse
               (strTo <> "" AndAlso (Not Long.TryParse(strTo, lngTo) OrElse lngTo < lngFrom)) Then
                ' A from of "-1", a non-numeric from, or a to of "20" with a from of "30" all end
                ' here. The first bad row gets focus and nothing is returned.
                MsgBox("入力が正しくありません")
                dgvCode.CurrentCell = dgr.Cells(0)
                Exit Sub
            End If
            ' Normalises the text: " 007 " becomes "7", and "10" with "20" becomes "10-20".
            lstCode.Add(If(strTo = "", CStr(lngFrom), lngFrom & "-" & lngTo))
        Next
        ' When every row is blank, the codes become Nothing and the count 0, but mblnOutFlag is
        ' still set True.
        mstrReportCode = If(lstCode.Count = 0, Nothing, lstCode.ToArray)
        mintItemCount = lstCode.Count
        mblnOutFlag = True
        Me.Close()
    End Sub

End Class
