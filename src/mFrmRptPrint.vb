'''=========================================================================
'''<summary>プリント中ダイアログ</summary>
'''<remarks>表示されたら gintPrintType（1:プレビュー 2:印刷 3:ＰＤＦ）の帳票を出力して閉じる。</remarks>
'''=========================================================================
Public Class mFrmRptPrint

    Private Sub mFrmRptPrint_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Paints the dialog before the output runs synchronously on this thread.
        Me.Refresh()
        Me.Cursor = Cursors.WaitCursor

        Try
            sub帳票出力(gintPrintType, Me)
        Catch ex As Exception
            MessageBox.Show("帳票を出力できませんでした。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.Cursor = Cursors.Default
        ' Closes whether the output succeeded or the error was shown.
        Me.Close()

    End Sub

End Class
