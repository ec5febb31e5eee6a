Option Explicit On

Imports Oracle.DataAccess.Client

'**********************************************************************************
'*  ファーストセラー　共通変数・開始処理
'**********************************************************************************
Public Module ModH2540HR_Main

    '-------------------------------------------------------------------------------
    '   プログラム情報
    '-------------------------------------------------------------------------------
    Public Const gstrPGMID As String = "H2540HR"
    ''' <summary>
    ''' Apart from the constant program ID, these program values are not set in fncStartMain; they
    ''' stay Nothing or 0 until other code assigns them.
    ''' </summary>
    Public gstrVER As String
    Public gstrAPL_PATH As String
    Public gHeaderTitle As String
    Public gstrPrinterNm As String
    Public gintPrintType As Integer                 '1:レイアウト一覧表 2:印刷 3:PDF

    '-------------------------------------------------------------------------------
    '   初期設定（端末）
    '-------------------------------------------------------------------------------
    Public gintIni会社 As Integer
    ''' <summary>
    ''' This block is filled by fncStartMain from gobjCommDB.Xml初期設定 and keeps its default values
    ''' until then.
    ''' </summary>
    Public gintIni店舗 As Integer
    Public gintIni端末 As Integer
    Public glngIni担当者 As Long
    Public gintIni担当Level As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gintIniCSV_WRITE_Last As Integer         '1:前回のフォルダ
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gstrIniPDF_PATH As String
    Public gstrIniプリンター As String
    Public gintIni週開始曜日 As Integer               '1:日曜 ～ 7:土曜
    Public gstrImageUrl As String

    '-------------------------------------------------------------------------------
    '   システム設定
    '-------------------------------------------------------------------------------
    Public gint期首 As Integer
    Public gint締日 As Integer
    Public gint端数処理 As Integer
    ''' <summary>
    ''' gintSTART_Date is the one system setting fncStartMain fills, from the database system date;
    ''' the others here are not set in fncStartMain.
    ''' </summary>
    Public gintSTART_Date As Integer                '開始日 yyyyMMdd
    Public gintSwitchMakerSiire As Integer          '0:メーカー 1:仕入先
    Public gintSyohnTenpoLock As Integer            '0:店舗別商品マスタ
    Public gblnBumonZkubnNot2 As Boolean            'v6.0 部門残区分対応
    Public gblnColorNameType As Boolean             'True:SYOHN.COLOR False:名称マスタ
    Public gblnSizeNameType As Boolean              'True:SYOHN.SSIZE False:名称マスタ
    Public gblnFlgGuidMsg残す As Boolean

    '-------------------------------------------------------------------------------
    '   ファンクションキー色
    '-------------------------------------------------------------------------------
    Public gcolB表示 As Color = Color.PaleGreen
    ''' <summary>
    ''' Function-key colors come in pairs per key type, one B and one F field each, with initial
    ''' values set here rather than in fncStartMain.
    ''' </summary>
    Public gcolF表示 As Color = Color.Black
    Public gcolB即印字 As Color = Color.LightPink
    Public gcolF即印字 As Color = Color.Black
    Public gcolBＰＤＦ As Color = Color.LightSalmon
    Public gcolFＰＤＦ As Color = Color.Black
    Public gcolBＣＳＶ As Color = Color.LightSkyBlue
    Public gcolFＣＳＶ As Color = Color.Black

    '-------------------------------------------------------------------------------
    '   共通オブジェクト
    '-------------------------------------------------------------------------------
    Public gobjCommDB As New clsCommDB.mclsCommDB
    ''' <summary>
    ''' Created without a connection string; the four master classes built in fncStartMain all
    ''' receive this one object, so they share one connection.
    ''' </summary>
    Public mcnnMate As New OracleConnection

    ''' <summary>
    ''' These stay Nothing until fncStartMain assigns them, so code that uses them must run after it
    ''' returns True.
    ''' </summary>
    Public gobjTanto As clsTANTO.mclsTANTO
    Public gobjSNAME As clsSNAME.mclsSNAME
    Public gobjBumon As clsBUMON.mclsBUMON
    Public gobjTaxmf As clsTAXMF.mclsTAXMF
    Public gobj日付管理 As cls日付管理.mcls日付管理
    Public gobj共通TAX As cls共通TAX.mcls共通TAX
    Public gobj共通JAN As cls共通JAN.mcls共通JAN
    Public gobj共通4Out5in As cls共通4Out5in.mcls共通4Out5in
    Public gFrmMs_Get As frmMASTER_GET.mfrmMASTER_GET
    Public gFrmメーカー選択 As frmメーカー選択.mfrmメーカー選択
    Public gFrm仕入選択 As frm仕入選択.mfrm仕入選択
    Public gFrm季節選択 As frm季節選択.mfrm季節選択
    Public gFrm部門選択 As frm部門選択.mfrm部門選択

    ''' <summary>
    ''' Typed As Object and not assigned in fncStartMain, so members called on them are resolved
    ''' only at run time and fail there if missing.
    ''' </summary>
    Public gobjTenpo As Object
    Public gobjDbnri As Object
    Public gobjBunri As Object
    Public gobjSiire As Object
    Public gobjMaker As Object
    Public gobjHinban As Object
    Public gobjSyohn As Object
    Public gobjSystm As Object
    Public gobjPassWord As Object
    Public gFrmプリント範囲 As Object
    Public gFrmMT2_Syohn_Get As Object

    '-------------------------------------------------------------------------------
    '   画面定義・検索条件
    '-------------------------------------------------------------------------------
    Public Structure udt項目Data
        Public mstrName As String
        Public mintFlag As Integer
        Public mintKey As Integer
        Public mintPosX As Integer
        Public mintPosY As Integer
        Public mintIndex As Integer
        Public mintTabStop As Integer
        Public mintHome As Integer
        Public mintOrder As Integer
        Public mintNoteFlag As Integer
        Public mstrNoteContents As String
        Public mintToTxtFlag As Integer
        Public mstrInitFrom As String
        Public mstrInitTo As String
        Public mlngInitFrom As Long
        Public mlngInitTo As Long
        Public mintNnsMaxByte As Integer
        Public mintCopyFlag As Integer
        Public mstrMemo1 As String
        Public mstrMemo2 As String
    End Structure

    'チェックボックス・ラジオボックス共通
    Public Structure udtBox項目Data
        Public mintFlag As Integer
        Public mstrGbxNm As String
        Public mintLocationX As Integer
        Public mintLocationY As Integer
        Public mintSizeWidth As Integer
        Public mintSizeHeight As Integer
        Public mblnchkNm1Flag, mblnchkNm2Flag, mblnchkNm3Flag, mblnchkNm4Flag As Boolean
        Public mblnchkNm5Flag, mblnchkNm6Flag, mblnchkNm7Flag, mblnchkNm8Flag As Boolean
        Public mintchkNm1_X, mintchkNm2_X, mintchkNm3_X, mintchkNm4_X As Integer
        Public mintchkNm5_X, mintchkNm6_X, mintchkNm7_X, mintchkNm8_X As Integer
        Public mintchkNm1_Y, mintchkNm2_Y, mintchkNm3_Y, mintchkNm4_Y As Integer
        Public mintchkNm5_Y, mintchkNm6_Y, mintchkNm7_Y, mintchkNm8_Y As Integer
        Public mstrchkNm1, mstrchkNm2, mstrchkNm3, mstrchkNm4 As String
        Public mstrchkNm5, mstrchkNm6, mstrchkNm7, mstrchkNm8 As String
        Public mblnchkNm1_Chk, mblnchkNm2_Chk, mblnchkNm3_Chk, mblnchkNm4_Chk As Boolean
        Public mblnchkNm5_Chk, mblnchkNm6_Chk, mblnchkNm7_Chk, mblnchkNm8_Chk As Boolean
    End Structure

    ''' <summary>
    ''' Thirty header-name slots per entry; gudt帳票ヘッダー項目Data(4) holds five entries.
    ''' </summary>
    Public Structure udt帳票ヘッダー項目Data
        Public mstrHeaderNm1, mstrHeaderNm2, mstrHeaderNm3, mstrHeaderNm4, mstrHeaderNm5 As String
        Public mstrHeaderNm6, mstrHeaderNm7, mstrHeaderNm8, mstrHeaderNm9, mstrHeaderNm10 As String
        Public mstrHeaderNm11, mstrHeaderNm12, mstrHeaderNm13, mstrHeaderNm14, mstrHeaderNm15 As String
        Public mstrHeaderNm16, mstrHeaderNm17, mstrHeaderNm18, mstrHeaderNm19, mstrHeaderNm20 As String
        Public mstrHeaderNm21, mstrHeaderNm22, mstrHeaderNm23, mstrHeaderNm24, mstrHeaderNm25 As String
        Public mstrHeaderNm26, mstrHeaderNm27, mstrHeaderNm28, mstrHeaderNm29, mstrHeaderNm30 As String
    End Structure

    Public Structure udtCommandData
        Public mstrCommand As String
    End Structure

    'クラス選択
    Public Structure udtClass_SETData
        Public blnSEL As Boolean
        Public intCd As Integer
        Public strNM As String
    End Structure

    ''' <summary>
    ''' A single instance, gudt検索条件, carries every search setting to the SQL builders. In the 投入日基準
    ''' query, intSelect_F and intSelect_T bound S_DATE as YYYYMMDD numbers, and intDate1_T to
    ''' intDate3_T are day counts added to each product's first delivery date.
    ''' </summary>
    Public Structure gudt検索条件Def
        Public bln指定日基準 As Boolean
        Public bln投入日基準 As Boolean
        Public blnSKU単位 As Boolean
        Public bln品番単位 As Boolean
        Public int投入期間_F As Integer
        Public int投入期間_T As Integer
        Public int指定日 As Integer
        Public int開始週 As Integer
        Public intSelect_F As Integer
        Public intSelect_T As Integer
        Public intDate0_F, intDate0_T, intDate1_F, intDate1_T As Integer
        Public intDate2_F, intDate2_T, intDate3_F, intDate3_T As Integer
        Public lngTANTO As Long
        Public strTANTO_NM As String
        Public lngUriKosu_F As Long
        Public lngUriKosu_T As Long
        Public intUriKosu_Sel As Integer
        Public intmaker_Max, intmaker_Sel As Integer
        Public strMAKER_CD, strMAKER_NM As String
        Public intSiire_Max, intSiire_Sel As Integer
        Public strSIIRE_CD, strSIIRE_NM As String
        Public intKisetu_Max, intKisetu_Sel As Integer
        Public strSEASON_CD, strSEASON_NM As String
        Public intBumon_Max, intBumon_Sel As Integer
        Public strBUMON_CD, strBUMON_NM As String
        Public intClass_Max, intClass_Sel As Integer
        Public strCLASS_CD, strCLASS_NM As String
        ''' <summary>
        ''' Arrays and lists in a structure start as Nothing; fncWhereReport reads
        ''' strReportCode.Length, so that array must be assigned before it runs.
        ''' </summary>
        Public udtClass_SET() As udtClass_SETData
        Public strReportCode() As String
        Public intReport_Sel As Integer
        Public lstTenpo As List(Of Tenpo)
        Public lstZaikoTenpo As List(Of Tenpo)
        Public lstSiireHinban As List(Of SiireHinban)
        'SQL条件
        Public strTENPO, strMAKER, strSIIRE, strKISETU, strBUMON, strHINBAN, strZKUBN As String
        Public strSYOHN, strTANTO, strCLASS, strREPORT As String
        Public strMAKER2, strSIIRE2, strHINBAN2 As String
    End Structure

    ''' <summary>
    ''' VB array bounds are upper indexes, so (99) makes 100 elements, (2) three, (3) four, (4) five
    ''' and (5) six.
    ''' </summary>
    Public gudt項目Data(99) As udt項目Data
    Public gudtチェックボックス項目Data(2) As udtBox項目Data
    Public gudtラジオボックス項目Data(3) As udtBox項目Data
    Public gudt帳票ヘッダー項目Data(4) As udt帳票ヘッダー項目Data
    Public gudtCommandData(5) As udtCommandData
    Public gudt検索条件 As gudt検索条件Def

    ''' <summary>
    ''' Nothing until subMainDataTable_Set runs.
    ''' </summary>
    Public gdtbMain As DataTable

    Public Enum enumBtnIndex
        btnC_店舗 = 1
        btnC_部門 = 6
        btnC_仕入先 = 7
        btnC_メーカー = 8
        btnC_クラス = 12
        btnCレポート = 14
        btnC_品番 = 16
        btnC_季節 = 19
    End Enum

    Public Enum enumIndex
        int売上数 = 29
    End Enum

    '**********************************************************************************
    '*処理概要　開始処理（初期設定の取得、共通オブジェクトの生成）
    '**********************************************************************************
    Public Function fncStartMain() As Boolean
        ' Any exception from reading settings, creating objects or LoadTaxmf lands in the Catch;
        ' fields assigned before the failure keep their new values.
        Try
            With gobjCommDB.Xml初期設定
                ' Val reads the leading number and gives 0 for text with none, so "12abc" becomes
                ' 12 and "" becomes 0; CInt then throws OverflowException for values beyond the
                ' Integer range, which the Catch handles.
                gintIni会社 = CInt(Val(.Xml会社))
                gintIni店舗 = CInt(Val(.Xml店舗))
                gintIni端末 = CInt(Val(.Xml端末))
                glngIni担当者 = CLng(Val(.Xml担当者))
                gintIni担当Level = CInt(Val(.Xml担当Level))
                gstrIniCSV_WRITE_PATH = .XmlCSV_WRITE_PATH
                gintIniCSV_WRITE_Last = CInt(Val(.XmlCSV_WRITE_Last))
                gstrIniCSV_WRITE_PATHLast = .XmlCSV_WRITE_PATHLast
                gstrIniPDF_PATH = .XmlPDF_PATH
                gstrIniプリンター = .Xmlプリンター
                gintIni週開始曜日 = CInt(Val(.Xml週開始曜日))
                gstrImageUrl = .XmlImageUrl
            End With

            ' pfcGetSysdate must run first, since mintSYSDATE is read right after it.
            gobjCommDB.pfcGetSysdate()
            gintSTART_Date = gobjCommDB.mintSYSDATE

            ' Only these four take mcnnMate; the other helpers below are built without arguments.
            gobjTanto = New clsTANTO.mclsTANTO(mcnnMate)
            gobjSNAME = New clsSNAME.mclsSNAME(mcnnMate)
            gobjBumon = New clsBUMON.mclsBUMON(mcnnMate)
            gobjTaxmf = New clsTAXMF.mclsTAXMF(mcnnMate)
            gobj日付管理 = New cls日付管理.mcls日付管理
            gobj共通TAX = New cls共通TAX.mcls共通TAX
            gobj共通JAN = New cls共通JAN.mcls共通JAN
            gobj共通4Out5in = New cls共通4Out5in.mcls共通4Out5in
            ' This one dialog instance is reused by fnc検索ByMasterGet for every master lookup, so
            ' its settings carry from one lookup to the next unless reset.
            gFrmMs_Get = New frmMASTER_GET.mfrmMASTER_GET(gobjCommDB)
            gFrmメーカー選択 = New frmメーカー選択.mfrmメーカー選択
            gFrm仕入選択 = New frm仕入選択.mfrm仕入選択
            gFrm季節選択 = New frm季節選択.mfrm季節選択
            gFrm部門選択 = New frm部門選択.mfrm部門選択

            ' Runs only after every object above exists.
            LoadTaxmf()
        Catch ex As Exception
            ' The error is logged under gstrPGMID before the message box appears.
            gobjCommDB.psbログ出力ERR(gstrPGMID, ex.Message, Nothing)
            MsgBox("プログラム開始できませんでした。強制終了いたします。")
            Return False
        End Try
        ' Reached only when every step in the Try finished.
        Return True
    End Function

    '**********************************************************************************
    '*処理概要　検索結果テーブルの作成
    '**********************************************************************************
    Public Sub subMainDataTable_Set()
        ' Each call replaces gdtbMain with a new empty table, so rows from an earlier search are
        ' dropped along with the old table.
        gdtbMain = New DataTable("MAIN")
        With gdtbMain.Columns
            .Add("SEQ", GetType(Integer))
            ' DefaultValue makes new rows start unselected instead of DBNull.
            .Add("SELECTED", GetType(Boolean)).DefaultValue = False
            .Add("HINBAN", GetType(String))
            .Add("JAN_NM", GetType(String))
            .Add("COLOR", GetType(String))
            .Add("SSIZE", GetType(String))
            For Each strCol As String In {"MAKER", "SIIRE", "BUMON", "KISETU", "TANTO", "CLASS", "REPORT"}
                .Add(strCol, GetType(Integer))
            Next
            For Each strCol As String In {"SIIRE_KOSU", "URIAGE_KOSU", "ZAIKO_KOSU", "SYOKARITU"}
                .Add(strCol, GetType(Decimal))
            Next
            ' Adds five columns per week, so intWeek 2 gives WEEK2, WEEK2_URIAGE, WEEK2_ZAIKO,
            ' WEEK2_ZAIKO_NISSU and WEEK2_SYOKARITU; 20 columns in all.
            For intWeek As Integer = 0 To 3
                .Add("WEEK" & intWeek, GetType(String))
                .Add("WEEK" & intWeek & "_URIAGE", GetType(Decimal))
                .Add("WEEK" & intWeek & "_ZAIKO", GetType(Decimal))
                .Add("WEEK" & intWeek & "_ZAIKO_NISSU", GetType(Decimal))
                .Add("WEEK" & intWeek & "_SYOKARITU", GetType(Decimal))
            Next
            ' TONYUBI and BAIHENBI are Date columns, unlike the YYYYMMDD Integer dates in the
            ' search conditions, so values must be converted before they go in.
            .Add("TONYUBI", GetType(Date))
            .Add("ZAIRYU_NISSU", GetType(Long))
            For Each strCol As String In {"DKIN", "TOSYO_UKIN", "BAIHEN_UKIN"}
                .Add(strCol, GetType(Decimal))
            Next
            .Add("BAIHENBI", GetType(Date))
            .Add("URIAGE_KINGAKU", GetType(Decimal))
            .Add("ARARIEKI", GetType(Decimal))
        End With
    End Sub

    '**********************************************************************************
    '*処理概要　担当者名称の取得
    '**********************************************************************************
    Public Function gFnc担当名称取得(ByVal lng担当者 As Long) As String
        ' The 担当者 index is refreshed on every call before gdtbTANTO is searched; TrimEnd drops the
        ' trailing spaces of the name.
        subMF_Index_Get_Tanto()
        Return fncGetNM_MyTable(gdtbTANTO, lng担当者).TrimEnd
    End Function

End Module
