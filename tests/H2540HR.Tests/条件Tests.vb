' 条件の入力と選択画面: 画面で付けた条件が gudt検索条件 に残り、F12 の結果を変える
Imports System.Reflection

''' <summary>
''' xUnit creates a fresh instance per test, so each test gets its own watchdog timer and its own
''' list of unexpected messages.
''' </summary>
Public Class 条件Tests
    Implements IDisposable

    ' 思わぬメッセージで止まらないよう、続けて２回見えた MsgBox は閉じて記録し、終わりに失敗とする
    Private ReadOnly mtmr監視 As New Timer With {.Interval = 500}
    ''' <summary>
    ''' Holds the message boxes visible at the previous tick. They are compared by reference with
    ''' the current tick's list.
    ''' </summary>
    Private mlst前回 As New List(Of Form)
    ''' <summary>
    ''' Texts of the boxes the watchdog had to close. Dispose fails the test if any were recorded.
    ''' </summary>
    Private ReadOnly mlst想定外 As New List(Of String)

    Public Sub New()
        ' MessageBoxForm and msgbox_text are non-public members of the Windows Forms
        ' implementation, read by reflection.
        Dim typ As Type = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic)
        AddHandler mtmr監視.Tick, Sub()
                                  Dim lst As List(Of Form) = Application.OpenForms.Cast(Of Form).Where(Function(f) typ.IsInstanceOfType(f) AndAlso f.Visible).ToList()
                                  ' A box in both lists has stayed open across two 500 ms ticks. A
                                  ' fncメッセージ responder, polling every 50 ms, would have closed it
                                  ' sooner, so it counts as unexpected. Example: a box shown at
                                  ' 0.2 s is first seen at 0.5 s, and if it is still open at 1.0 s
                                  ' it is recorded and closed.
                                  For Each f As Form In lst.Intersect(mlst前回).ToList()
                                      mlst想定外.Add(CStr(typ.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                                      f.Close()
                                  Next
                                  ' The list is replaced on every tick, so a box is closed only
                                  ' after being seen on two ticks in a row.
                                  mlst前回 = lst
                              End Sub
        mtmr監視.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is disposed before the assertion, so it cannot close boxes once the test has
        ' finished.
        mtmr監視.Dispose()
        Assert.Empty(mlst想定外)
    End Sub

    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_CHAR As Integer = &H102
    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private Const WM_LBUTTONUP As Integer = &H202

    ' 区分マスター（コード 1・2）、店舗 1・2（グループ 1）、担当者 1・2
    Private Const マスター As String =
        "INSERT INTO MAKER VALUES (1,1,'メーカー1'),(1,2,'メーカー2');" &
        "INSERT INTO SIIRE VALUES (1,1,'仕入先1'),(1,2,'仕入先2');" &
        "INSERT INTO KISETU VALUES (1,1,'春'),(1,2,'秋');" &
        "INSERT INTO BUMON (KAISYA,CD,NM) VALUES (1,1,'部門1'),(1,2,'部門2');" &
        "INSERT INTO CLASS VALUES (1,1,'クラス1'),(1,2,'クラス2');" &
        "INSERT INTO TANTO VALUES (1,1,'山田'),(1,2,'鈴木');" &
        "INSERT INTO TENPO VALUES (1,1,'本店',1),(1,2,'支店',1);" &
        "INSERT INTO SNAME VALUES (1,30,1,'東地区')"

    ' 商品（区分コードは全て intCD）と 3/5 の仕入 10 個、指定があれば 4/10 の売上
    Private Shared Function fnc商品(ByVal lngJAN As Long, ByVal strHINBAN As String, Optional ByVal intCD As Integer = 1,
                                  Optional ByVal intTENPO As Integer = 1, Optional ByVal intREPOT As Integer = 0,
                                  Optional ByVal intURIAGE As Integer = 0) As String
        ' The placeholders are: {0} store, {1} JAN (also the product code), {2} hinban, {3} every
        ' classification code, {4} report code, {5} sales quantity. The purchase on 2024/03/05
        ' falls inside the 03/01–03/31 period that fnc起動 sets, and the sale on 2024/04/10 falls
        ' before its 04/18 date.
        Dim strSQL As String =
            "INSERT INTO SYOHN (KAISYA,TENPO,CD,SSDATE,HINBAN,NM,MAKER,SIIRE,BUMON,KISETU,TANTO,CLASS,REPOT,DKIN,UKIN,UKINS,TEIKA)" &
            " VALUES (1,{0},{1},20240305,'{2}','商品',{3},{3},{3},{3},{3},{3},{4},100,200,200,200);" &
            "INSERT INTO SITZM (KAISYA,TENPO,JAN,S_DATE,KUBN,KOSU,DKEI,UKEI,MAKER,SIIRE,KISETU,BUMON,HINBAN)" &
            " VALUES (1,{0},{1},20240305,1,10,1000,2000,{3},{3},{3},{3},'{2}')"
        ' With the default 0 no sales row is written. For example, fnc商品(101, "A") gives only the
        ' product at store 1 and its 10-piece purchase.
        If intURIAGE > 0 Then
            strSQL &= ";INSERT INTO URTZM (KAISYA,TENPO,JAN,S_DATE,KUBN,KOSU,DKEI,UKEI,URKEI,MAKER,SIIRE,KISETU,BUMON,HINBAN)" &
                      " VALUES (1,{0},{1},20240410,1,{5},100,200,200,{3},{3},{3},{3},'{2}')"
        End If
        ' Doubling single quotes keeps a hinban such as A'1, used in the hinban test, a valid SQL
        ' literal.
        Return String.Format(strSQL, intTENPO, lngJAN, strHINBAN.Replace("'", "''"), intCD, intREPOT, intURIAGE)
    End Function

    ' 投入期間 2024/03/01～03/31、指定日 2024/04/18 で開く
    Private Shared Function fnc起動() As frmH2540HR
        ' The dates are set through Text directly, which skips the key handling that later tests
        ' exercise.
        Dim frm As frmH2540HR = fnc画面起動()
        frm.txt投入期間_F.Text = "2024/03/01"
        frm.txt投入期間_T.Text = "2024/03/31"
        frm.txt指定日.Text = "2024/04/18"
        Return frm
    End Function

    ' F12 を押し、結果の品番を返す
    Private Shared Function fnc検索(ByVal frm As frmH2540HR) As String
        frm.CntFP.cntFkey_Down_Chk(12)
        ' Hinbans are joined in gdtbMain row order, for example "A,B". An empty result gives "".
        Return String.Join(",", gdtbMain.AsEnumerable.Select(Function(r) r("HINBAN").ToString))
    End Function

    ' キー操作と同じく、メッセージを前処理してから部品の窓手続きへ渡す
    Private Shared Sub subキー(ByVal ctl As Control, ByVal intMsg As Integer, ByVal intW As Integer)
        ' WParam carries the key code or the character. For mouse messages, 1 is the left-button
        ' flag, and LParam zero puts the point at the control's top-left corner.
        Dim m As Message = Message.Create(ctl.Handle, intMsg, New IntPtr(intW), IntPtr.Zero)
        ' PreProcessMessage runs the keyboard preprocessing a real message loop would, so keys
        ' such as Enter reach the form's dialog-key handling. Only a message it does not consume
        ' goes on to WndProc, which is protected and therefore invoked by reflection.
        If Not ctl.PreProcessMessage(m) Then
            GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, New Object() {m})
        End If
        ' Lets follow-up work posted by the handlers run before the caller checks results, such as
        ' a focus move or a modal form opening.
        Application.DoEvents()
    End Sub

    ' 箱に入って文字を打ち、key があれば続けて押す
    Private Shared Sub subタイプ(ByVal ctl As Control, ByVal strText As String, Optional ByVal key As Keys = Keys.None)
        ' Focusing first fires the focus-change events a user's click would, including leaving the
        ' previous box.
        ctl.Focus()
        Application.DoEvents()
        For Each c As Char In strText
            ' Each character goes through WM_CHAR, so the box's own key filtering applies. That is
            ' how "1a-2." becomes "12" in the numeric test.
            subキー(ctl, WM_CHAR, AscW(c))
        Next
        If key <> Keys.None Then subキー(ctl, WM_KEYDOWN, key)
    End Sub

    ' 部品の中から型（と表示文字）で探す
    Private Shared Function fnc部品(Of T As Control)(ByVal ctl As Control, Optional ByVal strText As String = Nothing) As T
        ' Searches depth-first in Controls order. The first match wins, and Nothing is returned if
        ' no control matches.
        For Each c As Control In ctl.Controls
            If TypeOf c Is T AndAlso (strText Is Nothing OrElse c.Text = strText) Then Return CType(c, T)
            Dim r As T = fnc部品(Of T)(c, strText)
            If r IsNot Nothing Then Return r
        Next
        Return Nothing
    End Function

    <Theory>
    <InlineData("20240420")>
    <InlineData("2024/4/20")>
    Public Sub 日付はスラッシュの有無によらず年月日で残りEnterで次へ進みF12の指定日になる(ByVal strInput As String)
        subDB初期化(fnc商品(101, "A"))
        Dim frm As frmH2540HR = fnc起動()
        Try
            ' Focus starts on the box before txt指定日, so typing reaches txt指定日 through a focus
            ' change.
            frm.txt投入期間_T.Focus()
            subタイプ(frm.txt指定日, strInput, Keys.Enter)
            ' Both "20240420" and "2024/4/20" must come out as 2024/04/20.
            Assert.Equal("2024/04/20", frm.txt指定日.Text)
            ' Enter must have moved focus off txt指定日.
            Assert.NotSame(frm.txt指定日, frm.ActiveControl)
            Assert.Equal("A", fnc検索(frm))
            ' The search condition holds the date as the integer 20240420.
            Assert.Equal(20240420, gudt検索条件.int指定日)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub 数値の箱は数字だけを桁まで受け空なら既定値になる()
        subDB初期化()
        Dim frm As frmH2540HR = fnc起動()
        Try
            frm.rbn_投入日.Checked = True
            subタイプ(frm.txt開始週, "1a-2.")
            ' The letters, minus and dot in "1a-2." are dropped, leaving "12".
            Assert.Equal("12", frm.txt開始週.Text)
            subタイプ(frm.txtTanto, "1234567")
            ' Seven digits are typed and only five kept.
            Assert.Equal("12345", frm.txtTanto.Text)
            frm.txtTanto.Text = ""
            subキー(frm.txtTanto, WM_KEYDOWN, Keys.Enter)
            ' Enter on an emptied box must fill in 0 and show the no-selection label.
            Assert.Equal("0", frm.txtTanto.Text)
            Assert.Equal("指定なし", frm.lblTantoNM.Text)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ありえない日付はメッセージで止めるがF3をマウスで押す間は止めない()
        subDB初期化()
        Dim frm As frmH2540HR = fnc起動()
        Try
            frm.txt投入期間_T.Focus()
            ' February 2024 has 29 days, so 20240230 is rejected and focus must stay on txt指定日.
            Assert.Equal("入力の日付が正しくありません", fncメッセージ(Sub() subタイプ(frm.txt指定日, "20240230", Keys.Enter)))
            Application.DoEvents()
            Assert.Same(frm.txt指定日, frm.ActiveControl)

            ' The F3 button is found by its two-line caption.
            Dim btnF3 As Button = fnc部品(Of Button)(frm.CntFP, "F3" & vbCrLf & "中止")
            Dim strMsg As String = fncメッセージ(Sub()
                                                  ' Focus leaves the invalid box while the mouse is
                                                  ' still down on F3, and only then is the button
                                                  ' released. The assertions expect no message, the
                                                  ' date reset to today, and the shared NnsExitCheckSh
                                                  ' flag left True.
                                                  subキー(btnF3, WM_LBUTTONDOWN, 1)
                                                  frm.txt投入期間_T.Focus()
                                                  Application.DoEvents()
                                                  subキー(btnF3, WM_LBUTTONUP, 0)
                                              End Sub)
            Assert.Null(strMsg)
            Assert.Equal(Format(Today, "yyyy/MM/dd"), frm.txt指定日.Text)
            Assert.True(NnsTextBox.NnsTextBox.NnsExitCheckSh)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Homeで開いた暦の日が入りラベルから開いて閉じると元のまま()
        subDB初期化()
        Dim frm As frmH2540HR = fnc起動()
        Try
            ' For example, on the 15th this is the 14th, and on the 1st it is the 2nd.
            Dim dtm As Date = Today.AddDays(If(Today.Day > 1, -1, 1))     ' 今月の表示にある今日以外の日
            Dim pnt As Point
            ' The returned timer is not kept. It disposes itself once the calendar opens and has
            ' been answered.
            fncモーダル応答(GetType(FrmMCalendar.mFrmMCalendar), Sub(f)
                                                                  pnt = f.Location
                                                                  ' The day button is found by its Tag, compared as a
                                                                  ' Date value.
                                                                  f.Controls.OfType(Of Button).First(Function(b) dtm.Equals(b.Tag)).PerformClick()
                                                              End Sub)
            frm.txt投入期間_T.Focus()
            subキー(frm.txt投入期間_T, WM_KEYDOWN, Keys.Home)
            Assert.Equal(Format(dtm, "yyyy/MM/dd"), frm.txt投入期間_T.Text)
            ' The calendar is expected at the box's lower-left corner, in screen coordinates.
            Assert.Equal(frm.txt投入期間_T.PointToScreen(New Point(0, frm.txt投入期間_T.Height)), pnt)

            ' This calendar is closed without choosing a day, so the date must stay at the
            ' 2024/04/18 set by fnc起動.
            fncモーダル応答(GetType(FrmMCalendar.mFrmMCalendar), Sub(f) f.Close())
            subキー(frm.lbl指定日, WM_LBUTTONDOWN, 1)
            subキー(frm.lbl指定日, WM_LBUTTONUP, 0)
            Assert.Equal("2024/04/18", frm.txt指定日.Text)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub 店舗選択は選んだ店で絞り在庫有の店に在庫のない行を落とす()
        ' Stores 1 and 2 are in group 1 from マスター, and store 3 is added in group 2. A, B and C
        ' have stock only at stores 1, 2 and 3 respectively.
        subDB初期化(マスター, "INSERT INTO TENPO VALUES (1,3,'倉庫',2)",
                    fnc商品(101, "A", intTENPO:=1), fnc商品(102, "B", intTENPO:=2), fnc商品(103, "C", intTENPO:=3))
        Dim frm As frmH2540HR = fnc起動()
        Try
            Dim strGroup As String = Nothing
            fncモーダル応答(GetType(mFrm店舗選択), Sub(f)
                                                  With CType(f, mFrm店舗選択)
                                                      ' Reads the first group name, which comes from the
                                                      ' SNAME row.
                                                      strGroup = .dgvGRUP.Rows(0).Cells("GNM").Value.ToString
                                                      .cmdＧ全選択.PerformClick()
                                                      ' Group select-all checks the group's stores. Row 2
                                                      ' (store 3) is then unchecked, and row 1 (store 2)
                                                      ' is marked in Column1, the in-stock column named in
                                                      ' the test.
                                                      .dgvTENPO.Rows(2).Cells("TSEL").Value = False
                                                      .dgvTENPO.Rows(1).Cells("Column1").Value = True
                                                      .cmd選択.PerformClick()
                                                  End With
                                              End Sub)
            ' The responder has to be registered before this click, because PerformClick blocks in
            ' the store form's modal loop until the handler closes it.
            frm.btn選択_店舗.PerformClick()
            Assert.Equal("東地区", strGroup)
            ' Two stores are selected, and one of them is marked.
            Assert.Equal("2件(1)", frm.lbl選択件数_店舗.Text)
            Assert.Equal({1, 2}, gudt検索条件.lstTenpo.Select(Function(t) t.Cd))
            ' 倉庫は選ばず、本店の A は在庫有の支店に在庫がない
            Assert.Equal("B", fnc検索(frm))
        Finally
            frm.Close()
        End Try
    End Sub

    <Theory>
    <InlineData("btn選択_メーカー", "strMAKER_CD")>
    <InlineData("btn選択_仕入先", "strSIIRE_CD")>
    <InlineData("btn選択_シーズン", "strSEASON_CD")>
    <InlineData("btn選択_部門", "strBUMON_CD")>
    Public Sub 区分の選択画面は選んだコードで絞り次に開くとチェックが残り戻るで変わらない(ByVal strButton As String, ByVal strField As String)
        subDB初期化(マスター, fnc商品(101, "A", intCD:=1), fnc商品(102, "B", intCD:=2))
        Dim frm As frmH2540HR = fnc起動()
        Try
            ' Find searches nested controls, and the first match is used.
            Dim btn As Button = CType(frm.Controls.Find(strButton, True)(0), Button)
            Dim lstItem As New List(Of String)
            fncモーダル応答(GetType(frm選択共通.mfrm選択共通), Sub(f)
                                                          Dim clb As CheckedListBox = fnc部品(Of CheckedListBox)(f)
                                                          ' Items are shown as the code followed by the name,
                                                          ' so the first trimmed item starts with "1 ".
                                                          lstItem.AddRange(clb.Items.Cast(Of Object).Select(Function(o) o.ToString.Trim))
                                                          ' Select all, then clear all, then check only item
                                                          ' 0, which leaves just code 1.
                                                          fnc部品(Of Button)(f, "全選択").PerformClick()
                                                          fnc部品(Of Button)(f, "全解除").PerformClick()
                                                          clb.SetItemChecked(0, True)
                                                          fnc部品(Of Button)(f, "選択").PerformClick()
                                                      End Sub)
            btn.PerformClick()
            Assert.Equal(2, lstItem.Count)
            Assert.StartsWith("1 ", lstItem(0))
            ' The field is read by name through reflection, so one test covers all four
            ' classifications.
            Assert.Equal("1", GetType(gudt検索条件Def).GetField(strField).GetValue(gudt検索条件))
            Assert.Equal("A", fnc検索(frm))

            Dim blnChecked As Boolean
            fncモーダル応答(GetType(frm選択共通.mfrm選択共通), Sub(f)
                                                          Dim clb As CheckedListBox = fnc部品(Of CheckedListBox)(f)
                                                          ' True only if the earlier choice is restored: item
                                                          ' 0 checked and item 1 not.
                                                          blnChecked = clb.GetItemChecked(0) AndAlso Not clb.GetItemChecked(1)
                                                          clb.SetItemChecked(1, True)
                                                          ' Item 1 is checked but 戻る is pressed, so the stored
                                                          ' condition must not change.
                                                          fnc部品(Of Button)(f, "戻る").PerformClick()
                                                      End Sub)
            btn.PerformClick()
            Assert.True(blnChecked)
            Assert.Equal("1", GetType(gudt検索条件Def).GetField(strField).GetValue(gudt検索条件))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub 分類が開始終了のときメーカー選択にメーカーの範囲をグループとして渡す()
        subDB初期化(マスター)
        Dim frm As frmH2540HR = fnc起動()
        Try
            ' These two flags on entry 5 select the start/end mode named in the test.
            gudt項目Data(5).mintFlag = 1
            gudt項目Data(5).mintToTxtFlag = 1
            Dim intGroup() As Integer = Nothing
            fncモーダル応答(GetType(frm選択共通.mfrm選択共通), Sub(f)
                                                          With CType(f, frm選択共通.mfrm選択共通)
                                                              ' The range is read while the form is open, before
                                                              ' 戻る closes it.
                                                              intGroup = {.mintGroup_S, .mintGroup_E}
                                                          End With
                                                          fnc部品(Of Button)(f, "戻る").PerformClick()
                                                      End Sub)
            frm.btn選択_メーカー.PerformClick()
            ' The expected bounds are entry 8's initial From and To values.
            Assert.Equal({CInt(gudt項目Data(8).mlngInitFrom), CInt(gudt項目Data(8).mlngInitTo)}, intGroup)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub クラス選択は選んだクラスで絞り次に開くとチェックが残る()
        subDB初期化(マスター, fnc商品(101, "A", intCD:=1), fnc商品(102, "B", intCD:=2))
        Dim frm As frmH2540HR = fnc起動()
        Try
            fncモーダル応答(GetType(mFrmクラス選択), Sub(f)
                                                   With CType(f, mFrmクラス選択)
                                                       ' Checks the second class, code 2 (クラス2), so only B,
                                                       ' which has class 2, is found.
                                                       .lstClass.SetItemChecked(1, True)
                                                       .btnOK.PerformClick()
                                                   End With
                                               End Sub)
            frm.btn選択_クラス.PerformClick()
            Assert.Equal("2", gudt検索条件.strCLASS_CD)
            Assert.Equal("クラス2", gudt検索条件.strCLASS_NM)
            Assert.Equal("1件", frm.lbl選択件数_クラス.Text)
            Assert.Equal("B", fnc検索(frm))

            Dim blnChecked As Boolean
            fncモーダル応答(GetType(mFrmクラス選択), Sub(f)
                                                   With CType(f, mFrmクラス選択)
                                                       ' The reopened list must show only クラス2 checked.
                                                       ' Cancel then leaves the condition as it was.
                                                       blnChecked = .lstClass.GetItemChecked(1) AndAlso Not .lstClass.GetItemChecked(0)
                                                       .btnCancel.PerformClick()
                                                   End With
                                               End Sub)
            frm.btn選択_クラス.PerformClick()
            Assert.True(blnChecked)
            ' Holds 2 after the cancelled second opening.
            Assert.Equal(2, gudt検索条件.intClass_Max)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub レポートコードは単独と範囲で絞り逆の範囲は受け付けない()
        subDB初期化(fnc商品(101, "A", intREPOT:=5), fnc商品(102, "B", intREPOT:=15), fnc商品(103, "C", intREPOT:=30))
        Dim frm As frmH2540HR = fnc起動()
        Try
            Dim strMsg As String = Nothing
            fncモーダル応答(GetType(mFrmレポート選択), Sub(f)
                                                    With CType(f, mFrmレポート選択)
                                                        ' Row 0 is the single code 5. Row 1 is the reversed
                                                        ' range 20 to 10, so OK shows the error and the form
                                                        ' stays open.
                                                        .dgvCode.Rows.Add("5")
                                                        .dgvCode.Rows.Add("20", "10")
                                                        strMsg = fncメッセージ(Sub() .btnOK.PerformClick())
                                                        ' Correcting row 1 to 10–20 lets OK succeed. A (5)
                                                        ' matches the single code, B (15) matches the range
                                                        ' and C (30) matches neither, so the search gives
                                                        ' "A,B".
                                                        .dgvCode.Rows(1).SetValues("10", "20")
                                                        .btnOK.PerformClick()
                                                    End With
                                                End Sub)
            frm.btn選択_レポート.PerformClick()
            Assert.Equal("入力が正しくありません", strMsg)
            Assert.Equal({"5", "10-20"}, gudt検索条件.strReportCode)
            Assert.Equal("2件", frm.lbl選択件数_レポート.Text)
            Assert.Equal("A,B", fnc検索(frm))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub 品番指定は商品にある組だけを加え削除した組を除いて絞る()
        subDB初期化(fnc商品(101, "A'1"), fnc商品(102, "B"), fnc商品(103, "C"))
        Dim frm As frmH2540HR = fnc起動()
        Try
            Dim strMsg As String = Nothing
            Dim strMax As String = Nothing
            fncモーダル応答(GetType(mFrm仕入先品番選択), Sub(f)
                                                      With CType(f, mFrm仕入先品番選択)
                                                          ' Each full-width 品 takes 2 bytes in Shift_JIS. A
                                                          ' 15-byte limit therefore keeps 7 characters (14
                                                          ' bytes) and refuses the 8th, which would make 16.
                                                          subタイプ(.txtHinban, New String("品"c, 8))
                                                          strMax = .txtHinban.Text
                                                          For Each strHinban As String In {"A'1", "B"}
                                                              ' Each pair is entered as supplier, then hinban plus
                                                              ' Enter. Every product has supplier 1, so A'1 and B
                                                              ' are both added.
                                                              subタイプ(.txtSiire, "1")
                                                              subタイプ(.txtHinban, strHinban, Keys.Enter)
                                                          Next
                                                          subタイプ(.txtSiire, "2")
                                                          ' Supplier 2 has no product C, so the pair is
                                                          ' refused with the text of message 15.
                                                          strMsg = fncメッセージ(Sub() subタイプ(.txtHinban, "C", Keys.Enter))
                                                          ' Row 1 (B) is marked and deleted, leaving only A'1.
                                                          .dgvHinban.Rows(1).Cells("colSELECTED").Value = 1
                                                          .cmd削除.PerformClick()
                                                          .cmd選択.PerformClick()
                                                      End With
                                                  End Sub)
            frm.btn選択_品番.PerformClick()
            Assert.Equal(New String("品"c, 7), strMax)         ' 15 バイトまで
            Assert.Equal("該当する商品はありません。", strMsg)
            Assert.Equal("1件", frm.lbl選択件数_品番.Text)
            ' A search that finds A'1 shows the quote also survives into the search.
            Assert.Equal("A'1", fnc検索(frm))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub 売上数は範囲内の行だけを残し範囲外の値と逆の範囲は受け付けない()
        ' A sold 6 and B sold 2 on 2024/04/10.
        subDB初期化(fnc商品(101, "A", intURIAGE:=6), fnc商品(102, "B", intURIAGE:=2))
        Dim frm As frmH2540HR = fnc起動()
        Try
            Dim lstMsg As New List(Of String)
            fncモーダル応答(GetType(mFrm範囲指定), Sub(f)
                                                 With CType(f, mFrm範囲指定)
                                                     ' -5 goes into From, then 99999 plus Enter in To
                                                     ' gives the first message.
                                                     subタイプ(.txtFrom, "-5")
                                                     lstMsg.Add(fncメッセージ(Sub() subタイプ(.txtTo, "99999", Keys.Enter)))
                                                     ' SelectAll makes the typed -9 replace 99999. With
                                                     ' From at -5, above To at -9, the click gives the
                                                     ' range message.
                                                     .txtTo.SelectAll()
                                                     subタイプ(.txtTo, "-9")
                                                     lstMsg.Add(fncメッセージ(Sub() .cmd選択.PerformClick()))
                                                     ' The range 5 to 10 keeps A (6) and drops B (2).
                                                     subタイプ(.txtFrom, "5")
                                                     subタイプ(.txtTo, "10")
                                                     .cmd選択.PerformClick()
                                                 End With
                                             End Sub)
            frm.btn選択_売上数.PerformClick()
            Assert.Equal({"入力が正しくありません", "範囲が正しくありません"}, lstMsg)
            Assert.Equal(5, gudt検索条件.lngUriKosu_F)
            Assert.Equal(10, gudt検索条件.lngUriKosu_T)
            Assert.Equal("設定済", frm.lbl選択件数_売上数.Text)
            Assert.Equal("A", fnc検索(frm))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub 担当者はコードか一覧かマスター検索で選びF12をその担当者で絞る()
        subDB初期化(マスター, fnc商品(101, "A", intCD:=1), fnc商品(102, "B", intCD:=2))
        Dim frm As frmH2540HR = fnc起動()
        Try
            ' Code 2 plus Enter looks up 鈴木.
            subタイプ(frm.txtTanto, "2", Keys.Enter)
            Assert.Equal("鈴木", frm.lblTantoNM.Text)

            ' 一覧を開いて選び閉じると、幅は開く前に戻る
            Dim intWidth As Integer = frm.cboTanto.Width
            ' The protected On… methods are invoked by reflection to replay opening the list,
            ' committing a choice and closing it.
            Dim sub発生 As Action(Of String) = Sub(strEvent) frm.cboTanto.GetType().GetMethod(strEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm.cboTanto, New Object() {EventArgs.Empty})
            sub発生("OnDropDown")
            frm.cboTanto.SelectedIndex = 0
            sub発生("OnSelectionChangeCommitted")
            sub発生("OnDropDownClosed")
            Assert.Equal("1", frm.txtTanto.Text)
            Assert.Equal("山田", frm.lblTantoNM.Text)
            ' The combo's width after closing must equal its width before opening.
            Assert.Equal(intWidth, frm.cboTanto.Width)

            Dim strList As String = Nothing
            fncモーダル応答(GetType(frmMASTER_GET.mfrmMASTER_GET), Sub(f)
                                                                 Dim lvw As ListView = fnc部品(Of ListView)(f)
                                                                 strList = String.Join(",", lvw.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & i.SubItems(1).Text))
                                                                 lvw.Items(1).Selected = True
                                                                 fnc部品(Of Button)(f, "選択").PerformClick()
                                                             End Sub)
            frm.txtTanto.Focus()
            ' Home in the 担当者 box opens the master search, where item 1 is 2 鈴木.
            subキー(frm.txtTanto, WM_KEYDOWN, Keys.Home)
            Assert.Equal("1山田,2鈴木", strList)
            Assert.Equal("2", frm.txtTanto.Text)
            Assert.Equal("鈴木", frm.lblTantoNM.Text)

            ' F13 も同じ検索を開く（戻るでは変わらない）
            strList = Nothing
            fncモーダル応答(GetType(frmMASTER_GET.mfrmMASTER_GET), Sub(f)
                                                                 strList = f.Text
                                                                 fnc部品(Of Button)(f, "戻る").PerformClick()
                                                             End Sub)
            ' F13 opens the same search, titled 担当者検索. 戻る then leaves code 2 in place.
            frm.CntFP.cntFkey_Down_Chk(13)
            Assert.Equal("担当者検索", strList)

            Assert.Equal("B", fnc検索(frm))
            ' B is the only product with 担当者 2, because fnc商品 writes intCD into TANTO as well.
            Assert.Equal(2, gudt検索条件.lngTANTO)
        Finally
            frm.Close()
        End Try
    End Sub

End Class
