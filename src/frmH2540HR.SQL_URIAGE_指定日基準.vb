Option Strict Off
Option Explicit On

Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.Win.MultiRow
Imports GrapeCity.ActiveReports.Export
Imports System.Text.RegularExpressions
Imports GrapeCity.ActiveReports.Export.Pdf

Partial Public Class frmH2540HR
    Inherits System.Windows.Forms.Form

#Region "計算列関連メソッド"

    ''' <summary>
    ''' 在庫日数の計算
    ''' </summary>
    ''' <param name="zaiko">在庫</param>
    ''' <param name="uriage">売上</param>
    ''' <param name="kikan">期間</param>
    ''' <returns>在庫日数</returns>
    ''' <remarks></remarks>
    Private Function Calc在庫日数(ByVal zaiko As Decimal, ByVal uriage As Decimal, ByVal kikan As Integer) As Object

        '売上がゼロなら戻り値=NULL
        If uriage = 0 Then Return DBNull.Value

        ' Inventory days are stock × period days ÷ sales. The shared gobj共通4Out5in object works
        ' only in this order: set its input fields, call sub4Out5In, then read mdecOutData. Moving
        ' the read before the call would return whatever that object last produced.
        With gobj共通4Out5in                                '戻り値=在庫×期間／売上
            ' Decimal × Integer ÷ Decimal stays Decimal, so nothing is truncated before rounding.
            ' For example, stock 100, period 7 and sales 30 give 700 / 30 = 23.333…, which is
            ' passed on for rounding. Negative sales give a negative result, because only zero is
            ' screened out above.
            .mdecInData = zaiko * kikan / uriage
            .mintInType = 1
            .mintInKETA = 1                                 '小数点第２位を四捨五入
            ' The rounding routine reads mdecInData, mintInType and mintInKETA as they are at this
            ' moment. All three must be assigned before this call.
            .sub4Out5In()
            ' The function returns Object because the early exit gives DBNull.Value, while this
            ' path gives the rounded Decimal. Callers must therefore handle both value kinds.
            Calc在庫日数 = .mdecOutData
        End With
    End Function

    ''' <summary>
    ''' 期間日数の計算
    ''' </summary>
    ''' <param name="intFrom">開始日</param>
    ''' <param name="intTo">終了日</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Calc期間日数(ByVal intFrom As Integer, ByVal intTo As Integer) As Integer
        '戻り値=TODATE(YYYY/MM/DD)-FROMDATE(YYYY/MM/DD)+1
        Dim dteFrom As Date = Format(intFrom, "0000/00/00")
        ' The custom numeric format inserts the slashes as literal characters into the digit
        ' string. The implicit String-to-Date conversion, which Option Strict Off allows, then
        ' parses that text under the current culture. An integer that does not form a valid
        ' calendar date, such as 0, fails the conversion and throws instead of returning a count.
        Dim dteTo As Date = Format(intTo, "0000/00/00")
        ' Both dates come from date-only text, so they carry no time part. The difference is
        ' therefore a whole number of days, and Days holds it exactly.
        Dim td As TimeSpan = dteTo.Subtract(dteFrom)
        ' Adding one makes the count include both ends. From the 1st to the 10th of a month, Days
        ' is 9 and the result is 10; equal dates give 1. If intTo is earlier than intFrom, the
        ' result is zero or negative, because no check reorders the arguments.
        Calc期間日数 = td.Days + 1
    End Function
#End Region

#Region "Ｆ区切り　SQL"

    '------------------------------------------------------------------------------------------------------------------
    '   Ｆ区切り　SQL（売上 Ｆ区切り 指定日基準）
    '
    '   検索条件の日付はユーザインターフェースからの入力値
    '------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Ｆ区切り　SQL（売上 Ｆ区切り）
    ''' </summary>
    Private Function fncSQL_URIAGE_指定日基準() As String

        ' The overall selection range. The WHERE clause below uses it to limit every row read, so
        ' every per-period and cumulative sum only sees sales inside it. All date values here are
        ' integers compared directly with A.S_DATE and written into the SQL as plain digits.
        Dim int売上期間_F As Integer = 0        '売上期間　日付
        Dim int売上期間_T As Integer = 0
        ' Four sub-period pairs, 0 to 3. Each pair feeds one set of three conditional sums. Each
        ' end date also serves as the upper limit of the matching cumulative sum further down.
        Dim int売上期間0_F As Integer = 0      '〃Ｆ区切り日付（売上期間０の期間）
        Dim int売上期間0_T As Integer = 0
        Dim int売上期間1_F As Integer = 0      '〃Ｆ区切り日付（売上期間１の期間）
        Dim int売上期間1_T As Integer = 0
        Dim int売上期間2_F As Integer = 0      '〃Ｆ区切り日付（売上期間２の期間）
        Dim int売上期間2_T As Integer = 0
        Dim int売上期間3_F As Integer = 0      '〃Ｆ区切り日付（売上期間３の期間）
        Dim int売上期間3_T As Integer = 0
        ' Despite the code-style names, these strings are appended unchanged to the WHERE clause.
        ' So each one must already be complete SQL condition text, such as a leading AND with its
        ' own line break, or an empty string when that filter is not used.
        Dim str店舗CD As String = ""            '抽出対象範囲（店舗）　
        Dim strメーカーCD As String = ""        '　（メーカー）
        Dim str仕入先CD As String = ""          '　（仕入先）
        Dim str季節 As String = ""              '　（季節）
        Dim str部門CD As String = ""            '　（部門）
        Dim str品番CD As String = ""            '　（品番）
        Dim str在庫区分 As String = ""            '　（在庫区分）
        Dim str商品CD As String = ""            '　（商品）
        Dim str担当者CD As String = ""          '　（担当者）
        Dim strCLASS As String = ""             '　（クラス）
        Dim strREPORT As String = ""            '　（折込表）
        Dim strメーカーCD2 As String = ""       '　（メーカー２）
        Dim str仕入先CD2 As String = ""         '　（仕入先２）

        '初期化
        fncSQL_URIAGE_指定日基準 = ""

        '指定された日付を取得　ＦＲＯＭ　ＴＯ
        With gudt検索条件
            ' Every date and filter is copied from the shared gudt検索条件 structure. That structure
            ' must be filled from the screen before this function runs; if it is not, the zero
            ' defaults above end up in the SQL.
            int売上期間_F = .intSelect_F
            int売上期間_T = .intSelect_T
            int売上期間0_F = .intDate0_F
            int売上期間0_T = .intDate0_T
            int売上期間1_F = .intDate1_F
            int売上期間1_T = .intDate1_T
            int売上期間2_F = .intDate2_F
            int売上期間2_T = .intDate2_T
            int売上期間3_F = .intDate3_F
            int売上期間3_T = .intDate3_T

            '抽出対象範囲取得（ユーザインターフェースから）
            str店舗CD = .strTENPO
            ' These assignments, like the store assignment before them, take each filter text
            ' exactly as gudt検索条件 holds it. No check for empty or malformed text happens here.
            strメーカーCD = .strMAKER
            str仕入先CD = .strSIIRE
            str季節 = .strKISETU
            str部門CD = .strBUMON
            str品番CD = .strHINBAN
            str在庫区分 = .strZKUBN
            str商品CD = .strSYOHN
            str担当者CD = .strTANTO
            strCLASS = .strCLASS
            strREPORT = .strREPORT
            strメーカーCD2 = .strMAKER2
            str仕入先CD2 = .strSIIRE2
        End With

        '------------------------------------------------------------------------------------------------------------------
        '   売上プール取り出しのサブＳＱＬ作成
        '------------------------------------------------------------------------------------------------------------------
        fncSQL_URIAGE_指定日基準 = ""
        ' The whole statement is wrapped in parentheses so the returned string can be placed as an
        ' inline view inside another query. The caller supplies any alias after the closing
        ' parenthesis.
        fncSQL_URIAGE_指定日基準 &= "(                                                                " & vbCrLf

        ' One result row per store and item code. The columns come in blocks of three for each
        ' period (quantity, DKEI, URKEI), followed by four cumulative blocks.
        fncSQL_URIAGE_指定日基準 &= "SELECT                                                           " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           A.TENPO                       AS  TENPO               " & vbCrLf          '店舗
        fncSQL_URIAGE_指定日基準 &= "         , A.JAN                         AS  JAN                 " & vbCrLf          '商品CD
        '2----------------------------------売上数 0
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        ' A row counts toward period 0 only if its date is on or after syh.MIN_SSDATE and inside
        ' the period-0 range, both ends included by BETWEEN. A row failing either test adds 0
        ' rather than being dropped, so the same row can still count in other columns.
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE >= syh.MIN_SSDATE  AND              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                        A.S_DATE BETWEEN " & int売上期間0_F & " AND  " & int売上期間0_T & vbCrLf
        ' NVL turns a null quantity into 0. Without it, SUM would ignore the row but the CASE
        ' could yield null, and an all-null group would return null instead of 0.
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        ' The alias names are the column names the enclosing query sees. Renaming any of them
        ' changes what the outer SQL must refer to.
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI0_KOSU           " & vbCrLf                '売上数　０期間
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        ' This uses the same date test as the quantity column above, applied to DKEI. The three
        ' period-0 columns therefore always cover exactly the same set of rows.
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE >= syh.MIN_SSDATE  AND              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                        A.S_DATE BETWEEN " & int売上期間0_F & " AND  " & int売上期間0_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI0_DKEI           " & vbCrLf                'データ件数　０期間
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        ' This is the period-0 sales amount from URKEI under the identical condition. Any change
        ' to the date test must be repeated in all three columns of the block to keep them
        ' consistent.
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE >= syh.MIN_SSDATE  AND              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                        A.S_DATE BETWEEN " & int売上期間0_F & " AND  " & int売上期間0_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI0_UKEI           " & vbCrLf                '売上額　０期間
        '2----------------------------------売上数 1
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        ' Period 1 repeats the period-0 pattern with the int売上期間1 bounds. If the periods overlap,
        ' a row in the overlap is counted in both period columns.
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE >= syh.MIN_SSDATE  AND              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                        A.S_DATE BETWEEN " & int売上期間1_F & " AND  " & int売上期間1_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI1_KOSU           " & vbCrLf                '売上数　１期間
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE >= syh.MIN_SSDATE  AND              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                        A.S_DATE BETWEEN " & int売上期間1_F & " AND  " & int売上期間1_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI1_DKEI           " & vbCrLf                'データ件数　１期間
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE >= syh.MIN_SSDATE  AND              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                        A.S_DATE BETWEEN " & int売上期間1_F & " AND  " & int売上期間1_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI1_UKEI           " & vbCrLf                '売上額　１期間
        '2----------------------------------売上数 2
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        ' Period 2 follows the same three-column pattern with the int売上期間2 bounds.
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE >= syh.MIN_SSDATE  AND              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                        A.S_DATE BETWEEN " & int売上期間2_F & " AND  " & int売上期間2_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI2_KOSU           " & vbCrLf                '売上数　２期間
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE >= syh.MIN_SSDATE  AND              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                        A.S_DATE BETWEEN " & int売上期間2_F & " AND  " & int売上期間2_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI2_DKEI           " & vbCrLf                'データ件数　２期間
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE >= syh.MIN_SSDATE  AND              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                        A.S_DATE BETWEEN " & int売上期間2_F & " AND  " & int売上期間2_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI2_UKEI           " & vbCrLf                '売上額　２期間
        '2----------------------------------売上数 3
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        ' Period 3 follows the same three-column pattern with the int売上期間3 bounds.
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE >= syh.MIN_SSDATE  AND              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                        A.S_DATE BETWEEN " & int売上期間3_F & " AND  " & int売上期間3_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI3_KOSU           " & vbCrLf                '売上数　３期間
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE >= syh.MIN_SSDATE  AND              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                        A.S_DATE BETWEEN " & int売上期間3_F & " AND  " & int売上期間3_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI3_DKEI           " & vbCrLf                'データ件数　３期間
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE >= syh.MIN_SSDATE  AND              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                        A.S_DATE BETWEEN " & int売上期間3_F & " AND  " & int売上期間3_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI3_UKEI           " & vbCrLf                '売上額　３期間
        '2----------------------------------売上数 累計（０期間末まで）
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        ' The cumulative sums run from syh.MIN_SSDATE up to the end of period 0, with both ends
        ' included. The outer WHERE clause still cuts rows outside int売上期間_F to int売上期間_T, so the
        ' effective start is the later of MIN_SSDATE and that range start. If MIN_SSDATE is after
        ' the period end, BETWEEN is false and the column is 0.
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int売上期間0_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI90_KOSU          " & vbCrLf                '売上数　累計０期間末まで
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int売上期間0_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI90_DKEI          " & vbCrLf                'データ件数　累計０期間末まで
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int売上期間0_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI90_UKEI          " & vbCrLf                '売上額　累計０期間末まで
        '2----------------------------------売上数 累計（１期間末まで）
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        ' This is cumulative through the end of period 1, the same as URI90 except for the upper
        ' bound. When period 1 ends later than period 0, each URI91 value is at least the matching
        ' URI90 value, since the row set only grows.
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int売上期間1_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI91_KOSU          " & vbCrLf                '売上数　累計１期間末まで
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int売上期間1_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI91_DKEI          " & vbCrLf                'データ件数　累計１期間末まで
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int売上期間1_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI91_UKEI          " & vbCrLf                '売上額　累計１期間末まで
        '2----------------------------------売上数 累計（２期間末まで）
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        ' This is cumulative through the end of period 2, built with the same BETWEEN pattern and
        ' an int売上期間2_T upper bound.
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int売上期間2_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI92_KOSU          " & vbCrLf                '売上数　累計２期間末まで
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int売上期間2_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI92_DKEI          " & vbCrLf                'データ件数　累計２期間末まで
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int売上期間2_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI92_UKEI          " & vbCrLf                '売上額　累計２期間末まで
        '2----------------------------------売上数 累計（３期間末まで）
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        ' This is cumulative through the end of period 3, the last of the four cumulative blocks,
        ' with an int売上期間3_T upper bound.
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int売上期間3_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI93_KOSU          " & vbCrLf                '売上数　累計３期間末まで
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int売上期間3_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI93_DKEI          " & vbCrLf                'データ件数　累計３期間末まで
        fncSQL_URIAGE_指定日基準 &= "         , SUM(                                                  " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int売上期間3_T & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "                ELSE  0                                          " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "             END                                                 " & vbCrLf
        fncSQL_URIAGE_指定日基準 &= "           )                             AS  URI93_UKEI          " & vbCrLf                '売上額　累計３期間末まで

        fncSQL_URIAGE_指定日基準 &= "  FROM     URTZM A                                               " & vbCrLf
        ' The text returned by v_syohn() is placed directly in the FROM list under the alias syh.
        ' The CASE expressions above depend on its MIN_SSDATE column. The fixed WHERE conditions
        ' below do not relate A to syh, so any joining condition has to arrive through the
        ' appended filter text.
        fncSQL_URIAGE_指定日基準 &= "         , " & v_syohn() & " syh                                           " & vbCrLf
        ' BUMON is added as bmn only when this flag is True. Any filter fragment that refers to
        ' bmn can therefore only be used when the flag is set, or the statement refers to an
        ' unknown alias.
        If gblnBumonZkubnNot2 = True Then
            fncSQL_URIAGE_指定日基準 &= "     , BUMON bmn                                             " & vbCrLf
        End If
        fncSQL_URIAGE_指定日基準 &= "  WHERE                                                          " & vbCrLf
        ' The company number from gintIni会社 is written in as a numeric literal with no quotes.
        ' This works because it is concatenated as a number.
        fncSQL_URIAGE_指定日基準 &= "           A.KAISYA     =   " & gintIni会社 & vbCrLf
        ' The overall range limits which rows reach the sums at all. Every sub-period or
        ' cumulative bound outside this range finds no rows beyond it.
        fncSQL_URIAGE_指定日基準 &= "    AND    A.S_DATE     BETWEEN " & int売上期間_F & " AND " & int売上期間_T & vbCrLf
        ' Only rows whose DELDATE equals 0 are read, so rows with any nonzero DELDATE never
        ' contribute to the sums.
        fncSQL_URIAGE_指定日基準 &= "    AND    A.DELDATE    =   0                                    " & vbCrLf
        ' Only rows whose KUBN is one of these four values are aggregated. Rows with other KUBN
        ' values never reach the sums.
        fncSQL_URIAGE_指定日基準 &= "    AND    A.KUBN       IN(1, 11, 2, 12)                         " & vbCrLf

        ' The filter fragments are joined with no separator between them, so each one must carry
        ' its own leading keyword and spacing. An empty fragment adds nothing and leaves the
        ' remaining conditions unchanged.
        fncSQL_URIAGE_指定日基準 &= str店舗CD & strメーカーCD & str仕入先CD & str季節 & str部門CD & str品番CD & str在庫区分 & str商品CD & str担当者CD & strCLASS & strREPORT

        '2-----------------GROUP BY
        fncSQL_URIAGE_指定日基準 &= "  GROUP BY A.TENPO, A.JAN                                        " & vbCrLf

        ' This closing parenthesis matches the opening one. The function returns only the
        ' bracketed subquery text, without a trailing alias or semicolon.
        fncSQL_URIAGE_指定日基準 &= ")                                                                " & vbCrLf

    End Function

#End Region

End Class
