Public Class 起動Tests

    <Fact>
    Public Sub 新しいデータベースで起動すると担当者名がヘッダーに出る()
        subDB初期化("INSERT INTO TANTO (KAISYA, CD, NM) VALUES (1, 1, '山田太郎')")
        Dim frm As frmH2540HR = fnc画面起動()
        Try
            Assert.Equal("山田太郎", frm.CntHP.mcntHP_NAME(9))
            Assert.Equal("仕入先", frm.mrsMEISAI.ColumnHeaders(0).Cells(0).Value)
        Finally
            frm.Close()
        End Try
    End Sub

End Class
