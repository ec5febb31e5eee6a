''' <summary>
''' Starts the screen on a freshly initialised database holding one TANTO row. It checks that the
''' unit radio is already 品番 during Load, that the TANTO name fills header slot 9, and that the
''' grid's first header reads 仕入先.
''' </summary>
Public Class 起動Tests

    <Fact>
    Public Sub 新しいデータベースで起動すると担当者名がヘッダーに出る()
        subDB初期化("INSERT INTO TANTO (KAISYA, CD, NM) VALUES (1, 1, '山田太郎')")
        ' 出力単位は Load の時から定義の既定（１つ目の品番別）を選んでいる
        Dim blnUnit() As Boolean = Nothing
        Dim frm As frmH2540HR = fnc画面起動(Sub(s, e) blnUnit = {CType(s, frmH2540HR).rbn_品番.Checked, CType(s, frmH2540HR).rbn_SKU.Checked})
        Try
            Assert.Equal({True, False}, blnUnit)
            Assert.Equal("山田太郎", frm.CntHP.mcntHP_NAME(9))
            Assert.Equal("仕入先", frm.mrsMEISAI.ColumnHeaders(0).Cells(0).Value)
        Finally
            frm.Close()
        End Try
    End Sub

End Class
