' Sets up a search screen and turns its inputs into stored search conditions, then fetches and
' shows the results in a MultiRow grid. subInit_Form and subInit_FuncPanel configure the controls
' and the function-key panel. fnc検索条件チェック validates the period, the specified date and the start
' week, derives four week-long windows and builds SQL filter fragments, all written into the
' shared gudt検索条件. fncデータ検索 then clears gdtbMain, fills it through fnc対象データ取得 and binds it to
' mrsMEISAI, resetting the header sort colours captured in subInit_Form. It returns False on the
' first failure, so the caller should check its result.
Option Explicit On

Imports GrapeCity.Win.MultiRow

Partial Public Class frmH2540HR
    Inherits System.Windows.Forms.Form

#Region "画面項目の宣言"

#End Region

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：画面ファンクションキーの設定
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub subInit_FuncPanel(ByRef blnFkeyUse() As Boolean)

        ' The panel arrays are indexed 1 to 24. The first row uses 1 to 12 and the second row uses
        ' 13 to 24, where index 12+n carries the caption for key n (13 is F1, 16 is F4).
        With Me.CntFP

            '１行目
            Call .mcntFP_Init()     'ファンクションキー初期化

            ' Index 0 is set here, but the copy loop at the end starts at 1, so this flag never
            ' reaches blnFkeyUse.
            .mcntFPintF_FUNC(0) = True
            .mcntFPintF_FUNC(1) = True

            '■終了
            .mcntFPstrL_NAME(1) = "F1"
            .mcntFPstrB_NAME(1) = "終了"
            .mcntFPcolBColor(1) = System.Drawing.Color.LightCoral
            .mcntFPcolFColor(1) = System.Drawing.Color.Black

            '■中止
            .mcntFPintF_FUNC(3) = False

            ' F3 gets a caption and colours but is disabled. Each flag set to False here becomes
            ' False in blnFkeyUse, so these buttons start unusable unless changed later.
            .mcntFPstrL_NAME(3) = "F3"
            .mcntFPstrB_NAME(3) = "中止"
            .mcntFPcolBColor(3) = System.Drawing.Color.LightPink
            .mcntFPcolFColor(3) = System.Drawing.Color.Red

            .mcntFPintF_FUNC(5) = False
            .mcntFPstrL_NAME(5) = "F5"
            .mcntFPstrB_NAME(5) = "在庫表"
            ' Each key from F5 to F8 shares its colour pair with the matching second-row key (17
            ' to 20), even where the captions differ, such as 在庫表 and 表示.
            .mcntFPcolBColor(5) = gcolB表示
            .mcntFPcolFColor(5) = gcolF表示

            .mcntFPintF_FUNC(6) = False
            .mcntFPstrL_NAME(6) = "F6"
            .mcntFPstrB_NAME(6) = "移動変更"
            .mcntFPcolBColor(6) = gcolB即印字
            .mcntFPcolFColor(6) = gcolF即印字

            .mcntFPintF_FUNC(7) = False
            .mcntFPstrL_NAME(7) = "F7"
            .mcntFPstrB_NAME(7) = "全選択"
            .mcntFPcolBColor(7) = gcolBＰＤＦ
            .mcntFPcolFColor(7) = gcolFＰＤＦ

            .mcntFPintF_FUNC(8) = False
            .mcntFPstrL_NAME(8) = "F8"
            .mcntFPstrB_NAME(8) = "全解除"
            .mcntFPcolBColor(8) = gcolBＣＳＶ
            .mcntFPcolFColor(8) = gcolFＣＳＶ

            .mcntFPintF_FUNC(12) = False
            .mcntFPstrL_NAME(12) = "F12"
            .mcntFPstrB_NAME(12) = "実行"
            .mcntFPcolBColor(12) = System.Drawing.Color.White
            .mcntFPcolFColor(12) = System.Drawing.Color.Black

            '２行目
            .mcntFPintF_FUNC(13) = True
            .mcntFPstrL_NAME(13) = "F1 "
            .mcntFPstrB_NAME(13) = "担当者"
            .mcntFPcolBColor(13) = System.Drawing.Color.LightGray
            .mcntFPcolFColor(13) = System.Drawing.Color.Black

            .mcntFPintF_FUNC(16) = True
            .mcntFPstrL_NAME(16) = "F4 "
            .mcntFPstrB_NAME(16) = "設定"
            .mcntFPcolBColor(16) = System.Drawing.Color.LightGray
            .mcntFPcolFColor(16) = System.Drawing.Color.Black

            .mcntFPintF_FUNC(17) = False
            .mcntFPstrL_NAME(17) = "F5"
            .mcntFPstrB_NAME(17) = "表示"
            .mcntFPcolBColor(17) = gcolB表示
            .mcntFPcolFColor(17) = gcolF表示

            .mcntFPintF_FUNC(18) = False
            .mcntFPstrL_NAME(18) = "F6"
            .mcntFPstrB_NAME(18) = "即印字"
            .mcntFPcolBColor(18) = gcolB即印字
            .mcntFPcolFColor(18) = gcolF即印字

            .mcntFPintF_FUNC(19) = False
            .mcntFPstrL_NAME(19) = "F7"
            .mcntFPstrB_NAME(19) = "ＰＤＦ"
            .mcntFPcolBColor(19) = gcolBＰＤＦ
            .mcntFPcolFColor(19) = gcolFＰＤＦ

            .mcntFPintF_FUNC(20) = False
            .mcntFPstrL_NAME(20) = "F8"
            .mcntFPstrB_NAME(20) = "ＣＳＶ"
            .mcntFPcolBColor(20) = gcolBＣＳＶ
            .mcntFPcolFColor(20) = gcolFＣＳＶ

        End With

        ' Copies the enable flags for 1 to 24 into the caller's array, so blnFkeyUse needs an
        ' upper bound of at least 24.
        For i = 1 To 24
            blnFkeyUse(i) = CntFP.mcntFPintF_FUNC(i)
        Next

    End Sub


    Private Sub subInit_Form()
        '------------------------------------------------------------------------------------------------------------------------
        '　機能：フォーム項目の初期化
        '　備考：コンストラクタから呼ばれる内部処理
        '------------------------------------------------------------------------------------------------------------------------
        With Me

            ' Fixes the window with no maximise, minimise or control box and a hidden size grip.
            ' KeyPreview lets the form's key handlers see keys before the focused control does.
            .MaximizeBox = False
            .MinimizeBox = False
            .ControlBox = False
            .StartPosition = FormStartPosition.CenterScreen
            .KeyPreview = True

            .Text = " "
            Me.lblPrnTitle.BorderStyle = BorderStyle.None
            Me.lblPrinter.BorderStyle = BorderStyle.None
            Me.SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D

        End With

        With Me
            '　項目ラベルセット
            .lbl出力基準.Text = gudtラジオボックス項目Data(1).mstrGbxNm.Trim
            .rbn_指定日.Text = gudtラジオボックス項目Data(1).mstrchkNm1.Trim
            .rbn_投入日.Text = gudtラジオボックス項目Data(1).mstrchkNm2.Trim

            .rbn_指定日.Checked = gudtラジオボックス項目Data(1).mblnchkNm1_Chk
            .rbn_投入日.Checked = gudtラジオボックス項目Data(1).mblnchkNm2_Chk

            ' These gudt項目Data indices are reused as text-box Tags below (3, 15, 20, 11), which
            ' ties each input to its item entry.
            .lbl指定日.Text = gudt項目Data(3).mstrName.Trim
            .lbl開始週.Text = gudt項目Data(15).mstrName.Trim
            .lbl出力単位.Text = gudtラジオボックス項目Data(2).mstrGbxNm.Trim
            .rbn_品番.Text = gudtラジオボックス項目Data(2).mstrchkNm1.Trim
            .rbn_SKU.Text = gudtラジオボックス項目Data(2).mstrchkNm2.Trim

            .rbn_品番.Checked = gudtラジオボックス項目Data(2).mblnchkNm1_Chk
            .rbn_SKU.Checked = gudtラジオボックス項目Data(2).mblnchkNm2_Chk

            .lbl投入期間.Text = gudt項目Data(20).mstrName.Trim
            .lbl店舗.Text = gudt項目Data(1).mstrName.Trim
            .lblTantoCD.Text = gudt項目Data(11).mstrName.Trim

            .lblメーカー.Text = gudt項目Data(8).mstrName.Trim
            .lbl仕入先.Text = gudt項目Data(7).mstrName.Trim
            .lblクラス.Text = gudt項目Data(12).mstrName.Trim
            .lblレポート.Text = gudt項目Data(14).mstrName.Trim
            .lblシーズン.Text = gudt項目Data(19).mstrName.Trim

            .lbl部門.Text = gudt項目Data(6).mstrName.Trim
            .lbl品番.Text = gudt項目Data(16).mstrName.Trim
            .lbl売上数.Text = gudt項目Data(enumIndex.int売上数).mstrName.Trim


            '　Tag設定(コード場所==KeyDownの10キー対応)
            .txt指定日.Tag = 3
            .txt開始週.Tag = 15
            ' Both ends of the period share Tag 20, matching the single period label.
            .txt投入期間_F.Tag = 20
            .txt投入期間_T.Tag = 20
            .txtTanto.Tag = 11
            .btn選択_店舗.Tag = enumBtnIndex.btnC_店舗
            .btn選択_メーカー.Tag = enumBtnIndex.btnC_メーカー
            .btn選択_仕入先.Tag = enumBtnIndex.btnC_仕入先
            .btn選択_クラス.Tag = enumBtnIndex.btnC_クラス
            .btn選択_レポート.Tag = enumBtnIndex.btnCレポート
            .btn選択_シーズン.Tag = enumBtnIndex.btnC_季節
            .btn選択_部門.Tag = enumBtnIndex.btnC_部門
            .btn選択_品番.Tag = enumBtnIndex.btnC_品番
            ' This button is tagged with enumIndex rather than enumBtnIndex, the same value used
            ' for lbl売上数.
            .btn選択_売上数.Tag = enumIndex.int売上数


        End With

        Call subMF_Index_Get_Tanto(Me.cboTanto)


        With Me.mrsMEISAI

            ' Both gradient stops are the same colour, so alternating rows get a uniform fill
            ' whatever direction and style are set.
            .AlternatingRowsDefaultCellStyle.GradientColors =
            New Color() {Color.FromArgb(192, 255, 255), Color.FromArgb(192, 255, 255)}
            .AlternatingRowsDefaultCellStyle.GradientDirection = GradientDirection.Center
            .AlternatingRowsDefaultCellStyle.GradientStyle = GradientStyle.Vertical

            .AllowUserToAddRows = False
            .ReadOnly = False
            .FreezeLeftCellIndex = 0
            .ViewMode = ViewMode.ListBox
            .MultiSelect = False

            ' Takes the first header cell's back colour as the baseline and applies it to every
            ' header cell. fncデータ検索 restores sortable headers to this colour before each rebind.
            mcolHeaderBackColor = .ColumnHeaders(0).Cells(0).Style.BackColor

            For Each c As Cell In Me.mrsMEISAI.ColumnHeaders(0).Cells
                c.Style.BackColor = mcolHeaderBackColor
            Next


        End With


    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：入力項目Ｃｈｅｃｋ
    '------------------------------------------------------------------------------------------------------------------------
    Private Function fnc検索条件チェック() As Boolean
        ' The result stays False until the end. Every rejection shows a message, focuses the
        ' offending box and exits, which can leave gudt検索条件 partly updated, for example the basis
        ' and period already written.
        fnc検索条件チェック = False

        Dim strErrMsg As String = ""
        Dim i_IrF As Integer = 0
        Dim intSelect_F As Integer = 0
        Dim intSelect_T As Integer = 0
        Dim i_IrF0 As Integer = 0
        Dim i_IrF1 As Integer = 0
        Dim i_IrF2 As Integer = 0
        Dim i_IrF3 As Integer = 0
        Dim i_IrT0 As Integer = 0
        Dim i_IrT1 As Integer = 0
        Dim i_IrT2 As Integer = 0
        Dim i_IrT3 As Integer = 0

        Dim strSyohn As String = ""
        Dim strTanto As String = ""
        Dim strClass As String = ""
        Dim strReport As String = ""
        Dim strMAKER As String = ""
        Dim strTENPO As String = ""
        Dim strBUMON As String = ""
        Dim strHINBAN As String = ""
        Dim strZKUBN As String = ""
        Dim strMAKER2 As String = ""
        Dim strSIIRE2 As String = ""
        Dim strHINBAN2 As String = ""
        Dim strSIIRE As String = ""
        Dim strKISETU As String = ""
        Dim tgt期間日 As Date

        '基準
        If rbn_指定日.Checked = True Then
            gudt検索条件.bln指定日基準 = True
            gudt検索条件.bln投入日基準 = False
        Else
            gudt検索条件.bln指定日基準 = False
            gudt検索条件.bln投入日基準 = True
        End If

        '期間日付チェック
        If fncCheck_CInt(Me.txt投入期間_F.Text) <= fncCheck_CInt(Me.txt投入期間_T.Text) Then
            gudt検索条件.int投入期間_F = fncCheck_CInt(Me.txt投入期間_F.Text)
            gudt検索条件.int投入期間_T = fncCheck_CInt(Me.txt投入期間_T.Text)
        Else
            strErrMsg = "投入期間の範囲指定に誤りがあります。"
            MessageBox.Show(strErrMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txt投入期間_F.Focus()
            Exit Function
        End If

        ' 指定日 may equal the period's end but may not precede it.
        If fncCheck_CInt(Me.txt投入期間_T.Text) <= fncCheck_CInt(Me.txt指定日.Text) Then
            gudt検索条件.int指定日 = fncCheck_CInt(Me.txt指定日.Text)
        Else
            strErrMsg = "指定日は投入期間の終了日以上で指定して下さい。"
            MessageBox.Show(strErrMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txt指定日.Focus()
            Exit Function
        End If

        '出力単位
        If rbn_SKU.Checked = True Then
            gudt検索条件.blnSKU単位 = True
            gudt検索条件.bln品番単位 = False
        Else
            gudt検索条件.blnSKU単位 = False
            gudt検索条件.bln品番単位 = True
        End If

        '開始週
        If gudt検索条件.bln投入日基準 = True Then

            ' The start week is validated only under the 投入日 basis. Under the 指定日 basis, int開始週
            ' keeps whatever value it had before.
            If fncCheck_CInt(Me.txt開始週.Text) >= 1 Then
                gudt検索条件.int開始週 = fncCheck_CInt(Me.txt開始週.Text)
            Else
                strErrMsg = "開始週は１以上で指定して下さい。"
                MessageBox.Show(strErrMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txt開始週.Focus()
                Exit Function
            End If

            If gudt検索条件.int投入期間_F > 0 Then

                ' Turns the yyyyMMdd integer into a Date through the "0000/00/00" mask and adds
                ' (week−1)*7 days. For example, week 3 adds 14 days, and the search is rejected if
                ' that day falls after 指定日. The check is skipped when the period start is 0.
                tgt期間日 = Format(gudt検索条件.int投入期間_F, "0000/00/00")
                i_IrF = Format(tgt期間日.AddDays((gudt検索条件.int開始週 - 1) * 7), "yyyyMMdd")

                If i_IrF > gudt検索条件.int指定日 Then
                    strErrMsg = "開始週は指定日以下で指定して下さい。"
                    MessageBox.Show(strErrMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.txt開始週.Focus()
                    Exit Function
                End If

            End If

            intSelect_F = gudt検索条件.int投入期間_F
            intSelect_T = gudt検索条件.int指定日

            ' Under this basis, the eight values are day offsets, not yyyyMMdd dates. Window k
            ' spans (week−1+k)*7 to that plus 6. For example, week 1 gives 0–6, 7–13, 14–20 and
            ' 21–27, and week 2 shifts each window by 7.
            i_IrF0 = (gudt検索条件.int開始週 - 1 + 0) * 7
            i_IrT0 = (gudt検索条件.int開始週 - 1 + 0) * 7 + 6
            i_IrF1 = (gudt検索条件.int開始週 - 1 + 1) * 7
            i_IrT1 = (gudt検索条件.int開始週 - 1 + 1) * 7 + 6
            i_IrF2 = (gudt検索条件.int開始週 - 1 + 2) * 7
            i_IrT2 = (gudt検索条件.int開始週 - 1 + 2) * 7 + 6
            i_IrF3 = (gudt検索条件.int開始週 - 1 + 3) * 7
            i_IrT3 = (gudt検索条件.int開始週 - 1 + 3) * 7 + 6

        End If

        If gudt検索条件.bln指定日基準 = True Then

            intSelect_F = gudt検索条件.int投入期間_F
            intSelect_T = gudt検索条件.int指定日

            ' Under the 指定日 basis, the latest window ends on 指定日. gobj日付管理 is given the fiscal
            ' start, closing day and week-start weekday with 指定日 as both start and end, and its
            ' mintStart週日付 becomes the latest window's start.
            i_IrT3 = gudt検索条件.int指定日

            With gobj日付管理
                .mint期首 = gint期首
                .mint締日 = gint締日
                .mint週開始 = gintIni週開始曜日
                .mintStartDate = i_IrT3
                .mintEndDate = i_IrT3
                .Fnc日付範囲取得()
                i_IrF3 = .mintStart週日付
            End With

            ' Steps back in whole weeks from the latest window's start D: [D−7, D−1], [D−14, D−8]
            ' and [D−21, D−15]. Only the latest window, [D, 指定日], can be shorter than seven days.
            tgt期間日 = Format(i_IrF3, "0000/00/00")
            i_IrT2 = Format(tgt期間日.AddDays(-1), "yyyyMMdd")

            tgt期間日 = Format(i_IrF3, "0000/00/00")
            i_IrF2 = Format(tgt期間日.AddDays(-7), "yyyyMMdd")

            tgt期間日 = Format(i_IrF2, "0000/00/00")
            i_IrT1 = Format(tgt期間日.AddDays(-1), "yyyyMMdd")

            tgt期間日 = Format(i_IrF2, "0000/00/00")
            i_IrF1 = Format(tgt期間日.AddDays(-7), "yyyyMMdd")

            tgt期間日 = Format(i_IrF1, "0000/00/00")
            i_IrT0 = Format(tgt期間日.AddDays(-1), "yyyyMMdd")

            tgt期間日 = Format(i_IrF1, "0000/00/00")
            i_IrF0 = Format(tgt期間日.AddDays(-7), "yyyyMMdd")

        End If

        'SELECT句　今週と前週の日付
        gudt検索条件.intSelect_F = intSelect_F
        ' The order is reversed on storage: Date0 receives the latest window (index 3) and Date3
        ' the earliest. This holds under both bases.
        gudt検索条件.intSelect_T = intSelect_T
        gudt検索条件.intDate0_F = i_IrF3
        gudt検索条件.intDate0_T = i_IrT3
        gudt検索条件.intDate1_F = i_IrF2
        gudt検索条件.intDate1_T = i_IrT2
        gudt検索条件.intDate2_F = i_IrF1
        gudt検索条件.intDate2_T = i_IrT1
        gudt検索条件.intDate3_F = i_IrF0
        gudt検索条件.intDate3_T = i_IrT0

        'WHERE句
        '店舗
        If gudt検索条件.lstTenpo Is Nothing = False AndAlso gudt検索条件.lstTenpo.Count <> 0 Then
            strTENPO = "  AND  A.TENPO  IN(" & String.Join(",", gudt検索条件.lstTenpo.Select(Function(t) CStr(t.Cd))) & ")" & vbNewLine
        End If

        ' Each IN filter is added only when its selection flag is non-zero. The stored code string
        ' is inserted verbatim, so it must already be a comma-separated SQL list. The second
        ' variants of each filter use the syh alias instead of A.
        If gudt検索条件.intmaker_Sel <> 0 Then
            strMAKER = "  AND  A.MAKER  IN(" & gudt検索条件.strMAKER_CD & ")" & vbNewLine
            strMAKER2 = "  AND  syh.MAKER  IN(" & gudt検索条件.strMAKER_CD & ")" & vbNewLine
        End If

        If gudt検索条件.intSiire_Sel <> 0 Then
            strSIIRE = "  AND  A.SIIRE  IN(" & gudt検索条件.strSIIRE_CD & ")" & vbNewLine
            strSIIRE2 = "  AND  syh.SIIRE  IN(" & gudt検索条件.strSIIRE_CD & ")" & vbNewLine
        End If

        If gudt検索条件.intKisetu_Sel <> 0 Then
            strKISETU = " AND  A.KISETU  IN(" & gudt検索条件.strSEASON_CD & ")" & vbNewLine
        End If

        If gudt検索条件.intBumon_Sel <> 0 Then
            strBUMON = "  AND  A.BUMON  IN(" & gudt検索条件.strBUMON_CD & ")" & vbNewLine
        End If

        If gudt検索条件.lstSiireHinban Is Nothing = False AndAlso gudt検索条件.lstSiireHinban.Count <> 0 Then

            ' This filters on (SIIRE,HINBAN) pairs as row values; the two differ only in the alias.
            Dim strPairs As String = String.Join(",", gudt検索条件.lstSiireHinban.Select(Function(x) x.ToSqlValue))
            strHINBAN = " AND (A.SIIRE,A.HINBAN) IN (" & strPairs & ")" & vbNewLine

            strHINBAN2 = " AND (SYH.SIIRE,SYH.HINBAN) IN (" & strPairs & ")" & vbNewLine
        End If

        If gblnBumonZkubnNot2 = True Then
            ' Requires a joined bmn row for the item's department. NVL treats a missing ZKUBN as
            ' 0, so only rows whose value is exactly 2 are excluded.
            strZKUBN = "  AND  bmn.KAISYA = A.KAISYA  AND  bmn.CD = A.BUMON  AND  NVL(bmn.ZKUBN,0) <> 2" & vbNewLine
        End If

        ' The product join is always built. Its store match is either the row's store or store 0,
        ' depending on gintSyohnTenpoLock, and MIN_SSDATE is bounded by the raw period integers.
        strSyohn = "      AND  syh.KAISYA = A.KAISYA  AND  syh.CD = A.JAN" & vbNewLine
        If gintSyohnTenpoLock = 0 Then
            strSyohn = strSyohn & " AND  syh.TENPO  =  A.TENPO    " & vbNewLine
        Else
            strSyohn = strSyohn & " AND  syh.TENPO  =  0          " & vbNewLine
        End If
        strSyohn = strSyohn & "     AND  syh.MIN_SSDATE BETWEEN " & gudt検索条件.int投入期間_F & " AND " & gudt検索条件.int投入期間_T & vbNewLine

        '担当者
        If txtTanto.Text = "" Or txtTanto.Text = "0" Then
            gudt検索条件.lngTANTO = 0
            gudt検索条件.strTANTO_NM = ""
        Else
            gudt検索条件.lngTANTO = CLng(txtTanto.Text)
            gudt検索条件.strTANTO_NM = lblTantoNM.Text
        End If

        If gudt検索条件.lngTANTO <> 0 Then
            strTanto = "  AND  syh.TANTO =  " & gudt検索条件.lngTANTO & vbNewLine
        End If

        'クラス
        If gudt検索条件.intClass_Sel <> 0 Then
            strClass = "  AND  syh.CLASS  IN(" & gudt検索条件.strCLASS_CD & ")" & vbNewLine
        End If

        'レポート
        If gudt検索条件.intReport_Sel <> 0 Then
            ' The report fragment comes from fncWhereReport only when a report selection exists;
            ' otherwise it stays empty.
            strReport = Me.fncWhereReport
        End If

        ' Every fragment is stored even when empty, so filters from a previous search are
        ' overwritten rather than carried over.
        gudt検索条件.strTENPO = strTENPO      '店舗
        gudt検索条件.strMAKER = strMAKER      'メーカー
        gudt検索条件.strSIIRE = strSIIRE      '仕入先
        gudt検索条件.strKISETU = strKISETU    '季節
        gudt検索条件.strBUMON = strBUMON      '部門
        gudt検索条件.strHINBAN = strHINBAN    '仕入先品番
        gudt検索条件.strZKUBN = strZKUBN      '部門
        gudt検索条件.strSYOHN = strSyohn      '商品マスター
        gudt検索条件.strTANTO = strTanto      '担当者
        gudt検索条件.strCLASS = strClass      'クラス
        gudt検索条件.strREPORT = strReport    'レポート
        gudt検索条件.strMAKER2 = strMAKER2    'メーカー
        gudt検索条件.strSIIRE2 = strSIIRE2    '仕入先
        gudt検索条件.strHINBAN2 = strHINBAN2  '仕入先品番

        ' Reached only after every check has passed and all conditions are stored.
        fnc検索条件チェック = True

    End Function

    Private Function fncデータ検索() As Boolean
        fncデータ検索 = False

        'データセットのクリア
        gdtbMain.Clear()

        If fnc対象データ取得() = False Then Exit Function

        ' With no rows, the user is told and the grid is not rebound.
        If gdtbMain.Rows.Count = 0 Then
            MessageBox.Show("対象データが存在しません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End If

        ' Resets the sort state for the new data. Each header with a SortCellName returns to the
        ' baseline colour and its order entry becomes "ASC"; other header cells are left as they
        ' are.
        For Each c As ColumnHeaderCell In Me.mrsMEISAI.ColumnHeaders(0).Cells
            If c IsNot Nothing AndAlso Not String.IsNullOrEmpty(c.SortCellName) Then
                c.Style.BackColor = mcolHeaderBackColor
                mMEISAI_Order(c.SortCellName) = "ASC"
            End If
        Next


        ' The grid is switched to an auto-size mode only while the data is bound, then set back to
        ' None, so columns size once to the new rows and stay fixed afterwards.
        Me.mrsMEISAI.HorizontalAutoSizeMode = CType(15, HorizontalAutoSizeMode)
        Me.mrsMEISAI.DataSource = gdtbMain     'データセット内容をセット(0件の時クリアされる)
        Me.mrsMEISAI.HorizontalAutoSizeMode = HorizontalAutoSizeMode.None

        fncデータ検索 = True

    End Function

    ''' <summary>
    ''' Returns the view name padded with spaces so callers can splice it into SQL text without
    ''' adding separators.
    ''' </summary>
    Private Function v_syohn() As String
        Return " V_SYOHN "
    End Function


End Class
