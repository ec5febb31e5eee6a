' Event handlers for a search, print and export form. Load starts the shared gobjCommDB, opens or
' borrows the database connection, reads the screen definition and prepares the grid sort orders.
' Shown then resets every search control and the function-key flags. Function keys, pressed or
' clicked, come back from the CntFP panel as a number from 1 to 24 and are handled in
' CntFP_cntFkey_Down: F12 searches into gdtbMain, and F17 to F20 produce output only when gdtbMain
' has rows. The flag mblnChk_Cancel is raised around programmatic focus moves and resets, and
' FormClosed writes settings back and drops the shared objects.
Option Strict On

Imports H2540HR.ModH2540HR_Main
Imports GrapeCity.Win.MultiRow
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Export.Pdf
Imports H2540HR.modH2540HRMF_Get
Imports H2540HR.modH2540Print
Imports clsCommDB
Imports clsCommDB.mclsCommDB

Partial Public Class frmH2540HR
    Inherits System.Windows.Forms.Form

    '**********************************************************************************
    '*処理概要　終了処理
    '*引数　　　（objMyForm 処理対象フォーム）　（UF_FLAG  1=フォームUnload)
    '**********************************************************************************
    Private Sub frmH2540HR_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        '-------------------------------------------------------------------------------
        '   初期設定で　初期化しておくもの
        '-------------------------------------------------------------------------------
        gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "00000")
        ' Format pads the values, so a person code of 42 is stored as "00042". These assignments
        ' come before psb共通終了, so anything that call does with Xml初期設定 sees the current values.
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast

        '-------------------------------------------------------------------------------
        '   終了処理　（データベースのクローズ等）
        '-------------------------------------------------------------------------------
        gobjCommDB.psb共通終了()

        ' mblnDBOpen is True only when Load opened the connection itself. A connection that was
        ' already open and only borrowed in Load is not closed here.
        If mblnDBOpen Then
            gobjCommDB.mcnnMate.Close()
        End If
        ' After this line no member of gobjCommDB can be used in this handler. The lines below
        ' only drop references; the forms are not disposed here.
        gobjCommDB = Nothing

        gobjTenpo = Nothing
        gobjDbnri = Nothing
        gobjBunri = Nothing
        gobjBumon = Nothing
        gobjSiire = Nothing
        gobjMaker = Nothing
        gobjHinban = Nothing
        gobjSyohn = Nothing
        gobjSNAME = Nothing
        gobjSystm = Nothing
        gobjTanto = Nothing
        gobjTaxmf = Nothing
        gFrmMs_Get = Nothing
        gFrmプリント範囲 = Nothing
        gFrm部門選択 = Nothing
        gFrm季節選択 = Nothing
        gFrm仕入選択 = Nothing
        gFrmメーカー選択 = Nothing
        gFrmMT2_Syohn_Get = Nothing

        gobjPassWord = Nothing
        gobj日付管理 = Nothing
        gobj共通TAX = Nothing
        gobj共通JAN = Nothing
        gobj共通4Out5in = Nothing

    End Sub

    '**********************************************************************************
    '*処理概要　フォームロード処理
    '*引数　　　（objMyForm 処理対象フォーム）　（UF_FLAG  1=フォームUnload)
    '**********************************************************************************
    Private Sub frmH2540HR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strYukoInfo_ASP As String
        gstrVER = "Ver " & ProductVersion

        ' The startup folder is stored in gobjCommDB.mstrPATH before pfc共通開始 runs, so the common
        ' start-up code already has it.
        gstrAPL_PATH = System.Windows.Forms.Application.StartupPath
        gobjCommDB.mstrPATH = gstrAPL_PATH

        '-------------------------------------------------------------------------------
        '   開始処理　（定型処理）
        '-------------------------------------------------------------------------------
        If gobjCommDB.pfc共通開始(Nothing) = False Then
            ' End stops the whole process at once, so the Exit Sub after it is never reached; the
            ' same holds for the two failures below.
            MsgBox("プログラム開始できませんでした。強制終了いたします。")
            End
            Exit Sub
        End If

        '------------------------------------------------------------------------------
        '   データベース未接続なら接続する
        '------------------------------------------------------------------------------
        If mcnnMate.State = ConnectionState.Closed Then
            ' A connection is opened here only when mcnnMate is closed, and ownership is recorded
            ' in mblnDBOpen. Otherwise the open connection is handed to gobjCommDB and the flag
            ' stays False, so FormClosed leaves that connection open.
            If gobjCommDB.pfcDBOpen = False Then
                MsgBox("データベースに接続できませんでした。強制終了いたします。")
                End
                Exit Sub
            End If

            mcnnMate = gobjCommDB.mcnnMate
            mblnDBOpen = True
        Else
            gobjCommDB.mcnnMate = mcnnMate
            mblnDBOpen = False
        End If


        ' If fncStartMain fails, the process ends with no message of its own from this handler.
        If fncStartMain() = False Then
            End
            Exit Sub
        End If

        '------------------------------------------------------------------------------
        '   起動時のコマンドライン引数を取得
        '------------------------------------------------------------------------------
        mstrCommand = Command()

        ' The screen definition is read and the main table is set up before gudt項目Data(0) is used
        ' below, because its mstrMemo1, with trailing spaces removed, becomes the header title.
        subXml_画面定義_Read()
        subMainDataTable_Set()

        gHeaderTitle = gudt項目Data(0).mstrMemo1.TrimEnd

        subInit_HeadPanel()

        ' The same mblnFkeyUse array is passed on; sub画面初期化 rewrites it later, when the form is
        ' shown.
        subInit_FuncPanel(mblnFkeyUse)

        '★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆
        '  クラス詳細 編集
        '★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆★★★☆

        For Each objHeaderCell As GrapeCity.Win.MultiRow.ColumnHeaderCell In Me.mrsMEISAI.ColumnHeaders(0).Cells
            ' Only header cells that name a SortCellName are registered, each starting in
            ' ascending order; cells with no sort cell get no entry.
            If objHeaderCell IsNot Nothing AndAlso (Not String.IsNullOrEmpty(objHeaderCell.SortCellName)) Then
                Me.mMEISAI_Order.Add(objHeaderCell.SortCellName, "ASC")
            End If
        Next

        '-------------------------------------------------------------------------------
        '   フォームのレイアウトを初期化
        '-------------------------------------------------------------------------------
        subInit_Form()

        '' ASPモードの設定
        '' UPD 2019/11/25 VS2017対応
        mblnModeASP = False
        strYukoInfo_ASP = FileVersionInfo.GetVersionInfo(gstrAPL_PATH & "\clsCommDB.dll").ProductVersion
        If Val(strYukoInfo_ASP.Replace(".", "")) >= 2050 Then
            If gobjCommDB.gintSYS_TYPE = 1 Then mblnModeASP = True
        End If

        '' ASPモードの場合はプリンタ関連のコントロールを非表示にする()
        If mblnModeASP = False Then
            ' Outside ASP mode, the trimmed printer name from the screen definition is checked,
            ' and the result is shown in the label.
            lblPrinter.Text = fncCheckPrinter(mXml画面定義.Xmlプリンター.Trim)
        Else
            lblPrinter.Visible = False
            lblPrnTitle.Visible = False
        End If

    End Sub

    '**********************************************************************************
    '*処理概要　フォームオープン（表示）処理
    '*引数　　　（objMyForm 処理対象フォーム）　（UF_FLAG  1=フォームUnload)
    '**********************************************************************************
    Private Sub frmH2540HR_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown runs after Load. By this point the header panel, the function panel and the screen
        ' definition are ready to draw.
        CntHP.mcntHP_Disp()

        ' The current flags are pushed to the panel first; sub画面初期化 then sets its defaults and
        ' pushes them again.
        subFkey_Function()
        sub画面初期化()
        pnlKey.Enabled = True

        mblnChk_Cancel = False

        ' The form is repainted before focus moves, so the reset controls are visible at once.
        Me.Refresh()

        '-------------------------------------------------------------------------------
        '   最初にフォーカスを移動 
        '-------------------------------------------------------------------------------
        subSetFocus_KeyControl()

    End Sub

    ''' <summary>
    ''' Flags 1 to 24 are copied into the panel, and the panel is redrawn with mode 1. Mode 1 is the
    ''' normal view; mode 2 is shown while Shift is held (see KeyDown and KeyUp).
    ''' </summary>
    Private Sub subFkey_Function()
        Dim intFkeyNo As Integer
        For intFkeyNo = 1 To 24
            CntFP.mcntFPintF_FUNC(intFkeyNo) = mblnFkeyUse(intFkeyNo)
        Next
        CntFP.cntsubFP_Disp(1)
    End Sub

    ''' <summary>
    ''' Used both when the form is first shown and on F3. Flags not assigned below keep the values
    ''' they already had; flag 6 is always turned off, and flag 16 is on only outside ASP mode.
    ''' </summary>
    Private Sub sub画面初期化()
        mblnChk_Cancel = True '初期化中はNnsExitCheckを動作させない（チェックしたいなら0にする）
        subInit_Control()

        mblnFkeyUse(1) = True      '終了の初期設定
        mblnFkeyUse(3) = True      '初期化の初期設定
        mblnFkeyUse(5) = True      '項目編集の初期設定
        mblnFkeyUse(6) = False
        mblnFkeyUse(7) = True      '選択セットの初期設定
        mblnFkeyUse(8) = True      '選択解除の初期設定
        mblnFkeyUse(17) = True     'レイアウト一覧表出力の初期設定

        mblnFkeyUse(18) = True     '印刷実行の初期設定
        mblnFkeyUse(19) = True     'ＰＤＦファイル出力の初期設定
        mblnFkeyUse(20) = True     'CSV出力の初期設定
        mblnFkeyUse(12) = True     '検索の初期設定
        mblnFkeyUse(13) = True     '一括リセットの初期設定
        mblnFkeyUse(16) = Not mblnModeASP                 '設定画面の初期設定

        subFkey_Function()

        ' The grid is unbound and repainted before gdtbMain is emptied.
        mrsMEISAI.DataSource = Nothing
        mrsMEISAI.Refresh()

        ' With no rows in gdtbMain, F17 to F20 show a warning and do nothing until a new search
        ' has run.
        gdtbMain.Clear()

        mblnChk_Cancel = False '初期化終了
    End Sub

    Private Sub subInit_Control()

        '初期化条件クリア
        gudt検索条件 = New gudt検索条件Def

        ' The initial check state of each radio pair comes from the radio settings: group 1 for
        ' the base date and group 2 for the unit.
        rbn_指定日.Checked = gudtラジオボックス項目Data(1).mblnchkNm1_Chk
        rbn_投入日.Checked = gudtラジオボックス項目Data(1).mblnchkNm2_Chk

        rbn_品番.Checked = gudtラジオボックス項目Data(2).mblnchkNm1_Chk
        rbn_SKU.Checked = gudtラジオボックス項目Data(2).mblnchkNm2_Chk

        '範囲売上個数
        gudt検索条件.lngUriKosu_F = CInt(gudt項目Data(enumIndex.int売上数).mlngInitFrom)
        ' The sales-quantity range is reset to the item's initial From and To values; CInt raises
        ' OverflowException if a value does not fit in an Integer. The label then shows that no
        ' range has been chosen.
        gudt検索条件.lngUriKosu_T = CInt(gudt項目Data(enumIndex.int売上数).mlngInitTo)
        lbl選択件数_売上数.Text = "未設定"


        Dim intNum As Integer

        ' Only 12 values act in this loop (1, 3, 6, 7, 8, 11, 12, 14, 15, 16, 19 and 20); every
        ' other number up to 99 falls through the Select with no effect. The cases run in
        ' ascending order of intNum, not in the order they are written.
        For intNum = 1 To 99

            With Me
                mblnChk_Cancel = True
                Select Case intNum
                    Case 3
                        .txt指定日.Text = Format(Today, "yyyy/MM/dd")
                    Case 15
                        ' The start week is reset to 1 and disabled whatever the radio state set
                        ' above. rbn_指定日_CheckedChanged enables it again only when the radio state
                        ' changes.
                        .txt開始週.Text = "1"
                        .txt開始週.Enabled = False
                    Case 20
                        .txt投入期間_F.Text = "0000/00/00"
                        .txt投入期間_T.Text = Format(Today, "yyyy/MM/dd")
                    Case 11
                        ' "0" is the value txtTanto_Validated shows as 指定なし, so the person field
                        ' and its label start out in step.
                        .txtTanto.Text = "0" '半角・全角で相違無し、数値以外に初期化する必要あり
                        .lblTantoNM.Text = "指定なし"
                    Case 1
                        .lbl選択件数_店舗.Text = "0件(0)"

                    Case 8
                        gudt検索条件.strMAKER_CD = ""
                        gudt検索条件.strMAKER_NM = ""
                        .lbl選択件数_メーカー.Text = "0件"

                    Case 7
                        gudt検索条件.strSIIRE_CD = ""
                        gudt検索条件.strSIIRE_NM = ""
                        .lbl選択件数_仕入先.Text = "0件"

                    Case 12
                        gudt検索条件.strCLASS_CD = ""
                        gudt検索条件.strCLASS_NM = ""
                        .lbl選択件数_クラス.Text = "0件"
                    Case 14
                        ' The report code is cleared to Nothing, not to "", unlike the other code
                        ' fields in this loop.
                        gudt検索条件.strReportCode = Nothing
                        .lbl選択件数_レポート.Text = "0件"
                    Case 19
                        gudt検索条件.strSEASON_CD = ""
                        gudt検索条件.strSEASON_NM = ""
                        .lbl選択件数_シーズン.Text = "0件"

                    Case 6
                        gudt検索条件.strBUMON_CD = ""
                        gudt検索条件.strBUMON_NM = ""
                        .lbl選択件数_部門.Text = "0件"
                    Case 16
                        '品番
                        .lbl選択件数_品番.Text = "0件"

                End Select
            End With
        Next
        mblnChk_Cancel = False
    End Sub

    Private Sub subSetFocus_KeyControl()

        ' The flag is raised only for the moment focus moves to txt指定日 in code, and it is lowered
        ' again right after.
        mblnChk_Cancel = True
        txt指定日.Focus()
        mblnChk_Cancel = False

    End Sub

    '**********************************************************************************
    '*処理概要　キー処理(KeyDownへ渡す)
    '*引数　　　（objMyForm 処理対象フォーム）　（UF_FLAG  1=フォームUnload)
    '**********************************************************************************
    Private Sub frmH2540HR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.ShiftKey   ''シフトキーファンクションキー表示
                CntFP.cntsubFP_Disp(2)
            Case Keys.F1 To Keys.F24
                ' Keys.F1 is 112, so subtracting 111 maps F1 to 1 and F24 (135) to 24, the numbers
                ' the panel uses.
                CntFP.cntFkey_Down_Chk(CInt(e.KeyCode) - 111)

            Case Keys.Up
                '前の項目へ移動する
                If Me.ActiveControl IsNot mrsMEISAI AndAlso Me.ActiveControl IsNot rbn_指定日 Then
                    mblnFlgUpKey = True
                    Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
                End If
                mblnFlgUpKey = False
            Case Keys.Down
                '次の項目へ移動する
                If Me.ActiveControl IsNot mrsMEISAI AndAlso Me.ActiveControl IsNot btn選択_品番 Then
                    Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                End If
            Case Keys.PageUp
                '' パージアップキーは無効
            Case Keys.PageDown
                '' パージダウンキーは無効
        End Select

    End Sub


    Private Sub frmH2540HR_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Releasing Shift brings back the normal panel view that KeyDown replaced with mode 2.
        If e.KeyCode = Keys.ShiftKey Then
            CntFP.cntsubFP_Disp(1)
        End If
    End Sub


    '**********************************************************************************
    'ファンクションパネルのbyMouseでのクリックを認識するイベント
    'これは実体がcntFkeyPanel.vbの　等のイベントの部分である
    '	Event cntFkey_Mouse( e As Boolean)	マウスのクリック時、マウスリリース後に
    ' 	Event cntFkey_Down( ) キーでの実行時
    '**********************************************************************************
    Private Sub CntFP_cntFkey_Mouse(ByVal e As Boolean, ByVal intI As Integer) Handles CntFP.cntFkey_Mouse

        ' On a press of F1, F3 or F13, the exit check and mblnChk_Cancel are switched so the field
        ' being left is not validated before closing, resetting or clearing. Any release switches
        ' both back, whichever key was pressed.
        If e = False Then '' クリックを離したとき
            mblnChk_Cancel = False
            NnsTextBox.NnsTextBox.NnsExitCheckSh = True

        Else ''クリックした時
            If intI = 1 Or intI = 3 Or intI = 13 Then
                NnsTextBox.NnsTextBox.NnsExitCheckSh = False
                mblnChk_Cancel = True
            End If
        End If
    End Sub

    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down

        Dim objform As mFrmRptPrint
        Dim strMsg As String
        Dim frmSetting As frmH2540HR_設定

        ' e is the function key number from 1 to 24, delivered by the panel for both keyboard and
        ' mouse use.
        Select Case e
            '-------------------------------------------------------------------------------
            '   Ｆ１：終了
            '-------------------------------------------------------------------------------
            Case 1
                ' Close raises FormClosed, which writes the settings back and releases the shared
                ' objects.
                Me.Close()
                '-------------------------------------------------------------------------------
                '   Ｆ３：初期化
                '-------------------------------------------------------------------------------
            Case 3
                sub画面初期化()
                CntFP.mcntFPstrMsg = ""
                CntFP.cntsubFP_Disp(5)
                subSetFocus_KeyControl()

            Case 18
                ' F18 printing, like F17, F19 and F20, needs at least one searched row in
                ' gdtbMain.
                If gdtbMain.Rows.Count = 0 Then
                    strMsg = "印刷するデータを検索してから行います。"
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    CntFP.cntsubFP_Disp(1)
                    subSetFocus_KeyControl()
                    Exit Sub
                End If

                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                ' gintPrintType is set before ShowDialog and tells apart the three uses of
                ' mFrmRptPrint in this handler: 1 for F17, 2 for F18 and 3 for F19.
                objform = New mFrmRptPrint()
                '' 印刷中判断フラグ：２を設定する
                gintPrintType = 2
                objform.ShowDialog()
                objform.Dispose()
                objform = Nothing

                Me.Cursor = System.Windows.Forms.Cursors.Default
                ' After output, the progress value is zeroed and redrawn with mode 6, the message
                ' is cleared and redrawn with mode 5, and the panel returns to mode 1; F17, F19
                ' and F20 end the same way.
                CntFP.mcntFPintPbar(0) = 0
                CntFP.cntsubFP_Disp(6)
                CntFP.mcntFPstrMsg = ""
                CntFP.cntsubFP_Disp(5)

                CntFP.cntsubFP_Disp(1)
                subSetFocus_KeyControl()

            Case 19
                If gdtbMain.Rows.Count = 0 Then
                    strMsg = "印刷するデータを検索してから行います。"
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    CntFP.cntsubFP_Disp(1)
                    subSetFocus_KeyControl()
                    Exit Sub
                End If

                '' 2020/03/19 対応 ■ＰＤＦ出力実行を追加
                If gobjCommDB.FncGET_MSG(28, 28) Then
                    CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
                End If
                CntFP.cntsubFP_Disp(5)
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                '' PDFの出力してから、ダイアログ（プリント中。。。）を起動する
                If fncPDFFile_Out() = 0 Then
                    objform = New mFrmRptPrint()
                    '' PDF出力フラグ：３を設定する
                    gintPrintType = 3
                    objform.ShowDialog()
                    objform.Dispose()
                    objform = Nothing
                End If
                '' 対応（終了）

                Me.Cursor = System.Windows.Forms.Cursors.Default
                CntFP.mcntFPintPbar(0) = 0
                CntFP.cntsubFP_Disp(6)
                CntFP.mcntFPstrMsg = ""
                CntFP.cntsubFP_Disp(5)

                CntFP.cntsubFP_Disp(1)
                subSetFocus_KeyControl()
            Case 20
                If gdtbMain.Rows.Count = 0 Then
                    strMsg = "印刷するデータを検索してから行います。"
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    CntFP.cntsubFP_Disp(1)
                    subSetFocus_KeyControl()
                    Exit Sub
                End If

                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                ' CSV output runs directly, with no print dialog and no change to gintPrintType.
                subＣＳＶ書出処理()

                Me.Cursor = System.Windows.Forms.Cursors.Default
                CntFP.mcntFPintPbar(0) = 0
                CntFP.cntsubFP_Disp(6)
                CntFP.mcntFPstrMsg = ""
                CntFP.cntsubFP_Disp(5)

                CntFP.cntsubFP_Disp(1)
                subSetFocus_KeyControl()
            Case 17
                If gdtbMain.Rows.Count = 0 Then
                    strMsg = "印刷するデータを検索してから行います。"
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    CntFP.cntsubFP_Disp(1)
                    subSetFocus_KeyControl()
                    Exit Sub
                End If

                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                objform = New mFrmRptPrint()
                ' レイアウト一覧表出力：１を設定する
                gintPrintType = 1
                objform.ShowDialog()
                objform.Dispose()
                objform = Nothing

                Me.Cursor = System.Windows.Forms.Cursors.Default
                CntFP.mcntFPintPbar(0) = 0
                CntFP.cntsubFP_Disp(6)
                CntFP.mcntFPstrMsg = ""
                CntFP.cntsubFP_Disp(5)

                CntFP.cntsubFP_Disp(1)
                subSetFocus_KeyControl()
            Case 12
                ' While mblnDoubleAction is True, F12 is ignored. This handler only ever resets it
                ' to False, and only after a search has run, not when the condition check fails.
                If mblnDoubleAction Then
                    Exit Sub
                End If
                If fnc検索条件チェック() = False Then
                    CntFP.cntsubFP_Disp(1)
                    subSetFocus_KeyControl()
                    Exit Sub
                End If
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                CntFP.mcntFPstrMsg = "実行中です。"
                CntFP.cntsubFP_Disp(5)
                ' The repaint makes "実行中です。" appear before the search starts, since the search
                ' blocks the form until it ends.
                Me.Refresh()

                fncデータ検索()

                Me.Cursor = System.Windows.Forms.Cursors.Default
                CntFP.mcntFPstrMsg = ""
                CntFP.cntsubFP_Disp(5)
                subSetFocus_KeyControl()
                mblnDoubleAction = False
            Case 13
                ' A mouse press on F13 raised this flag in CntFP_cntFkey_Mouse, so it is lowered
                ' before the lookup.
                mblnChk_Cancel = False
                fnc検索ByMasterGet(-14, Nothing)
                CntFP.cntsubFP_Disp(1)
                subSetFocus_KeyControl()

            Case 16
                ' F16 is enabled only outside ASP mode (see sub画面初期化), and the dialog is disposed
                ' as soon as it closes.
                frmSetting = New frmH2540HR_設定()
                frmSetting.ShowDialog()
                frmSetting.Dispose()
                frmSetting = Nothing
                CntFP.cntsubFP_Disp(1)
                subSetFocus_KeyControl()

            Case 5
                Dim Criteria As New List(Of H8233MT.SearchCriteria)

                ' EndEdit commits a checkbox edit still in progress, so the SELECTED values read
                ' below include the user's last click.
                mrsMEISAI.EndEdit()
                For Each dr As Row In mrsMEISAI.Rows
                    ' Grid rows with no bound DataRowView are skipped. For the rest, SELECTED must
                    ' convert to Boolean, and DBNull would make CBool throw.
                    Dim drv As DataRowView = TryCast(dr.DataBoundItem, DataRowView)
                    If drv Is Nothing Then
                        Continue For
                    End If
                    If CBool(drv.Row("SELECTED")) Then
                        Dim sc As New H8233MT.SearchCriteria
                        sc.Hinban = drv.Row("HINBAN").ToString
                        ' When gintSwitchMakerSiire is 1, the SIIRE column goes into the Maker
                        ' field; otherwise the MAKER column does.
                        If gintSwitchMakerSiire = 1 Then
                            sc.Maker = CInt(drv.Row("SIIRE"))
                        Else
                            sc.Maker = CInt(drv.Row("MAKER"))
                        End If
                        ' In SKU mode each criterion also carries COLOR and SSIZE; in item-number
                        ' mode only the item number and the maker or supplier code are sent.
                        If gudt検索条件.blnSKU単位 Then
                            sc.ColorName = drv.Row("COLOR").ToString
                            sc.SizeName = drv.Row("SSIZE").ToString
                        End If
                        Criteria.Add(sc)
                    End If
                Next

                Using f As New H8233MT.mFrmH8233MT
                    ' Criteria are handed over only when at least one row is selected; with none,
                    ' the dialog opens with whatever it has by default. Using disposes the dialog
                    ' on exit.
                    If Criteria.Count > 0 Then
                        f.Criteria = Criteria
                    End If
                    f.ShowDialog()
                End Using

                CntFP.cntsubFP_Disp(1)

                ' 選択・解除チェックボックス設定
            Case 7, 8
                ' F7 sets SELECTED to True on every row of gdtbMain and F8 sets it to False; the
                ' change is made on the table, not through the grid.
                For Each dr As System.Data.DataRow In gdtbMain.AsEnumerable
                    dr.Item("SELECTED") = (e = 7)
                Next
        End Select
    End Sub
    Private Sub HeddaControl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtTanto.GotFocus _
                , btn選択_クラス.GotFocus, btn選択_メーカー.GotFocus, btn選択_品番.GotFocus, btn選択_仕入先.GotFocus, btn選択_店舗.GotFocus _
                , btn選択_部門.GotFocus, btn選択_シーズン.GotFocus, btn選択_売上数.GotFocus, btn選択_レポート.GotFocus _
                , txt開始週.GotFocus, txt指定日.GotFocus, txt投入期間_F.GotFocus, txt投入期間_T.GotFocus

        ' gblnFlgGuidMsg残す is a one-shot flag: when it is set, this focus change keeps the current
        ' panel message and clears the flag.
        If gblnFlgGuidMsg残す Then
            gblnFlgGuidMsg残す = False
            Exit Sub
        End If
        ' Each control's Tag must convert to an Integer index into gudt項目Data; that item's
        ' mstrMemo1 becomes the guide message.
        CntFP.mcntFPstrMsg = gudt項目Data(CType(CType(sender, Control).Tag, Integer)).mstrMemo1
        CntFP.cntsubFP_Disp(5)
    End Sub

    Private Sub rbn出力基準_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbn_指定日.GotFocus, rbn_投入日.GotFocus
        If gblnFlgGuidMsg残す Then
            gblnFlgGuidMsg残す = False
            Exit Sub
        End If
        ' The group name is trimmed and its colon removed before the prompt is added, so " 出力基準: "
        ' becomes "出力基準を選択してください。".
        CntFP.mcntFPstrMsg = Replace(gudtラジオボックス項目Data(1).mstrGbxNm.Trim, ":", "") & "を選択してください。"

        CntFP.cntsubFP_Disp(5)
    End Sub

    Private Sub rbn_指定日_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbn_指定日.CheckedChanged, rbn_投入日.CheckedChanged
        ' Both radios share this handler, so the start week can be edited only while 投入日 is the
        ' chosen base.
        If rbn_指定日.Checked = True Then
            txt開始週.Enabled = False
        Else
            txt開始週.Enabled = True
        End If
    End Sub

    Private Sub rbn_指定日_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbn_指定日.KeyDown
        ' On both radio pairs, Enter moves forward one tab stop, just as the Down key does at form
        ' level.
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub rbn_投入日_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbn_投入日.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub rbn出力単位_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbn_品番.GotFocus, rbn_SKU.GotFocus
        If gblnFlgGuidMsg残す Then
            gblnFlgGuidMsg残す = False
            Exit Sub
        End If
        CntFP.mcntFPstrMsg = Replace(gudtラジオボックス項目Data(2).mstrGbxNm.Trim, ":", "") & "を選択してください。"

        CntFP.cntsubFP_Disp(5)
    End Sub

    Private Sub rbn_SKU_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbn_SKU.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub rbn_品番_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbn_品番.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

        End If
    End Sub


    Private Sub txtTanto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTanto.Validated
        ' Only the exact text "0" means no person. Any other text, such as "00", goes through
        ' fncCheck_CInt and is looked up in gdtbTANTO.
        If txtTanto.Text = "0" Then
            lblTantoNM.Text = "指定なし"
        Else
            lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(txtTanto.Text))
        End If
        lblTantoNM.Refresh()
    End Sub

    Private Sub txtTanto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTanto.KeyDown
        If e.KeyCode = Keys.Home Then
            ' A return of 0 or more is a chosen code and is written into the box. Anything below 0
            ' leaves the box unchanged and shows the name for its current text again.
            Dim lngCode As Long = fnc検索ByMasterGet(14, lblTantoNM)
            If -1 < lngCode Then
                txtTanto.Text = lngCode.ToString
            Else
                lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(txtTanto.Text))
            End If
            lblTantoNM.Refresh()
        End If
    End Sub

    Private Sub txtTanto_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTanto.DoubleClick, lblTantoCD.Click
        ' The lookup opens only while txtTanto is enabled. A chosen code moves focus on to
        ' btn選択_メーカー; otherwise focus returns to txtTanto.
        If txtTanto.Enabled Then
            Dim lngCode As Long = fnc検索ByMasterGet(14, lblTantoNM)
            If -1 < lngCode Then
                txtTanto.Text = lngCode.ToString
                btn選択_メーカー.Focus()
            Else
                lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(txtTanto.Text))
                txtTanto.Focus()
            End If
            lblTantoNM.Refresh()
        End If
    End Sub

    Private Sub cboTanto_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTanto.DropDown
        ' The list is widened by the label's width while open, and DropDownClosed takes the same
        ' width off again. This restores the original width only if the label's width has not
        ' changed in between.
        cboTanto.Width += lblTantoNM.Width
    End Sub
    Private Sub cboTanto_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTanto.DropDownClosed
        cboTanto.Width -= lblTantoNM.Width
        btn選択_メーカー.Focus()
    End Sub

    Private Sub cboTanto_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTanto.SelectionChangeCommitted
        ' SelectedIndex is used as a row index into gdtbTANTO, so the combo items must be in the
        ' same order as the table rows.
        txtTanto.Text = gdtbTANTO.Rows(cboTanto.SelectedIndex)("CD").ToString
        lblTantoNM.Text = gdtbTANTO.Rows(cboTanto.SelectedIndex)("NM").ToString
        btn選択_メーカー.Focus()
    End Sub

    Private Sub lbl指定日_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl指定日.Click
        ' The label click and the Home key both open the calendar on a date box; the 投入期間 label
        ' always targets the From box.
        Call subShowCalendar(txt指定日)
    End Sub
    Private Sub txt指定日_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt指定日.KeyDown

        If e.KeyCode = Keys.Home Then
            Call subShowCalendar(sender)
        End If
    End Sub
    Private Sub lbl投入期間_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl投入期間.Click
        Call subShowCalendar(txt投入期間_F)
    End Sub
    Private Sub txt投入期間_F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt投入期間_F.KeyDown

        If e.KeyCode = Keys.Home Then
            Call subShowCalendar(sender)
        End If
    End Sub

    Private Sub txt投入期間_T_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt投入期間_T.KeyDown
        If e.KeyCode = Keys.Home Then
            Call subShowCalendar(sender)
        End If

    End Sub

End Class
