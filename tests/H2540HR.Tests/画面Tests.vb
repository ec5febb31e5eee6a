' 画面の各キー（F5 在庫表、F7/F8、商品画像、F16 設定、F3、F1、Shift と項目移動）
Imports System.IO
Imports System.Reflection

Public Class 画面Tests

    ''' <summary>
    ''' Win32 message ids passed straight to WndProc, so keys and clicks take the same handling path
    ''' as real input.
    ''' </summary>
    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_LBUTTONDOWN As Integer = &H201, WM_LBUTTONUP As Integer = &H202

    ''' <summary>2 品番（2 SKU）の商品と売上を入れて画面を開き、F12 で検索する。</summary>
    Private Function fnc検索済み画面(Optional ByVal blnSKU As Boolean = False) As frmH2540HR
        ' Two products with one JAN and one sale each, so both units give two rows. SNAME names
        ' colour 1 and size 2, which are A-001's COLONO and SIZENO.
        subDB初期化("INSERT INTO SYOHN (KAISYA, TENPO, CD, SSDATE, HINBAN, NM, MAKER, SIIRE, COLONO, SIZENO) VALUES " &
                    "(1, 1, 4900000000011, 20240101, 'A-001', 'シャツ', 10, 20, 1, 2), (1, 1, 4900000000028, 20240101, 'B-002', 'パンツ', 11, 21, 3, 4)",
                    "INSERT INTO URTZM (KAISYA, TENPO, JAN, S_DATE, KUBN, KOSU) VALUES (1, 1, 4900000000011, 20240102, 1, 1), (1, 1, 4900000000028, 20240102, 1, 1)",
                    "INSERT INTO SNAME (KAISYA, MAIN, SUB, NM) VALUES (1, 8, 1, '赤'), (1, 6, 2, 'M')")
        Dim frm As frmH2540HR = fnc画面起動()
        frm.rbn_SKU.Checked = blnSKU
        frm.rbn_品番.Checked = Not blnSKU
        frm.CntFP.cntFkey_Down_Chk(12)
        Assert.Equal(2, frm.mrsMEISAI.RowCount)
        Return frm
    End Function

    ''' <summary>ウィンドウメッセージをコントロールに渡す（キーはフォーカスのある項目へ：KeyPreview でフォームが先に受ける）。</summary>
    Private Shared Sub subメッセージ(ByVal ctl As Control, ByVal intMsg As Integer, ByVal intW As Integer, Optional ByVal intL As Integer = 0)
        ' WndProc is not public, so it is invoked by reflection with a message built for the
        ' control's handle. DoEvents then processes pending messages before the caller asserts.
        GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, {Message.Create(ctl.Handle, intMsg, New IntPtr(intW), New IntPtr(intL))})
        Application.DoEvents()
    End Sub

    Private Shared Sub subキー(ByVal frm As frmH2540HR, ByVal key As Keys)
        subメッセージ(frm.ActiveControl, WM_KEYDOWN, key)
    End Sub

    ''' <summary>キーパネルの intBtn 番目のボタンをマウスでクリックする。</summary>
    Private Shared Sub subクリック(ByVal frm As frmH2540HR, ByVal intBtn As Integer)
        ' intBtn is 1-based and counts buttons in the order of the panel's Controls collection.
        Dim btn As Button = frm.CntFP.Controls.OfType(Of Button).ElementAt(intBtn - 1)
        ' lParam packs x in the low word and y in the high word, so 10 + 10 * 65536 is the point
        ' (10,10). wParam 1 marks the left button held on the press, and 0 marks none on the
        ' release.
        subメッセージ(btn, WM_LBUTTONDOWN, 1, 10 + 10 * 65536)
        subメッセージ(btn, WM_LBUTTONUP, 0, 10 + 10 * 65536)
    End Sub

    <Theory>
    <InlineData(0, False, 10, Nothing, Nothing)>
    <InlineData(1, True, 20, "赤", "M")>
    Public Sub F5_チェックした行が在庫表の条件になる(ByVal intSwitch As Integer, ByVal blnSKU As Boolean, ByVal intMaker As Integer, ByVal strColor As String, ByVal strSize As String)
        ' Global switch chosen per case: with 0 the criteria carry A-001's MAKER 10, and with 1
        ' its SIIRE 20.
        gintSwitchMakerSiire = intSwitch
        Dim frm As frmH2540HR = fnc検索済み画面(blnSKU)
        Try
            gdtbMain.Rows(0)("SELECTED") = True
            Dim lst As List(Of H8233MT.SearchCriteria) = Nothing
            ' Takes Criteria from the stock table form and closes it so the F5 call can return.
            fncモーダル応答(GetType(H8233MT.mFrmH8233MT), Sub(f)
                                                         lst = DirectCast(f, H8233MT.mFrmH8233MT).Criteria
                                                         f.Close()
                                                     End Sub)
            frm.CntFP.cntFkey_Down_Chk(5)
            Dim sc As H8233MT.SearchCriteria = Assert.Single(lst)
            ' Product unit leaves colour and size as Nothing, while SKU unit resolves them to 赤
            ' and M through SNAME.
            Assert.Equal(New Object() {"A-001", intMaker, strColor, strSize}, New Object() {sc.Hinban, sc.Maker, sc.ColorName, sc.SizeName})
        Finally
            ' The switch is global, so it is reset for later tests.
            gintSwitchMakerSiire = 0
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub F7で全行にチェックが付きF8で外れる()
        Dim frm As frmH2540HR = fnc検索済み画面()
        Try
            For Each blnF7 As Boolean In {True, False}
                ' F7 runs first, so the second pass shows that F8 clears the marks F7 set.
                frm.CntFP.cntFkey_Down_Chk(If(blnF7, 7, 8))
                Assert.All(frm.mrsMEISAI.Rows, Sub(r) Assert.Equal(blnF7, r.Cells("CheckBoxCell1").Value))
            Next
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub 行を移ると商品画像が出てクリックで拡大表示される()
        ' With switch 1 the image path uses the supplier folder, which is 21 for B-002.
        gintSwitchMakerSiire = 1
        Dim frm As frmH2540HR = fnc検索済み画面()
        Dim strFile As String = gstrImageUrl & "21\B-002.jpg"   ' 仕入先 21 の品番 B-002
        Try
            Directory.CreateDirectory(gstrImageUrl & "21")
            Using bmp As New Bitmap(40, 30), fs As New FileStream(strFile, FileMode.Create)
                bmp.Save(fs, Imaging.ImageFormat.Jpeg)
            End Using
            frm.mrsMEISAI.Focus()
            ' Down moves the current row from A-001 to B-002, which should point the picture box
            ' at B-002's file.
            subキー(frm, Keys.Down)
            Assert.Equal(strFile, frm.PictureBox1.ImageLocation)
            ' While ImageLocation is still loading, the box shows InitialImage.
            Do While frm.PictureBox1.Image Is frm.PictureBox1.InitialImage   ' 読込み待ち
                Application.DoEvents()
            Loop
            Dim img As Image = Nothing
            fncモーダル応答(GetType(ImageViewer), Sub(f)
                                                  img = DirectCast(f, ImageViewer).Image
                                                  f.Close()
                                              End Sub)
            ' OnClick is not public, so it is invoked by reflection. The handler captures the
            ' viewer's image, and a size of 40x30 proves it shows the same file.
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm.PictureBox1, {EventArgs.Empty})
            Assert.Equal(New Size(40, 30), img.Size)
        Finally
            gintSwitchMakerSiire = 0
            frm.Close()
            File.Delete(strFile)
        End Try
    End Sub

    <Theory>
    <InlineData(True, "PDF")>
    <InlineData(False, "")>
    Public Sub F16_OKで選んだプリンターが画面定義に残り次の起動で使われる(ByVal blnOK As Boolean, ByVal strPrinter As String)
        subDB初期化()
        Dim frm As frmH2540HR = fnc画面起動()
        Try
            ' Chooses PDF, then confirms or cancels according to the case.
            fncモーダル応答(GetType(frmH2540HR_設定), Sub(f)
                                                      Dim frm設定 As frmH2540HR_設定 = DirectCast(f, frmH2540HR_設定)
                                                      frm設定.cboPrinter.SelectedItem = "PDF"
                                                      If blnOK Then frm設定.btnOK.PerformClick() Else frm設定.btnCancel.PerformClick()
                                                  End Sub)
            frm.CntFP.cntFkey_Down_Chk(16)
            ' The printer name is checked after a fresh start, so it must come from what F16
            ' saved. After Cancel nothing was saved.
            frm.Close()
            frm = fnc画面起動()
            Assert.Equal(strPrinter, gstrPrinterNm)
        Finally
            frm.Close()
            ' Removes the saved definition so later starts do not inherit the printer.
            File.Delete(gstrAPL_PATH & "\INI\H2540HR_ファーストセラー.xml")
        End Try
    End Sub

    <Fact>
    Public Sub F3_マウスで押すと入力途中の誤りに止まらず条件と一覧が初期化される()
        Dim frm As frmH2540HR = fnc検索済み画面()
        Try
            ' Changes every kind of condition and leaves an invalid date in the focused field. A
            ' mouse press on F3 would normally move focus and run that field's exit check.
            frm.rbn_投入日.Checked = True
            frm.txtTanto.Text = "5"
            gudt検索条件.strMAKER_CD = "10"
            frm.lbl選択件数_メーカー.Text = "1件"
            frm.txt指定日.Focus()
            frm.txt指定日.Text = "2024/13/45"
            Assert.Null(fncメッセージ(Sub() subクリック(frm, 3)))
            Assert.Equal(0, frm.mrsMEISAI.RowCount)
            ' Expected reset values: today's date, 投入日 off, 担当 "0", an empty maker code, a count
            ' label of "0件", and the exit check turned back on.
            Assert.Equal(New Object() {Format(Today, "yyyy/MM/dd"), False, "0", "", "0件", True},
                         New Object() {frm.txt指定日.Text, frm.rbn_投入日.Checked, frm.txtTanto.Text, gudt検索条件.strMAKER_CD, frm.lbl選択件数_メーカー.Text, NnsTextBox.NnsTextBox.NnsExitCheckSh})
        Finally
            frm.txt指定日.Text = ""   ' 失敗時、閉じる時の終了チェックで止まらないように
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub F1_終了で担当者とレベルとCSVフォルダが残り次の起動で使われる()
        Dim strIni As String = Path.Combine(Application.StartupPath, "INI", "初期設定.xml")
        ' F1 writes this file, so its bytes are kept and written back in Finally.
        Dim bytIni As Byte() = File.ReadAllBytes(strIni)
        subDB初期化("INSERT INTO TANTO (KAISYA, CD, NM) VALUES (1, 42, '佐藤花子')")
        Dim frm As frmH2540HR = fnc画面起動()
        Try
            glngIni担当者 = 42
            gintIni担当Level = 3
            gstrIniCSV_WRITE_PATHLast = "\tmp\CSV42"
            ' F1 saves and closes the form, which the IsDisposed check confirms.
            frm.CntFP.cntFkey_Down_Chk(1)
            Assert.True(frm.IsDisposed)
            frm = fnc画面起動()
            ' After restart, header slot 8 shows the saved code and slot 9 the name looked up from
            ' TANTO.
            Assert.Equal(New Object() {"42", "佐藤花子", 3, "\tmp\CSV42"}, New Object() {frm.CntHP.mcntHP_NAME(8), frm.CntHP.mcntHP_NAME(9), gintIni担当Level, gstrIniCSV_WRITE_PATHLast})
            frm.Close()
        Finally
            File.WriteAllBytes(strIni, bytIni)
        End Try
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub Shiftで２段目になりF4とそのボタンが設定を開き閉じた後は１段目に戻る(ByVal blnMouse As Boolean)
        subDB初期化()
        Dim frm As frmH2540HR = fnc画面起動()
        Try
            ' Shift switches the key panel to its second level, seen as the first button's text
            ' ending in 担当者.
            subキー(frm, Keys.ShiftKey)
            Assert.EndsWith("担当者", frm.CntFP.Controls.OfType(Of Button).First.Text)
            Dim bln設定 As Boolean, bln在庫表 As Boolean
            fncモーダル応答(GetType(frmH2540HR_設定), Sub(f)
                                                      bln設定 = True
                                                      f.Close()
                                                  End Sub)
            ' Both the fourth button and the F4 key must open the settings form.
            If blnMouse Then subクリック(frm, 4) Else subキー(frm, Keys.F4)
            Assert.True(bln設定)
            ' Shift を設定画面の中で離した（フォームに KeyUp が来ない）後も F5 は在庫表
            fncモーダル応答(GetType(H8233MT.mFrmH8233MT), Sub(f)
                                                         bln在庫表 = True
                                                         f.Close()
                                                     End Sub)
            ' No message may appear, and F5 must open the stock table rather than a second-level
            ' action.
            Assert.Null(fncメッセージ(Sub() subキー(frm, Keys.F5)))
            Assert.True(bln在庫表)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub 上下とEnterで項目を移り入った項目の案内が出る()
        subDB初期化()
        Dim frm As frmH2540HR = fnc画面起動()
        Try
            ' 先頭（出力基準）で上、最後（品番）で下は動かない
            For Each stp In {(Keys.Up, frm.rbn_指定日, "出力基準を選択してください。"), (Keys.Up, frm.rbn_指定日, "出力基準を選択してください。"),
                             (Keys.Enter, frm.txt指定日, "指定日を設定してください。"), (Keys.Down, frm.rbn_品番, "出力単位を選択してください。")}
                ' Each step gives a key, the control that should then hold focus, and its guide
                ' text. The repeated Up proves the first item does not move.
                subキー(frm, stp.Item1)
                Assert.Same(stp.Item2, frm.ActiveControl)
                ' The guide text is compared after Trim, so padding in the message is ignored.
                Assert.Equal(stp.Item3, frm.CntFP.mcntFPstrMsg.Trim)
            Next
            ' btn選択_品番 is the last item, so Down must leave focus on it.
            frm.btn選択_品番.Focus()
            subキー(frm, Keys.Down)
            Assert.Same(frm.btn選択_品番, frm.ActiveControl)
        Finally
            frm.Close()
        End Try
    End Sub

End Class
