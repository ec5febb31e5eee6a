' Declares the form's shared state: selection buttons bound with WithEvents, an XML
' screen-definition path with an XmlSerializer for XmlData, a Shift_JIS encoding, function-key
' flags, a control table indexed by item number, and mode flags; the constructor only builds the
' designer controls.
Option Strict Off
Option Explicit On


Imports clsCommDB
Imports GrapeCity.Win.MultiRow
Imports GrapeCity.Win.MultiRow.InputMan
Imports GrapeCity.Win.Editors
Imports GrapeCity.Win.ElementList


Partial Public Class frmH2540HR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class bind to these buttons'
    ''' events.
    ''' </summary>
    Public WithEvents btn選択_店舗 As System.Windows.Forms.Button
    Public WithEvents btn選択_クラス As System.Windows.Forms.Button
    Public WithEvents btn選択_仕入先 As System.Windows.Forms.Button
    Public WithEvents btn選択_メーカー As System.Windows.Forms.Button
    Public WithEvents btn選択_品番 As System.Windows.Forms.Button
    Public WithEvents btn選択_部門 As System.Windows.Forms.Button
    Public WithEvents btn選択_シーズン As System.Windows.Forms.Button
    Public WithEvents btn選択_レポート As System.Windows.Forms.Button
    Public WithEvents btn選択_売上数 As System.Windows.Forms.Button

    Private mstr画面定義_File As String = "\INI\H2540HR_ファーストセラー.xml"
    ''' <summary>
    ''' Obtained once, when the form is created, rather than on each use.
    ''' </summary>
    Private Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    ' シリアライズするクラス
    Private mXml画面定義 As New XmlData
    ' シリアライズオブジェクト生成
    Private serializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlData))
    '-------ADD Start 2018/06/19 ｼｽﾃﾑ基盤No.2744
    Private mblnFkeyUse(24) As Boolean
    '-------ADD End   2018/06/19
    '移動 Add Start
    Private mctrlKey(99) As Control  'SQLパラメータ整形用(0段目は未使用、番号が項目番号と対応)
    '移動 Add End
    Private mblnDoubleAction As Boolean = False 'マウスのダブルアクション対策用
    'ADD 2014/11/18 ASP対応
    Private mblnModeASP As Boolean = False

    '↓↓↓2014/02/04 ADD START 初期フォーカス処理の為
    '↓↓↓2014/02/06 MOD START
    Private mintHomeFlag As Integer = 0
    '↑↑↑2014/02/06 MOD E N D

    ''順序保持用
    Private mMEISAI_Order As New System.Collections.Generic.Dictionary(Of String, String)

    ''' <summary>
    ''' Field initializers above run before this body, so they are already set when
    ''' InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Has no statements, so calling it changes nothing.
    ''' </summary>
    Private Sub subCommand_処理()
        '未処理
    End Sub

End Class
