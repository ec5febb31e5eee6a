' Opens the selection dialogs for the report's search conditions and copies what the user picks
' into form fields and into the shared gudt検索条件 structure. Each picker is set up from entries of
' gudt項目Data before ShowDialog, and results are read back only when the picker reports OK through
' mblnOutFlag or DialogResult. Class and department picks are joined into comma-separated code and
' name strings, along with a count of selected items. The PDF export sets file parameters on
' gobjCommDB, runs its writer, then shows a message on CntFP that depends on the returned status.
Option Explicit On

Partial Public Class frmH2540HR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' intTag indexes gudt項目Data, and that entry's mintHome chooses which master the picker
    ''' searches. The results come back through the form fields mstrCd, mstrNm and mintHomeFlag
    ''' rather than through a return value.
    ''' </summary>
    Private Sub subHome_Key_Down(ByVal intTag As Integer)
        Dim intMasterNo As Integer ' // マスターファイル№

        Dim intMode As Integer

        intMasterNo = gudt項目Data(intTag).mintHome ' // マスターファイル№

        ' These are cleared before anything else so that a cancelled or skipped selection leaves
        ' empty strings and flag 0 for the caller.
        mstrCd = "" ' // ビュー選択画面値 CD
        mstrNm = "" ' // ビュー選択画面値 NM
        mintHomeFlag = 0 ' // ビュー選択画面値変更フラグ

        ' intMode 0 means the picker is not shown at all. Only the Case Else branch below sets it
        ' to 1.
        intMode = 0

        With gFrmMs_Get ' // マスター選択画面

            Select Case intMasterNo ' // マスターファイル№

                ' For these master numbers intMode stays 0, so apart from the resets above the
                ' method has no effect.
                Case 4, 10, 18, 20, 28 ' // 発注№,委託№,発注№,発注№,発注№

                    If gudt項目Data(1).mintFlag = 1 Then ' // 開始・終了 Flg

                    End If

                ' Every other master clears selection condition 1 and switches to single-selection
                ' mode, which opens the picker.
                Case Else

                    .mblnInCond1_Flag = False ' // 選択画面条件使用フラグ 1:有り
                    .mstrInCond1_Name = "" ' // 選択画面条件項目名
                    .mlngInCond1_From = 0 ' // 選択画面条件FROM
                    .mlngInCond1_To = 0 ' // 選択画面条件TO
                    intMode = 1
            End Select

            If intMode = 1 Then ' // 単一選択モードの場合

                ' Condition 2 is cleared as well, so a value left on the shared gFrmMs_Get
                ' instance by an earlier call cannot filter this search.
                .mblnInCond2_Flag = False ' // 選択画面条件使用フラグ 1:有り
                .mstrInCond2_Name = "" ' // 選択画面条件項目名
                .mlngInCond2_From = 0 ' // 選択画面条件FROM
                .mlngInCond2_To = 0 ' // 選択画面条件TO

                .mintInMaster = intMasterNo ' // 検索するマスター№

                .mintInKaisya = gintIni会社 ' // カレント会社№

                mblnChk_Cancel = True

                ' //条件がある時のフォームの大きさ
                If .mblnInCond1_Flag = True Then

                    ' The form height grows to 500 when condition 1 is in use and to 525 when
                    ' conditions 1 and 2 are both in use.
                    .Height = 500

                    If .mblnInCond2_Flag = True Then

                        .Height = 525
                    End If
                End If

                ' ShowDialog blocks until the picker closes. Its choice is then read from the
                ' picker's mblnOutFlag, mlngOutCD and mstrOutNM fields.
                .ShowDialog()

                If .mblnOutFlag = True Then ' // 選択されて戻ったか？  True:選択された False:キャンセル

                    ' The flag is set as soon as the user confirms a choice, including for the
                    ' master numbers below that copy no code or name.
                    mintHomeFlag = 1 ' // ビュー選択画面値変更フラグ

                    ' Each recognised master formats the code with no padding, then moves focus
                    ' forward to the next tab stop, wrapping around if needed. For example, a code
                    ' of 7 becomes "7" under every pattern here, and 0 becomes "0" because each
                    ' pattern ends in a 0 placeholder.
                    Select Case .mintInMaster ' // 検索するマスター№

                        Case 3 ' // ３−仕入先No,

                            mstrCd = Format(.mlngOutCD, "####0")
                            mstrNm = gFrmMs_Get.mstrOutNM

                            Call Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                        Case 4 ' // ４−発注No,

                            mstrCd = Format(.mlngOutCD, "###0")
                            mstrNm = gFrmMs_Get.mstrOutNM

                            Call Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                        Case 5 ' // ５−得意先No,

                            mstrCd = Format(.mlngOutCD, "###0")
                            mstrNm = gFrmMs_Get.mstrOutNM

                            Call Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                        Case 6 ' // ６−委託No,

                            mstrCd = Format(.mlngOutCD, "###0")
                            mstrNm = gFrmMs_Get.mstrOutNM

                            Call Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                        Case 7

                            mstrCd = Format(.mlngOutCD, "###0")
                            mstrNm = gFrmMs_Get.mstrOutNM

                            Call Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                        Case 8 ' // ８−メーカーNo,

                            mstrCd = Format(.mlngOutCD, "#####0")
                            mstrNm = gFrmMs_Get.mstrOutNM

                            Call Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                        Case 9 ' // ９−品番No,

                            mstrCd = Format(.mlngOutCD, "########0")
                            mstrNm = gFrmMs_Get.mstrOutNM

                            Call Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                        Case 10 ' // １０−個店発注No,

                            mstrCd = Format(.mlngOutCD, "############0")
                            mstrNm = gFrmMs_Get.mstrOutNM

                            Call Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                        Case 14 ' // １４−商品No,

                            mstrCd = Format(.mlngOutCD, "####0")
                            mstrNm = gFrmMs_Get.mstrOutNM

                            Call Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                        Case 23 ' // ２３−ギフト実績No,

                            mstrCd = Format(.mlngOutCD, "###0")
                            mstrNm = gFrmMs_Get.mstrOutNM

                            Call Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                        ' These master numbers, and any others not listed, keep mstrCd and mstrNm
                        ' empty and leave the focus where it is, while mintHomeFlag is still 1.
                        Case 11, 12, 13, 15, 16, 17, 18, 19, 20, 21, 22

                        Case Else ' // その他

                    End Select

                Else
                    '84.店舗選択開いて、電源ボタンと[F12]キーどちらでも動作をする
                    If intTag = 0 Then

                        ' This runs only after a cancelled picker, and only when the call came for
                        ' item 0.
                        Call subFkey_Function()
                    End If
                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' Works only when item 12's flag is 10 or 11. The picker is titled with the item name after
    ''' every "*" and ":" is removed, and it starts from the saved class list and the item's initial
    ''' range.
    ''' </summary>
    Public Sub Subクラス自由選択()

        Dim i As Integer
        Dim strCd As String
        Dim strNm As String

        ' // フレックス選択でない時は本プロシージャは実行できない
        If (gudt項目Data(12).mintFlag = 10 Or gudt項目Data(12).mintFlag = 11) Then

            ' // クラス選択
            With New mFrmクラス選択
                ' // マスタータイトル設定
                .mstr名称 = Replace(Replace(gudt項目Data(12).mstrName, "*", ""), ":", "")

                .mintClass_Max = gudt検索条件.intClass_Max
                .mudtClass_SET = gudt検索条件.udtClass_SET

                ' // 初期条件１
                .mintClass_S = gudt項目Data(12).mlngInitFrom

                ' // 初期条件２
                .mintClass_E = gudt項目Data(12).mlngInitTo

                .ShowDialog()

                ' // マスター戻り？ Ok:TRUE Cancel:FALSE

                If .mblnOutFlag = True Then

                    ' // クラスNo取得
                    strCd = ""
                    strNm = ""
                    ' The count is rebuilt from scratch on each OK, so it always matches the
                    ' entries joined below.
                    gudt検索条件.intClass_Sel = 0

                    ' When mintClass_Max is 0 the loop does not run, which leaves both strings
                    ' empty and the count at 0.
                    For i = 0 To .mintClass_Max - 1
                        ' // 選択されていれば、文字連結
                        If .mudtClass_SET(i).blnSEL = True Then
                            ' A comma is added only before the second and later entries. For
                            ' example, selected classes 3 "A" and 15 " B " give "3,15" and "A,B"
                            ' with a count of 2, because names are trimmed.
                            If strCd <> "" Then
                                strCd = strCd & ","
                                strNm = strNm & ","
                            End If
                            strCd = strCd & Format(.mudtClass_SET(i).intCd, "####0")
                            strNm = strNm & .mudtClass_SET(i).strNM.Trim()
                            gudt検索条件.intClass_Sel = gudt検索条件.intClass_Sel + 1
                        End If
                    Next

                    gudt検索条件.strCLASS_CD = strCd
                    gudt検索条件.strCLASS_NM = strNm

                    ' The size and selection array are written back so that the next call opens
                    ' with these selections already marked.
                    gudt検索条件.intClass_Max = .mintClass_Max
                    gudt検索条件.udtClass_SET = .mudtClass_SET

                End If

                ' The picker was created with New and shown modally, and ShowDialog does not
                ' dispose a form when it closes, so it is disposed here.
                .Dispose()
            End With

        End If

    End Sub


    ''' <summary>
    ''' This is gated on item 14's flag being 10 or 11, like the class selection. It passes in the
    ''' current report code and, on OK, stores the chosen code and the picker's item count.
    ''' </summary>
    Public Sub Subレポート自由選択()

        ' // フレックス選択でない時は本プロシージャは実行できない
        If (gudt項目Data(14).mintFlag = 10 Or gudt項目Data(14).mintFlag = 11) Then

            ' // レポート選択
            With New mFrmレポート選択
                ' // マスタータイトル設定
                .mstr名称 = Replace(Replace(gudt項目Data(14).mstrName, "*", ""), ":", "")

                .mstrReportCode = gudt検索条件.strReportCode

                .ShowDialog()

                ' // マスター戻り？ Ok:TRUE Cancel:FALSE

                If .mblnOutFlag = True Then

                    gudt検索条件.strReportCode = .mstrReportCode
                    gudt検索条件.intReport_Sel = .mintItemCount

                End If

                .Dispose()
            End With

        End If

    End Sub


    ''' <summary>
    ''' The list is created if it is missing so the picker never receives Nothing. On OK the list is
    ''' replaced with the picker's SelectedData, and on cancel the existing list is kept.
    ''' </summary>
    Public Sub Sub品番自由選択()

        If gudt検索条件.lstSiireHinban Is Nothing Then
            gudt検索条件.lstSiireHinban = New List(Of SiireHinban)
        End If

        With New mFrm仕入先品番選択(gudt検索条件.lstSiireHinban)

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                gudt検索条件.lstSiireHinban = .SelectedData
            End If

            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Unlike the class, report and department pickers, this one runs without a flag check. Its
    ''' selection mode, title and initial range come from item 1.
    ''' </summary>
    Public Sub Sub店舗自由選択()

        If gudt検索条件.lstTenpo Is Nothing Then
            gudt検索条件.lstTenpo = New List(Of Tenpo)
        End If
        If gudt検索条件.lstZaikoTenpo Is Nothing Then
            gudt検索条件.lstZaikoTenpo = New List(Of Tenpo)
        End If

        ' Both lists are created beforehand, so the constructor always receives non-null lists. On
        ' OK both are replaced together.
        With New mFrm店舗選択(gudt検索条件.lstTenpo, gudt検索条件.lstZaikoTenpo)

            .mint店舗選択 = gudt項目Data(1).mintFlag
            .mstr名称 = Replace(Replace(gudt項目Data(1).mstrName, "*", ""), ":", "")
            .mintTenpo_S = gudt項目Data(1).mlngInitFrom
            .mintTenpo_E = gudt項目Data(1).mlngInitTo

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                gudt検索条件.lstTenpo = .SelectedData
                gudt検索条件.lstZaikoTenpo = .ZaikoSelectedData
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' This uses the shared gFrm部門選択 instance instead of a new form, so it is not disposed, and
    ''' state such as mudtBUMON_SET stays on that instance between calls.
    ''' </summary>
    Public Sub Sub部門自由選択()

        Dim i As Integer
        Dim strCd As String
        Dim strNm As String

        ' // フレックス選択でない時は本プロシージャは実行できない
        If (gudt項目Data(6).mintFlag = 10 Or gudt項目Data(6).mintFlag = 11) Then

            With gFrm部門選択 ' // 部門選択画面
                .gobjcommDB = gobjCommDB ' // 共通クラス
                .mint部門選択 = gudt項目Data(6).mintFlag ' // 単数選択:1 複数選択:11 複数(TXT):10

                .mstr名称 = Replace(Replace(gudt項目Data(6).mstrName, "*", ""), ":", "") ' // マスタータイトル設定

                ' // 部門Max数
                .mintBumon_Max = gudt検索条件.intBumon_Max

                ' The group range is set only when item 5's start/end flag is 1. With
                ' mintToTxtFlag 0 the end equals the start, so an initial value of 100 gives a
                ' group range of 100 to 100.
                If gudt項目Data(5).mintFlag = 1 Then  ' // 開始・終了 Flg
                    .mintGroup_S = gudt項目Data(6).mlngInitFrom  ' // グループコード初期条件１
                    If (gudt項目Data(5).mintToTxtFlag = 0) Then   '１対１モードのときは終端コードに同値を入れる
                        .mintGroup_E = gudt項目Data(6).mlngInitFrom  ' // グループコード初期条件２
                    Else
                        .mintGroup_E = gudt項目Data(6).mlngInitTo    '１対複数モードのときは終端コードを入れる
                    End If
                End If

                .mintBumon_S = gudt項目Data(6).mlngInitFrom  ' // 部門コード初期条件１
                .mintBumon_E = gudt項目Data(6).mlngInitTo    ' // 部門コード初期条件２

                ' The log flag on the shared gobjCommDB object is turned on just before the picker
                ' opens.
                .gobjcommDB.mbln起動終了No_Log = True
                .ShowDialog() ' // 部門選択

                ' // 部門戻り？ Ok:TRUE Cancel:FALSE
                If .mblnOutFlag = True Then
                    ' // 部門№取得
                    strCd = ""
                    strNm = ""
                    gudt検索条件.intBumon_Sel = 0

                    ' The join works the same way as the class join. Here the selection flag is
                    ' blnBSEL, names come from strBNM, and the count goes into intBumon_Sel.
                    For i = 0 To .mintBumon_Max - 1
                        ' // 選択されていれば、文字連結
                        If .mudtBUMON_SET(i).blnBSEL = True Then
                            If strCd <> "" Then
                                strCd = strCd & ","
                                strNm = strNm & ","
                            End If
                            strCd = strCd & Format(.mudtBUMON_SET(i).intCd, "####0")
                            strNm = strNm & .mudtBUMON_SET(i).strBNM.Trim()
                            gudt検索条件.intBumon_Sel = gudt検索条件.intBumon_Sel + 1
                        End If
                    Next

                    gudt検索条件.strBUMON_CD = strCd
                    gudt検索条件.strBUMON_NM = strNm

                    ' Only the maximum is copied back. The per-item selection flags stay in the
                    ' shared picker's mudtBUMON_SET.
                    gudt検索条件.intBumon_Max = .mintBumon_Max
                End If

            End With

        End If

    End Sub


    ''' <summary>
    ''' The title and file name are built from gHeaderTitle with full-width and half-width spaces
    ''' removed. For example, a header of "売上 一覧" with program ID ABC gives a file named
    ''' "売上一覧_ABC.PDF". The general write routine is then run with a PDF filter.
    ''' </summary>
    Private Function fncPDFFile_Out() As Integer

        '-- デフォルトファイル名
        gobjCommDB.mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "ＰＤＦ書出し"
        gobjCommDB.mstrCSV_Write_Path = gstrIniPDF_PATH
        gobjCommDB.mstrCSV_Write_Name = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "_" & gstrPGMID & ".PDF"
        gobjCommDB.mstrCSV_Write_Filter = "PDFファイル(*.pdf)|*.PDF"
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".PDF"

        '-- ファイル書出処理
        gobjCommDB.pfcCSV_Write_Main()

        ' Each status selects a different message from FncGET_MSG: 29 for done, 21 for a file that
        ' is already open, 23 for cancelled, and 20 for anything else. The message text is set
        ' only when the lookup returns True, and every branch then redraws the function-key panel
        ' in mode 5.
        Select Case gobjCommDB.mintCSV_Write_Status  ' // 正常？(0=正常、1=ファイルが開かれて書込みが出来ない、2=キャンセル、9=ファイルの書込み異常)
            Case 0 ' // 書込み完了した？

                With gobjCommDB
                    If (.FncGET_MSG(29, 29)) = True Then

                        CntFP.mcntFPstrMsg = .mstrMsg_1

                    End If
                End With

                CntFP.cntsubFP_Disp(5) ' // FKEY設定

            Case 1 ' // ファイルが開かれている

                With gobjCommDB
                    If (.FncGET_MSG(21, 21)) = True Then

                        CntFP.mcntFPstrMsg = .mstrMsg_1

                    End If
                End With

                CntFP.cntsubFP_Disp(5) ' // FKEY設定

            Case 2 ' // キャンセル

                With gobjCommDB
                    If (.FncGET_MSG(23, 23)) = True Then

                        CntFP.mcntFPstrMsg = .mstrMsg_1

                    End If
                End With

                CntFP.cntsubFP_Disp(5) ' // FKEY設定

            Case Else ' // エラー

                With gobjCommDB
                    If (.FncGET_MSG(20, 20)) = True Then

                        CntFP.mcntFPstrMsg = .mstrMsg_1

                    End If
                End With

                CntFP.cntsubFP_Disp(5) ' // FKEY設定

        End Select

        ' The raw status is returned so the caller can tell a completed write (0) apart from a
        ' file that is open, a cancel, or a write error.
        fncPDFFile_Out = gobjCommDB.mintCSV_Write_Status ' // 正常？(0=正常、1=ファイルが開かれて書込みが出来ない、2=キャンセル、9=ファイルの書込み異常)

    End Function

    ''' <summary>
    ''' Holds the exchanged values as plain strings, one per search item, date variant, store,
    ''' tender and sales quantity field, check box, radio button, report header line and printer.
    ''' </summary>
    Structure XmlData ' //交換データ
        Public Xml名称 As String
        Public Xmlタイトル As String
        Public Xml店舗 As String
        Public Xml年月 As String
        Public Xml日付 As String
        Public Xml大分類 As String
        Public Xml分類 As String
        Public Xml部門 As String
        Public Xml仕入先 As String
        Public Xmlメーカー As String
        Public Xml商品 As String
        Public Xml得意先 As String
        Public Xml担当者 As String
        Public Xmlクラス As String
        Public Xml委託 As String
        Public Xmlレポート As String
        Public Xmlレジ As String
        Public Xml品番 As String
        Public Xmlカラー As String
        Public Xmlサイズ As String
        Public Xml季節 As String
        ' // Add Start (試験修正）
        Public Xml年月日 As String
        Public Xml年月日２ As String
        Public Xml年月日３ As String
        Public Xml年月日４ As String
        Public Xml年月日５ As String
        ' // Add End 2014/07/31
        Public Xml店舗１ As String ' // 2014/11/03 Add 試験実施項番192-1
        Public Xmlテンダー As String
        Public Xml売上数 As String
        Public Xmlチェック1 As String
        Public Xmlチェック2 As String
        Public Xmlラジオ1 As String
        Public Xmlラジオ2 As String
        Public Xmlラジオ3 As String
        Public Xml帳票ヘッダーA As String
        Public Xml帳票ヘッダーB As String
        Public Xml帳票ヘッダーC As String
        Public Xml帳票ヘッダーD As String
        Public Xmlプリンター As String
    End Structure
End Class
