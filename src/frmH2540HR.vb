' Starts the form as the application entry point and loads its screen layout from a Shift_JIS XML
' definition file whose entries are comma-separated rows. The path is resolved first, and the file
' is then deserialized into mXml画面定義. When no file exists, a default definition is built in memory
' and written to that same path, so the next start reads it back. Either way, subXml_to_項目Data
' then splits every row on commas and hands the fields to per-kind conversion routines, filling
' numbered slots for input items, check boxes, radio groups and report headers. A deserialization
' or conversion error shows a message and closes the form.
Option Strict Off
Option Explicit On

Imports GrapeCity.Win.MultiRow

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmH2540HR
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the designer controls WithEvents lets event handlers in the partial class attach
    ''' to them with Handles clauses.
    ''' </summary>
    Friend WithEvents CntFP As cntFkeyPanel.cntFkeyPanel
    Friend WithEvents CntHP As cntHaedPanel.cntHeadPanel
    Friend WithEvents pnlKey As System.Windows.Forms.Panel
    Friend WithEvents lblTantoNM As System.Windows.Forms.Label
    Friend WithEvents lblTantoCD As System.Windows.Forms.Label
    Friend WithEvents txtTanto As NnsTextBox.NnsTextBox
    Friend WithEvents pnlTAIL As System.Windows.Forms.Panel
    Friend WithEvents cboTanto As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrinter As System.Windows.Forms.Label
    Friend WithEvents lblPrnTitle As System.Windows.Forms.Label
    Friend WithEvents lbl出力基準 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbn_投入日 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn_指定日 As System.Windows.Forms.RadioButton
    Friend WithEvents txt投入期間_T As NnsTextBox.NnsTextBox
    Friend WithEvents txt投入期間_F As NnsTextBox.NnsTextBox
    Friend WithEvents lbl投入期間 As System.Windows.Forms.Label
    Friend WithEvents txt開始週 As NnsTextBox.NnsTextBox
    Friend WithEvents lbl開始週 As System.Windows.Forms.Label
    Friend WithEvents txt指定日 As NnsTextBox.NnsTextBox
    Friend WithEvents lbl指定日 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl店舗 As System.Windows.Forms.Label
    Friend WithEvents lbl選択件数_店舗 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbl選択件数_クラス As System.Windows.Forms.Label
    Friend WithEvents lblクラス As System.Windows.Forms.Label
    Friend WithEvents lbl選択件数_仕入先 As System.Windows.Forms.Label
    Friend WithEvents lbl仕入先 As System.Windows.Forms.Label
    Friend WithEvents lbl選択件数_メーカー As System.Windows.Forms.Label
    Friend WithEvents lblメーカー As System.Windows.Forms.Label
    Friend WithEvents lbl選択件数_品番 As System.Windows.Forms.Label
    Friend WithEvents lbl品番 As System.Windows.Forms.Label
    Friend WithEvents lbl選択件数_部門 As System.Windows.Forms.Label
    Friend WithEvents lbl部門 As System.Windows.Forms.Label
    Friend WithEvents lbl選択件数_シーズン As System.Windows.Forms.Label
    Friend WithEvents lblシーズン As System.Windows.Forms.Label
    Friend WithEvents lbl選択件数_レポート As System.Windows.Forms.Label
    Friend WithEvents lblレポート As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbn_品番 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn_SKU As System.Windows.Forms.RadioButton
    Friend WithEvents lbl出力単位 As System.Windows.Forms.Label
    ''' <summary>
    ''' The detail grid is a GrapeCity MultiRow control, and the next field holds the Template1
    ''' layout instance declared for it.
    ''' </summary>
    Friend WithEvents mrsMEISAI As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents Template11 As Template1
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl売上数 As Label
    Friend WithEvents lbl選択件数_売上数 As Label

    '-------------------------------------------------------------------------------
    '   クラス変数宣言
    '-------------------------------------------------------------------------------
    Private mblnDBOpen As Boolean            'DBとのConnectionはOpenか？  TRUE:Open FALSE:Close

    '******************************************************************************
    '   画面項目入力制御変数
    '******************************************************************************

    Private mstrXml画面定義_File As String          '画面定義ファイル(フルパス)

    Private mblnChk_Cancel As Boolean                '中止

    Private mblnERR_On As Boolean                   'INPUT -> CLICK_Event 制御用

    Private mblnFlgUpKey As Boolean                 'KEY_UP() = ON:   KEY_DOWN() = OFF:

    Private mstrCommand As String                   'Command定義保持用
    Private mstrCd As String
    Private mstrNm As String
    Private mcolHeaderBackColor As Color

    '----------------------------------------------------------------
    '   このプロジェクトのメイン処理
    '----------------------------------------------------------------
    <STAThread()>
    Public Shared Sub Main()
        ' Application.Run blocks until this form closes, and the STAThread attribute above is
        ' required for Windows Forms controls to run on this thread.
        System.Windows.Forms.Application.Run(New frmH2540HR())
    End Sub

    '----------------------------------------------------------------
    '   Xml 画面定義データ用 READ/WRITE 処理
    '
    '　<例：Xml 画面定義データの場合>
    '　   Public Function Xml_XXXXX_Write(Xml_data as XmlData) as Integer
    '         Xml_data:書込み情報をセットした構造体 XmlDataを渡す
    '----------------------------------------------------------------
    Private Sub subXml_画面定義_Read()
        ' The reader is created outside the Try, so only failures after opening, in
        ' deserialization or in item conversion, reach the Catch.
        Dim objFs As System.IO.StreamReader
        ' Catch ex with no As clause reuses this local variable rather than declaring a new one.
        Dim ex As Exception
        With ModH2540HR_Main.gobjCommDB
            ' With system type 1 the system directory is tried first and the application path is
            ' the fallback; any other type goes straight to the application path. If neither
            ' location has the file, the default definition is written to whichever path was
            ' chosen last.
            If .gintSYS_TYPE = 1 Then
                mstrXml画面定義_File = .mstrSYSTEM_DIR & mstr画面定義_File
                If System.IO.File.Exists(mstrXml画面定義_File) Then
                Else
                    mstrXml画面定義_File = ModH2540HR_Main.gstrAPL_PATH & mstr画面定義_File
                End If
            Else
                mstrXml画面定義_File = ModH2540HR_Main.gstrAPL_PATH & mstr画面定義_File
            End If
        End With

        If System.IO.File.Exists(mstrXml画面定義_File) Then
            ' The file is read with the same Shift_JIS encoding that subXML_NoFile writes with, so
            ' the Japanese captions and messages round-trip unchanged.
            objFs = New System.IO.StreamReader(mstrXml画面定義_File, Shift_JIS)
            Try
                ' Deserialize returns Object, and with Option Strict Off the assignment to
                ' mXml画面定義 is converted implicitly at run time.
                mXml画面定義 = serializer.Deserialize(objFs)
                objFs.Close()
                ' Conversion runs only after a successful read and is inside the Try, so an
                ' exception while converting also takes the error path and closes the form.
                Call subXml_to_項目Data()
            Catch ex
                With ModH2540HR_Main.gobjCommDB
                    ' The message box appears only when the message lookup succeeds; the reader is
                    ' closed and the form is closed regardless.
                    If .FncGET_MSG(90, 90) = True Then
                        MsgBox(.mstrMsg_1)
                    End If
                End With
                objFs.Close()
                Me.Close()
            End Try
        Else
            ' Conversion here works on the in-memory defaults just built, not on a reread of the
            ' written file.
            Call subXML_NoFile()  '画面定義がなかったらDummy作成
            Call subXml_to_項目Data()
        End If

    End Sub
    '----------------------------------------------------------------
    '   XML 画面定義データが存在しない場合の代替処理
    '----------------------------------------------------------------
    Private Sub subXML_NoFile()
        Dim objFs As System.IO.StreamWriter  '書き込み

        '*─────XML 画面定義データ用 ───────────────────────*
        mXml画面定義.Xml名称 = "Dummy,Name           ,Flag,Key,PosX,PosY,Inde,Tabs,Home,Order,Note,NoteContents          ,ToTxtFlag,InitFrom,     InitTo       ,NnsMaxByte,CopyFlag,Memo1                                                      ,Meno2             ,"
        mXml画面定義.Xmlタイトル = "Dummy,           ,0000,000,0000,0000,0000,0000,0999,00000,0000,                      ,000000000,0000000000000,0000000000000,0000000000,00000000,ファーストセラー                                           ,                  ,"
        ' Example of reading a row by that legend: store is Key 001 at PosX 220, PosY 124, with an
        ' input range of 0 to 99999 and a maximum of 5 bytes. It is converted into slot 1.
        mXml画面定義.Xml店舗 = "Dummy,店舗:          ,0010,001,0220,0124,0001,0001,0003,00001,0000,店舗                  ,000000001,0000000000000,0000000099999,0000000005,00000001,店舗を設定してください。　０－９９９９９                   ,                  ,"

        ' The year-month and specified-date rows share the position 220,174.
        mXml画面定義.Xml年月 = "Dummy,基準年月*:     ,0000,002,0220,0174,0000,0000,0900,00000,0002,年月                  ,000000000,0000000000000,0000000999999,0000000008,00000000,年月を設定してください。                                   ,                  ,"
        mXml画面定義.Xml日付 = "Dummy,指定日*:       ,0001,003,0220,0174,0002,0001,0900,00000,0002,日付                  ,000000000,0000000000000,0000099999999,0000000010,00000000,指定日を設定してください。                                 ,                  ,"

        mXml画面定義.Xml大分類 = "Dummy,大分類*:     ,0000,004,0220,0204,0003,0001,0007,00000,0000,大分類                ,000000001,0000000000000,0000000009999,0000000004,00000001,大分類を設定してください。　０－９９９９                   ,                  ,"
        mXml画面定義.Xml分類 = "Dummy,分類*:         ,0000,005,0220,0204,0004,0001,0006,00000,0000,分類                  ,000000001,0000000000000,0000000009999,0000000004,00000001,分類を設定してください。　０－９９９９                     ,                  ,"
        mXml画面定義.Xml部門 = "Dummy,部門:          ,0010,006,0220,0254,0005,0001,0005,00000,0000,部門                  ,000000001,0000000000000,0000000009999,0000000004,00000001,部門を設定してください。　０－９９９９                     ,                  ,"
        mXml画面定義.Xml仕入先 = "Dummy,仕入先:      ,0010,007,0220,0304,0006,0001,0008,00000,0000,仕入先                ,000000001,0000000000000,0000000999999,0000000006,00000001,仕入先を設定してください。　０－９９９９９９               ,                  ,"
        mXml画面定義.Xmlメーカー = "Dummy,メーカー:  ,0010,008,0220,0354,0007,0001,0009,00000,0000,メーカー              ,000000001,0000000000000,0000999999999,0000000009,00000001,メーカーを設定してください。　０－９９９９９９９９９       ,                  ,"
        mXml画面定義.Xml商品 = "Dummy,商品*:         ,0000,009,0220,0210,0000,0000,0101,00000,0000,商品                  ,000000001,0000000000000,9999999999999,0000000013,00000001,商品を設定してください。　０－９９９９９９９９９           ,                  ,"
        mXml画面定義.Xml得意先 = "Dummy,顧客*:       ,0000,010,0220,0210,0000,0000,0022,00000,0000,得意先                ,000000001,0000000000001,9999999999999,0000000005,00000001,得意先を設定してください。　０－９９９９９９９９９         ,                  ,"

        mXml画面定義.Xml担当者 = "Dummy,バイヤー*:   ,0001,011,0220,0300,0000,0000,0014,00000,0000,担当者                ,000000001,0000000000000,9999999999999,0000000013,00000001,担当者を設定してください。　０－９９９９９９９９９         ,                  ,"

        mXml画面定義.Xmlクラス = "Dummy,クラス:      ,0010,012,0220,0410,0000,0000,0023,00000,0000,クラス                ,000000001,0000000000000,0000000009999,0000000004,00000001,クラスを設定してください。　０－９９９９                   ,                  ,"
        mXml画面定義.Xml委託 = "Dummy,委託 :         ,0000,013,0220,0350,0000,0000,0999,00000,0000,委託                  ,000000001,0000000000000,0000099999999,0000000008,00000000,委託区分を設定してください。　０ｏｒ１                     ,                  ,"
        mXml画面定義.Xmlレポート = "Dummy,ﾚﾎﾟｰﾄｺｰﾄﾞ: ,0010,014,0220,0380,0000,0000,0999,00000,0000,レポート              ,000000001,0000000000000,0000000009999,0000000004,00000000,レポート番号を設定してください。　０－９９９９             ,                  ,"
        mXml画面定義.Xmlレジ = "Dummy,開始週:        ,0001,015,0220,0410,0000,0000,0999,00000,0001,レジ番号              ,000000001,0000000000000,0000000000001,0000000001,00000001,開始週を設定してください。　１－９９９                     ,                  ,"
        ' Unlike the numeric rows, the product-number range runs from a blank InitFrom to InitTo
        ' zzzzzzzzzzzzzzz with 15 bytes, so it bounds text rather than a number.
        mXml画面定義.Xml品番 = "Dummy,品番:          ,0010,016,0220,0404,0008,0001,0030,00000,0000,品番番号              ,000000001,           ,zzzzzzzzzzzzzzz,0000000015,00000001,品番を設定してください。                                   ,                  ,"
        mXml画面定義.Xmlカラー = "Dummy,カラー*:     ,0000,017,0220,0220,0000,0000,1391,00000,0000,カラー                ,000000001,0000000000000,0000000009999,0000000003,00000001,カラー番号を設定してください。                             ,                  ,"
        mXml画面定義.Xmlサイズ = "Dummy,サイズ*:     ,0000,018,0220,0270,0000,0000,1392,00000,0000,サイズ                ,000000001,0000000000000,0000000009999,0000000003,00000001,サイズ番号を設定してください。                             ,                  ,"
        mXml画面定義.Xml季節 = "Dummy,シーズン:      ,0010,019,0220,0320,0000,0000,1393,00000,0000,シーズン              ,000000001,0000000000000,0000000009999,0000000001,00000001,シーズン番号を設定してください。                           ,                  ,"

        ' The first-input-date row is Key 020 and goes to slot 20; its memo text asks for the
        ' input period.
        mXml画面定義.Xml年月日 = "Dummy,初回投入日*: ,0001,020,0220,0410,0000,0000,0900,00000,0002,年月日                ,000000001,0000000000000,0000099999999,0000000010,00000001,投入期間を設定してください。                               ,                  ,"
        mXml画面定義.Xml年月日２ = "Dummy,年月日２*: ,0000,021,0220,0265,0000,0000,0900,00000,0002,年月日           ,000000001,0000000000000,0000099999999,0000000008,00000000,年月日を設定してください。                                 ,                  ,"
        mXml画面定義.Xml年月日３ = "Dummy,年月日３*: ,0000,022,0220,0486,0000,0000,0900,00000,0002,年月日           ,000000001,0000000000000,0000099999999,0000000008,00000000,年月日を設定してください。                                 ,                  ,"
        mXml画面定義.Xml年月日４ = "Dummy,年月日４*: ,0000,023,0220,0536,0000,0000,0900,00000,0002,年月日           ,000000001,0000000000000,0000099999999,0000000008,00000000,年月日を設定してください。                                 ,                  ,"
        mXml画面定義.Xml年月日５ = "Dummy,年月日５*: ,0000,024,0220,0536,0000,0000,0900,00000,0002,年月日           ,000000001,0000000000000,0000099999999,0000000008,00000000,年月日を設定してください。                                 ,                  ,"

        mXml画面定義.Xml店舗１ = "Dummy,店舗１*:,0000,027,0220,0210,0000,0000,0003,00001,0000,店舗                  ,000000001,0000000000000,0000000099999,0000000005,00000001,店舗を設定してください。　０－９９９９９                   ,                  ,"
        mXml画面定義.Xmlテンダー = "Dummy,テンダー*: ,0000,028,0220,0450,0000,0000,1307,00001,0000,テンダー              ,000000001,0000000000000,0000000000999,0000000003,00000000,テンダーを設定してください。　０－９９９                   ,                  ,"
        ' This is the only default row with a signed range, -9999 to 9999, and its 5-byte limit
        ' fits a value such as -9999.
        mXml画面定義.Xml売上数 = "Dummy,売上数       ,0001,029,0220,0450,0000,0000,0999,00001,0000,売上数                ,000000001,        -9999,         9999,0000000005,00000000,売上数を設定してください。　-９９９９－９９９９                   ,                  ,"

        'ミニマム画面は　６０８００－８１９９０
        mXml画面定義.Xmlチェック1 = "Dummy,0,ChkBox1     ,220,480,590,062    ,0,152,024,box1    ,0,388,024,box2    ,0,588,024,box3    ,0,788,024,box4    ,0,588,024,box5    ,0,588,024,box6    ,0,588,014,box7    ,0,588,014,box8,"
        mXml画面定義.Xmlチェック2 = "Dummy,0,ChkBox2     ,220,520,590,062    ,0,152,024,box1    ,0,388,024,box2    ,0,588,024,box3    ,0,788,024,box4    ,0,588,024,box5    ,0,588,024,box6    ,0,588,014,box7    ,0,588,014,box8,"
        ' Only the two radio rows used on this screen begin with Use and a 1. Their first two
        ' button captions are specified-date basis and input-date basis here, and
        ' per-product-number and per-SKU in the next row; Radio3 stays Dummy with 0.
        mXml画面定義.Xmlラジオ1 = "  Use  ,1,出力基準:   ,180,500,700,062    ,2,100,024,指定日基準   ,0,250,024,投入日基準 ,0,400,024,btn3    ,0,550,024,btn4    ,0,588,024,btn5    ,0,588,024,btn6    ,0,588,014,btn7    ,0,588,014,btn8,"
        mXml画面定義.Xmlラジオ2 = "  Use  ,1,出力単位:   ,010,100,200,300    ,2,040,040,品番別       ,0,040,080,SKU別      ,0,040,120,btn3    ,0,040,160,btn4    ,0,040,200,btn5    ,0,040,240,btn6    ,0,588,014,btn7    ,0,588,014,btn8,"
        mXml画面定義.Xmlラジオ3 = "  Dummy,0,Radio3      ,820,360,180,250    ,0,040,030,btn1    ,0,040,055,btn2    ,0,040,080,btn3    ,0,040,105,btn4    ,0,040,130,btn5    ,0,040,155,btn6    ,0,040,180,btn7    ,0,040,205,btn8,"

        ' Report header rows start with CSV and list column captions; the four rows A to D are
        ' converted into header slots 1 to 4.
        mXml画面定義.Xml帳票ヘッダーA = "CSV,商品コード          ,導入数,週,売上数,在庫数,消化率,投入日  ,当初売単価,売上金額,,,,,,,,,,,,,,,,,,,,,,,,,,,"
        mXml画面定義.Xml帳票ヘッダーB = "CSV,品番                ,売上数,週,売上数,在庫数,消化率,経過日数,売変日    ,粗利益,,,,,,,,,,,,,,,,,,,,,,,,,,"
        mXml画面定義.Xml帳票ヘッダーC = "CSV,商品名 カラー サイズ,現在庫,週,売上数,在庫数,消化率,原単価  ,売変単価  ,,,,,,,,,,,,,,,,,,,,,,,,,,,,"
        mXml画面定義.Xml帳票ヘッダーD = "CSV,商品名 カラー サイズ,消化率,週,売上数,在庫数,消化率,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"

        mXml画面定義.Xmlプリンター = ""

        '        ↓のディレクトリにファイルを作成する
        objFs = New System.IO.StreamWriter(mstrXml画面定義_File, False, Shift_JIS)

        ' Serialize overwrites any file at the path (append is False), so the next start finds it
        ' and takes the deserialize path instead of rebuilding the defaults.
        serializer.Serialize(objFs, mXml画面定義)
        objFs.Close()

    End Sub
    '----------------------------------------------------------------
    '   読み込んだXML情報を画面項目Structureに設定
    '----------------------------------------------------------------
    Private Sub subXml_to_項目Data()
        '定義位置の初期化（定義がダブルのため）
        gudt項目Data(0).mintHome = 14

        'ヘッダー部のデータを読み込む
        Dim sMoji() As String
        ' Split keeps the padding spaces inside each field, and each row yields one extra empty
        ' element after its trailing comma. The title row becomes slot 0.
        sMoji = Split(mXml画面定義.Xmlタイトル, ",")
        Call sub各項目定義変換処理(sMoji, 0)

        sMoji = Split(mXml画面定義.Xml店舗, ",")
        Call sub各項目定義変換処理(sMoji, 1)

        sMoji = Split(mXml画面定義.Xml年月, ",")
        Call sub各項目定義変換処理(sMoji, 2)

        sMoji = Split(mXml画面定義.Xml日付, ",")
        Call sub各項目定義変換処理(sMoji, 3)

        sMoji = Split(mXml画面定義.Xml大分類, ",")
        Call sub各項目定義変換処理(sMoji, 4)

        sMoji = Split(mXml画面定義.Xml分類, ",")
        Call sub各項目定義変換処理(sMoji, 5)

        sMoji = Split(mXml画面定義.Xml部門, ",")
        Call sub各項目定義変換処理(sMoji, 6)

        sMoji = Split(mXml画面定義.Xml仕入先, ",")
        Call sub各項目定義変換処理(sMoji, 7)

        sMoji = Split(mXml画面定義.Xmlメーカー, ",")
        Call sub各項目定義変換処理(sMoji, 8)

        sMoji = Split(mXml画面定義.Xml商品, ",")
        Call sub各項目定義変換処理(sMoji, 9)

        sMoji = Split(mXml画面定義.Xml得意先, ",")
        Call sub各項目定義変換処理(sMoji, 10)

        sMoji = Split(mXml画面定義.Xml担当者, ",")
        Call sub各項目定義変換処理(sMoji, 11)

        sMoji = Split(mXml画面定義.Xmlクラス, ",")
        Call sub各項目定義変換処理(sMoji, 12)

        sMoji = Split(mXml画面定義.Xml委託, ",")
        Call sub各項目定義変換処理(sMoji, 13)

        sMoji = Split(mXml画面定義.Xmlレポート, ",")
        Call sub各項目定義変換処理(sMoji, 14)

        sMoji = Split(mXml画面定義.Xmlレジ, ",")
        Call sub各項目定義変換処理(sMoji, 15)

        sMoji = Split(mXml画面定義.Xml品番, ",")
        Call sub各項目定義変換処理(sMoji, 16)

        sMoji = Split(mXml画面定義.Xmlカラー, ",")
        Call sub各項目定義変換処理(sMoji, 17)

        sMoji = Split(mXml画面定義.Xmlサイズ, ",")
        Call sub各項目定義変換処理(sMoji, 18)

        sMoji = Split(mXml画面定義.Xml季節, ",")
        Call sub各項目定義変換処理(sMoji, 19)

        sMoji = Split(mXml画面定義.Xml年月日, ",")
        Call sub各項目定義変換処理(sMoji, 20)

        sMoji = Split(mXml画面定義.Xml年月日２, ",")
        Call sub各項目定義変換処理(sMoji, 21)

        sMoji = Split(mXml画面定義.Xml年月日３, ",")
        Call sub各項目定義変換処理(sMoji, 22)

        sMoji = Split(mXml画面定義.Xml年月日４, ",")
        Call sub各項目定義変換処理(sMoji, 23)

        sMoji = Split(mXml画面定義.Xml年月日５, ",")
        Call sub各項目定義変換処理(sMoji, 24)

        sMoji = Split(mXml画面定義.Xml店舗１, ",")
        ' Slots 25 and 26 are not filled here; the store-1 row goes to slot 27.
        Call sub各項目定義変換処理(sMoji, 27)

        sMoji = Split(mXml画面定義.Xmlテンダー, ",")
        Call sub各項目定義変換処理(sMoji, 28)

        ' IsNullOrEmpty also covers Nothing, which a loaded file leaves when it has no
        ' sales-quantity entry, so slot 29 is always converted. This fallback is unpadded and
        ' splits into the same 20 fields as the default row, but it carries 0 rather than 5 in the
        ' NnsMaxByte position.
        If String.IsNullOrEmpty(mXml画面定義.Xml売上数) Then
            mXml画面定義.Xml売上数 = "Dummy,売上数,1,29,220,450,0,0,999,1,0,売上数,1,-9999,9999,0,0,売上数を設定してください。　-９９９９－９９９９,,"
        End If

        sMoji = Split(mXml画面定義.Xml売上数, ",")
        Call sub各項目定義変換処理(sMoji, 29)

        'Check-Box情報
        sMoji = Split(mXml画面定義.Xmlチェック1, ",")
        ' Check-box definitions are numbered from 1, separately from the item slots.
        Call subチェックボックス定義変換処理(sMoji, 1)

        sMoji = Split(mXml画面定義.Xmlチェック2, ",")
        Call subチェックボックス定義変換処理(sMoji, 2)

        'Radio-Box情報　※必ず 1番 から連続して定義を行う事！！！！！
        sMoji = Split(mXml画面定義.Xmlラジオ1, ",")
        Call subラジオボックス定義変換処理(sMoji, 1)

        sMoji = Split(mXml画面定義.Xmlラジオ2, ",")
        Call subラジオボックス定義変換処理(sMoji, 2)

        sMoji = Split(mXml画面定義.Xmlラジオ3, ",")
        Call subラジオボックス定義変換処理(sMoji, 3)

        sMoji = Split(mXml画面定義.Xml帳票ヘッダーA, ",")
        Call sub帳票ヘッダー項目定義変換処理(sMoji, 1)

        sMoji = Split(mXml画面定義.Xml帳票ヘッダーB, ",")
        Call sub帳票ヘッダー項目定義変換処理(sMoji, 2)

        sMoji = Split(mXml画面定義.Xml帳票ヘッダーC, ",")
        Call sub帳票ヘッダー項目定義変換処理(sMoji, 3)

        sMoji = Split(mXml画面定義.Xml帳票ヘッダーD, ",")
        Call sub帳票ヘッダー項目定義変換処理(sMoji, 4)


        ' The printer name is copied straight from the definition into the shared printer-name
        ' global.
        gstrPrinterNm = mXml画面定義.Xmlプリンター

        'Command情報
        sMoji = Split(mstrCommand, ",")
        ' The command definition in mstrCommand is split on commas like the XML rows and converted
        ' last.
        Call subＣｏｍｍａｎｄ項目定義変換処理(sMoji)


    End Sub
End Class
