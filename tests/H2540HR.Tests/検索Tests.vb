' F12 検索: 条件チェック、指定日基準・投入日基準 × 品番別・SKU別、在庫有・売上数の絞込、見出しの並び替え
' 投入期間 2024/03/01～03/31、指定日 2024/04/18(木)、週は日曜始まり、開始週 2。
' 店舗 102 には棚卸日がなく、JAN 12 のカラー(2)と XY-200 のカラー・サイズ(0)は名称マスタにない。
' 代替 Oracle の書き換えに当たる検索: 指定日基準(品番別) … TANRI の (+)、別名のない副問合せ、全角空白(ORDER BY)
'                                     投入日基準(品番別) … TANRI の (+) (fncSQL_ZAIKO_投入日基準)
'                                     SKU別 (両基準)      … SNAME sn1・sn2 の (+)
Imports GrapeCity.Win.MultiRow
Imports System.Reflection

Public Class 検索Tests

    ''' <summary>
    ''' Shared rows for every test here, loaded through fnc検索画面. AB-100 has JANs 11 and 12, and
    ''' XY-200 has JAN 21. Only store 101 has a TANRI count date, so store 102's stock is built from
    ''' movements alone.
    ''' </summary>
    Private Shared ReadOnly mstrData() As String = {
        "INSERT INTO TENPO VALUES (1,101,'本店',1),(1,102,'駅前店',1)",
        "INSERT INTO SNAME VALUES (1,8,1,'赤'),(1,6,1,'S'),(1,6,2,'M')",
        "INSERT INTO BUMON VALUES (1,10,'婦人',1,0)",
        "INSERT INTO TAXMF VALUES (1,1,0,8,20191001,10)",
        "INSERT INTO SYOHN (KAISYA,TENPO,CD,SSDATE,HINBAN,NM,MAKER,SIIRE,BUMON,COLONO,SIZENO,DKIN,UKIN,TEIKA) VALUES " &
        "(1,101,11,20240305,'AB-100','シャツ',12,1001,10,1,1,1000,1900,2000),(1,102,11,20240310,'AB-100','シャツ',12,1001,10,1,1,1000,1900,2000)," &
        "(1,101,12,20240305,'AB-100','シャツ',12,1001,10,2,2,1000,2000,2000),(1,102,12,0,'AB-100','シャツ',12,1001,10,2,2,1000,2000,2000)," &
        "(1,101,21,20240312,'XY-200','パンツ',305,1002,10,0,0,3000,5000,5000)",
        "INSERT INTO TANRI VALUES (1,101,20240320,0)",
        "INSERT INTO ZAITZ (KAISYA,TENPO,JAN,S_DATE,TAKOSU) VALUES (1,101,11,20240320,8),(1,101,12,20240320,6),(1,101,21,20240320,4)",
        "INSERT INTO SITZM (KAISYA,TENPO,JAN,S_DATE,KUBN,KOSU) VALUES (1,101,11,20240305,1,10),(1,102,11,20240310,1,5),(1,101,12,20240305,1,6),(1,101,21,20240312,1,4),(1,101,11,20240408,1,3)",
        "INSERT INTO URTZM (KAISYA,TENPO,JAN,S_DATE,KUBN,KOSU,DKEI,URKEI) VALUES (1,101,11,20240316,1,2,2000,3800),(1,101,11,20240410,1,1,1000,1800),(1,102,11,20240416,1,1,1000,1900),(1,101,21,20240401,1,1,3000,5000)",
        "INSERT INTO IDOTZ (KAISYA,TENPO,JAN,S_DATE,KUBN,KOSU) VALUES (1,101,12,20240402,1,-2),(1,102,12,20240402,1,2)"}

    ''' <summary>
    ''' Resets the database to mstrData before opening the form, so each test starts from the same
    ''' rows. Both radio pairs are set explicitly rather than left to defaults. The conditions
    ''' filled in are valid, and individual tests overwrite them as needed.
    ''' </summary>
    Private Shared Function fnc検索画面(ByVal bln指定日 As Boolean, ByVal blnSKU As Boolean) As frmH2540HR
        subDB初期化(mstrData)
        Dim frm As frmH2540HR = fnc画面起動()
        frm.rbn_指定日.Checked = bln指定日 : frm.rbn_投入日.Checked = Not bln指定日
        frm.rbn_SKU.Checked = blnSKU : frm.rbn_品番.Checked = Not blnSKU
        frm.txt投入期間_F.Text = "2024/03/01" : frm.txt投入期間_T.Text = "2024/03/31"
        frm.txt指定日.Text = "2024/04/18" : frm.txt開始週.Text = "2"
        Return frm
    End Function

    Private Shared Function fnc表示行(ByVal frm As frmH2540HR) As List(Of DataRow)
        ' Reads the rows in grid display order through each row's bound DataRowView. The result
        ' therefore follows any sort the grid applies, which the header-click test relies on.
        Return frm.mrsMEISAI.Rows.Select(Function(r) DirectCast(r.DataBoundItem, DataRowView).Row).ToList()
    End Function

    Private Shared Function fnc数値(ByVal dr As DataRow, ByVal strFmt As String) As String
        ' Expands the name pattern for weeks 0 to 3 and joins the values with spaces. DBNull
        ' prints as "-", and numbers use "0.#", so 16.666 becomes 16.7 and 100 stays 100.
        Return String.Join(" ", Enumerable.Range(0, 4).Select(Function(i) If(IsDBNull(dr(String.Format(strFmt, i))), "-", CDec(dr(String.Format(strFmt, i))).ToString("0.#"))))
    End Function

    ' 期待値は上のデータから手計算 (売上 / 在庫 / 消化率 / 在庫日数、当週→3週前)。例: 指定日基準 品番別 シャツ
    ' 当週 4/14～18 の在庫 20 (101: 8+3-1, 6-2 / 102: 5-1, 2)、消化率 累計売上 4 ×100 / 仕入 24 = 16.7、在庫日数 20×5日/1 = 100
    <Theory>
    <InlineData(True, False, "シャツ", 2, "1 1 0 0 / 20 21 19 19 / 16.7 12.5 9.5 9.5 / 100 147 - -")>
    <InlineData(True, True, "シャツ 赤 S", 3, "1 1 0 0 / 14 15 13 13 / 22.2 16.7 13.3 13.3 / 70 105 - -")>
    <InlineData(False, False, "シャツ", 2, "2 0 0 2 / 20 19 19 19 / 16.7 9.5 9.5 9.5 / 170 - - 66.5")>
    <InlineData(False, True, "シャツ 赤 S", 3, "2 0 0 2 / 14 13 13 13 / 22.2 13.3 13.3 13.3 / 119 - - 45.5")>
    Public Sub F12で基準と単位ごとの週の数値がグリッドに出る(ByVal bln指定日 As Boolean, ByVal blnSKU As Boolean, ByVal str品名 As String, ByVal int行数 As Integer, ByVal str期待 As String)
        Dim frm As frmH2540HR = fnc検索画面(bln指定日, blnSKU)
        Try
            ' Worked SKU case for JAN 11 (赤 S). Store 101 has stock 10 (count 8 plus 3 received
            ' minus 1 sold) and store 102 has 4 (5 minus 1), giving 14. Cumulative sales of 4 over
            ' purchases of 18 give a rate of 22.2.
            Assert.Null(fncメッセージ(Sub() frm.CntFP.cntFkey_Down_Chk(12)))
            Dim lst As List(Of DataRow) = fnc表示行(frm)
            ' Product unit yields 2 rows (AB-100 and XY-200) and SKU unit yields 3 (JANs 11, 12
            ' and 21).
            Assert.Equal(int行数, lst.Count)
            Dim dr As DataRow = lst.Single(Function(r) CStr(r("JAN_NM")) = str品名)
            ' Builds the expected string in the order sales, stock, rate, stock days, with the
            ' four weeks inside each group.
            Assert.Equal(str期待, String.Join(" / ", {"WEEK{0}_URIAGE", "WEEK{0}_ZAIKO", "WEEK{0}_SYOKARITU", "WEEK{0}_ZAIKO_NISSU"}.Select(Function(f) fnc数値(dr, f))))
        Finally
            frm.Close()
        End Try
    End Sub

    <Theory>
    <InlineData(True, "2024/03/31", "2024/03/01", "2024/04/18", "2", "投入期間の範囲指定に誤りがあります。")>
    <InlineData(True, "2024/03/01", "2024/03/31", "2024/03/30", "2", "指定日は投入期間の終了日以上で指定して下さい。")>
    <InlineData(False, "2024/03/01", "2024/03/31", "2024/04/18", "", "開始週は１以上で指定して下さい。")>
    <InlineData(False, "2024/03/01", "2024/03/31", "2024/04/18", "8", "開始週は指定日以下で指定して下さい。")>
    <InlineData(True, "2024/02/01", "2024/02/29", "2024/04/18", "2", "対象データが存在しません。")>
    Public Sub 条件の誤りと該当なしはメッセージで答える(ByVal bln指定日 As Boolean, ByVal strF As String, ByVal strT As String, ByVal str指定日 As String, ByVal str開始週 As String, ByVal strMsg As String)
        ' 項目を抜ける時の入力チェック (開始週 1～999) は止め、F12 の条件チェックだけを見る
        NnsTextBox.NnsTextBox.NnsExitCheckSh = False
        Dim frm As frmH2540HR = fnc検索画面(bln指定日, False)
        Try
            frm.txt投入期間_F.Text = strF : frm.txt投入期間_T.Text = strT
            frm.txt指定日.Text = str指定日 : frm.txt開始週.Text = str開始週
            ' Each case breaks exactly one condition. The last case gives a valid February range
            ' that no SSDATE falls in, so only its own message should come back.
            Assert.Equal(strMsg, fncメッセージ(Sub() frm.CntFP.cntFkey_Down_Chk(12)))
            ' No failed check may leave rows in the grid.
            Assert.Equal(0, frm.mrsMEISAI.RowCount)
        Finally
            frm.Close()
            ' The flag is shared static state, so it is restored even when an assertion fails.
            NnsTextBox.NnsTextBox.NnsExitCheckSh = True
        End Try
    End Sub

    ' 在庫有: 店舗 102 の当週在庫 シャツ 6、パンツ 0 (102 に無し)。売上数 1～3: 累計売上 シャツ 4、パンツ 1 (境界は含む)
    <Fact>
    Public Sub 在庫有の店舗と売上数の範囲で行が落ちる()
        Dim frm As frmH2540HR = fnc検索画面(True, False)
        Try
            ' gudt検索条件 is shared search state. Limiting stock stores to 102 keeps only products
            ' with current-week stock there.
            gudt検索条件.lstTenpo = New List(Of H8233MT.ValueObject.Tenpo)
            gudt検索条件.lstZaikoTenpo = New List(Of H8233MT.ValueObject.Tenpo) From {New H8233MT.ValueObject.Tenpo With {.Cd = 102}}
            Assert.Null(fncメッセージ(Sub() frm.CntFP.cntFkey_Down_Chk(12)))
            Assert.Equal({"AB-100"}, fnc表示行(frm).Select(Function(r) CStr(r("HINBAN"))))

            ' Clearing the stock stores leaves the sales range as the only filter for the second
            ' search.
            gudt検索条件.lstZaikoTenpo.Clear()
            ' Answers the range dialog opened by btn選択_売上数 with 1 to 3 and confirms it.
            fncモーダル応答(GetType(mFrm範囲指定), Sub(f)
                                                  Dim dlg As mFrm範囲指定 = DirectCast(f, mFrm範囲指定)
                                                  dlg.txtFrom.Text = "1" : dlg.txtTo.Text = "3"
                                                  dlg.cmd選択.PerformClick()
                                              End Sub)
            frm.btn選択_売上数.PerformClick()
            Assert.Null(fncメッセージ(Sub() frm.CntFP.cntFkey_Down_Chk(12)))
            Assert.Equal({"XY-200"}, fnc表示行(frm).Select(Function(r) CStr(r("HINBAN"))))
        Finally
            frm.Close()
        End Try
    End Sub

    ' 在庫数(当週)の見出しを二度押す: 初回は降順、二度目は昇順 (検索順は 6, 14, 3)
    <Fact>
    Public Sub 見出しのクリックで並び替え二度目で逆順()
        Dim frm As frmH2540HR = fnc検索画面(True, True)
        Try
            Assert.Null(fncメッセージ(Sub() frm.CntFP.cntFkey_Down_Chk(12)))
            ' Picks the header cell whose sort cell is WEEK0_ZAIKO from the first header section.
            Dim hdr As ColumnHeaderCell = frm.mrsMEISAI.ColumnHeaders(0).Cells.OfType(Of ColumnHeaderCell).Single(Function(c) c.SortCellName = "WEEK0_ZAIKO")
            ' OnMouseDown is not public, so it is invoked by reflection. The left click lands one
            ' pixel inside the header cell's location.
            Dim mi As MethodInfo = GetType(GcMultiRow).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic)
            Dim click As Action = Sub() mi.Invoke(frm.mrsMEISAI, {New MouseEventArgs(MouseButtons.Left, 1, hdr.Location.X + 1, hdr.Location.Y + 1, 0)})
            Dim 在庫 As Func(Of String) = Function() String.Join(",", fnc表示行(frm).Select(Function(r) CDec(r("WEEK0_ZAIKO")).ToString("0")))
            Assert.Equal("6,14,3", 在庫())
            click()
            Assert.Equal("14,6,3", 在庫())
            click()
            Assert.Equal("3,6,14", 在庫())
        Finally
            frm.Close()
        End Try
    End Sub

End Class
