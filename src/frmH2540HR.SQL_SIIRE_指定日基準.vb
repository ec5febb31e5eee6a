Imports GrapeCity.ActiveReports

Partial Public Class frmH2540HR
    Inherits System.Windows.Forms.Form

#Region "クラス宣言"

#End Region

#Region "クラス変数(フィールド)"
#End Region

#Region "メソッド"

    ''' <summary>
    ''' SQL文生成 仕入期間取得
    ''' </summary>
    ''' <returns>SQL文</returns>
    ''' <remarks></remarks>
    Private Function fncSQL_SIIRE_指定日基準() As String

        ' Builds one SQL subquery that totals purchase quantity (KOSU), DKEI and UKEI per store
        ' (TENPO) and JAN into four buckets. Two aggregates with identical column lists are built:
        ' one over SITZM and one over IDOTZ. They are joined with UNION ALL and summed again per
        ' TENPO and JAN. The result is wrapped in parentheses with no alias, so the caller must
        ' place it in a FROM clause and name it. Every input comes from gudt検索条件 and form-level
        ' globals, so the string is rebuilt on each call.
        Dim strSQL As String = ""
        Dim strWITH01 As String
        Dim strWITH02 As String

        Dim int入庫期間_F As Integer
        Dim int入庫期間_T As Integer
        Dim int売上期間_F As Integer
        Dim int売上期間_T As Integer

        int入庫期間_F = 0
        int入庫期間_T = 0
        int売上期間_F = 0
        int売上期間_T = 0

        ' Buckets are numbered 0 to 3. Each bucket becomes three summed columns (SIRn_KOSU,
        ' SIRn_DKEI, SIRn_UKEI) in both source blocks and in the outer query.
        Dim int仕入0_F As Integer
        Dim int仕入0_T As Integer
        Dim int仕入1_F As Integer
        Dim int仕入1_T As Integer
        Dim int仕入2_F As Integer
        Dim int仕入2_T As Integer
        Dim int仕入3_F As Integer
        Dim int仕入3_T As Integer
        int仕入0_F = 0
        int仕入0_T = 0
        int仕入1_F = 0
        int仕入1_T = 0
        int仕入2_F = 0
        int仕入2_T = 0
        int仕入3_F = 0
        int仕入3_T = 0

        ' Each filter string starts empty, and an empty value adds nothing to the WHERE clause, so
        ' an unset condition simply does not filter.
        Dim str店 As String
        str店 = ""
        Dim str部門 As String
        str部門 = ""
        Dim str季節 As String
        str季節 = ""
        Dim str商品 As String
        str商品 = ""
        Dim str仕入先 As String
        str仕入先 = ""
        Dim str品番 As String
        str品番 = ""
        Dim str在庫区分 As String
        str在庫区分 = ""
        Dim str担当 As String
        str担当 = ""
        Dim strクラス As String
        strクラス = ""
        Dim strメーカー As String
        strメーカー = ""
        Dim strリポート As String
        strリポート = ""
        Dim strメーカー2 As String
        strメーカー2 = ""
        Dim str仕入先2 As String
        str仕入先2 = ""

        '開始日項目出力
        int入庫期間_F = gudt検索条件.int投入期間_F
        int入庫期間_T = gudt検索条件.int投入期間_T
        '取得日項目出力
        int売上期間_F = gudt検索条件.intSelect_F
        ' The intSelect_F to intSelect_T range becomes the outer S_DATE filter for both SITZM and
        ' IDOTZ, so no bucket can ever include a row outside this range, whatever its own end date
        ' is.
        int売上期間_T = gudt検索条件.intSelect_T
        ' Only the end date of each bucket is written into the SQL. The start of every bucket is
        ' the item's syh.MIN_SSDATE, so buckets with ascending end dates nest inside each other
        ' rather than split time into separate slices.
        int仕入0_F = gudt検索条件.intDate0_F
        int仕入0_T = gudt検索条件.intDate0_T
        int仕入1_F = gudt検索条件.intDate1_F
        int仕入1_T = gudt検索条件.intDate1_T
        int仕入2_F = gudt検索条件.intDate2_F
        int仕入2_T = gudt検索条件.intDate2_T
        int仕入3_F = gudt検索条件.intDate3_F
        int仕入3_T = gudt検索条件.intDate3_T
        'フリーコード 取得
        str店 = gudt検索条件.strTENPO
        ' These fragments are pasted into the SQL as they are, between the fixed conditions and
        ' GROUP BY, with nothing added around them. Each one must therefore be empty or a complete
        ' condition text starting with AND and ending in a line break. It may refer only to
        ' aliases present in the FROM list: A, syh and, when added, bmn.
        strメーカー = gudt検索条件.strMAKER
        str仕入先 = gudt検索条件.strSIIRE
        str季節 = gudt検索条件.strKISETU
        str部門 = gudt検索条件.strBUMON
        str品番 = gudt検索条件.strHINBAN
        str在庫区分 = gudt検索条件.strZKUBN
        str商品 = gudt検索条件.strSYOHN
        str担当 = gudt検索条件.strTANTO
        strクラス = gudt検索条件.strCLASS
        strリポート = gudt検索条件.strREPORT
        strメーカー2 = gudt検索条件.strMAKER2
        str仕入先2 = gudt検索条件.strSIIRE2

        ' First block: per-store, per-JAN bucket totals taken from SITZM, aliased A.
        strWITH01 = ""
        strWITH01 &= "SELECT                                                           " & vbCrLf
        strWITH01 &= "           A.TENPO                       AS  TENPO               " & vbCrLf
        strWITH01 &= "         , A.JAN                         AS  JAN                 " & vbCrLf
        strWITH01 &= "         , SUM(                                                  " & vbCrLf
        ' A row counts toward a bucket when its S_DATE lies from the item's MIN_SSDATE up to that
        ' bucket's end date, inclusive at both ends. For example, with MIN_SSDATE 100 and end
        ' dates 110, 120, 130 and 140, a row dated 115 is added to SIR1, SIR2 and SIR3 but not
        ' SIR0. A row dated before 100 is added to none of them. An end date below MIN_SSDATE
        ' makes BETWEEN false, so that bucket gets 0.
        strWITH01 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入0_T & vbCrLf
        ' NVL makes a null KOSU count as 0 for a matching row, so the CASE always yields a number.
        strWITH01 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strWITH01 &= "                ELSE  0                                          " & vbCrLf
        strWITH01 &= "             END                                                 " & vbCrLf
        strWITH01 &= "           )                             AS  SIR0_KOSU           " & vbCrLf
        strWITH01 &= "         , SUM(                                                  " & vbCrLf
        strWITH01 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入0_T & vbCrLf
        strWITH01 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strWITH01 &= "                ELSE  0                                          " & vbCrLf
        strWITH01 &= "             END                                                 " & vbCrLf
        strWITH01 &= "           )                             AS  SIR0_DKEI           " & vbCrLf
        strWITH01 &= "         , SUM(                                                  " & vbCrLf
        strWITH01 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入0_T & vbCrLf
        strWITH01 &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strWITH01 &= "                ELSE  0                                          " & vbCrLf
        strWITH01 &= "             END                                                 " & vbCrLf
        strWITH01 &= "           )                             AS  SIR0_UKEI           " & vbCrLf
        strWITH01 &= "         , SUM(                                                  " & vbCrLf
        ' Bucket 1 repeats the bucket 0 pattern with its own end date. Buckets 2 and 3 below
        ' differ only in the end date and column names.
        strWITH01 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入1_T & vbCrLf
        strWITH01 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strWITH01 &= "                ELSE  0                                          " & vbCrLf
        strWITH01 &= "             END                                                 " & vbCrLf
        strWITH01 &= "           )                             AS  SIR1_KOSU           " & vbCrLf
        strWITH01 &= "         , SUM(                                                  " & vbCrLf
        strWITH01 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入1_T & vbCrLf
        strWITH01 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strWITH01 &= "                ELSE  0                                          " & vbCrLf
        strWITH01 &= "             END                                                 " & vbCrLf
        strWITH01 &= "           )                             AS  SIR1_DKEI           " & vbCrLf
        strWITH01 &= "         , SUM(                                                  " & vbCrLf
        strWITH01 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入1_T & vbCrLf
        strWITH01 &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strWITH01 &= "                ELSE  0                                          " & vbCrLf
        strWITH01 &= "             END                                                 " & vbCrLf
        strWITH01 &= "           )                             AS  SIR1_UKEI           " & vbCrLf
        strWITH01 &= "         , SUM(                                                  " & vbCrLf
        strWITH01 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入2_T & vbCrLf
        strWITH01 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strWITH01 &= "                ELSE  0                                          " & vbCrLf
        strWITH01 &= "             END                                                 " & vbCrLf
        strWITH01 &= "           )                             AS  SIR2_KOSU           " & vbCrLf
        strWITH01 &= "         , SUM(                                                  " & vbCrLf
        strWITH01 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入2_T & vbCrLf
        strWITH01 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strWITH01 &= "                ELSE  0                                          " & vbCrLf
        strWITH01 &= "             END                                                 " & vbCrLf
        strWITH01 &= "           )                             AS  SIR2_DKEI           " & vbCrLf
        strWITH01 &= "         , SUM(                                                  " & vbCrLf
        strWITH01 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入2_T & vbCrLf
        strWITH01 &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strWITH01 &= "                ELSE  0                                          " & vbCrLf
        strWITH01 &= "             END                                                 " & vbCrLf
        strWITH01 &= "           )                             AS  SIR2_UKEI           " & vbCrLf
        strWITH01 &= "         , SUM(                                                  " & vbCrLf
        strWITH01 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入3_T & vbCrLf
        strWITH01 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strWITH01 &= "                ELSE  0                                          " & vbCrLf
        strWITH01 &= "             END                                                 " & vbCrLf
        strWITH01 &= "           )                             AS  SIR3_KOSU           " & vbCrLf
        strWITH01 &= "         , SUM(                                                  " & vbCrLf
        strWITH01 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入3_T & vbCrLf
        strWITH01 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strWITH01 &= "                ELSE  0                                          " & vbCrLf
        strWITH01 &= "             END                                                 " & vbCrLf
        strWITH01 &= "           )                             AS  SIR3_DKEI           " & vbCrLf
        strWITH01 &= "         , SUM(                                                  " & vbCrLf
        strWITH01 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入3_T & vbCrLf
        strWITH01 &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strWITH01 &= "                ELSE  0                                          " & vbCrLf
        strWITH01 &= "             END                                                 " & vbCrLf
        strWITH01 &= "           )                             AS  SIR3_UKEI           " & vbCrLf
        ' v_syohn() supplies the table expression inserted here under alias syh. Its MIN_SSDATE
        ' gives the lower bound of every bucket.
        strWITH01 &= "  FROM     SITZM A                                               " & vbCrLf
        strWITH01 &= "         , " & v_syohn() & " syh                                             " & vbCrLf

        ' When gblnBumonZkubnNot2 is True, only the BUMON table is added to FROM. Any condition
        ' using bmn has to arrive through the appended filter fragments, and the IDOTZ block
        ' repeats this same switch.
        If gblnBumonZkubnNot2 = True Then
            strWITH01 &= "     , BUMON bmn                                             " & vbCrLf
        End If
        strWITH01 &= "  WHERE                                                          " & vbCrLf
        ' gintIni会社 is concatenated as a bare number, so both source blocks are limited to the
        ' configured company.
        strWITH01 &= "           A.KAISYA     =   " & gintIni会社 & vbCrLf
        ' Both ends of the intSelect range are inclusive. The same range is repeated in the IDOTZ
        ' block, so both sources cover identical dates.
        strWITH01 &= "    AND    A.S_DATE     BETWEEN " & int売上期間_F & " AND " & int売上期間_T & vbCrLf
        ' Only rows whose DELDATE is 0 are aggregated.
        strWITH01 &= "    AND    A.DELDATE    =   0                                    " & vbCrLf

        ' SITZM accepts KUBN 1, 2, 3, 4, 11 and 12. This list differs from the IDOTZ list below,
        ' so the two blocks must not be merged into one list.
        strWITH01 &= "    AND    A.KUBN         IN (1, 2, 3, 4, 11, 12)                " & vbCrLf
        ' The fragments are appended in the same order as in the IDOTZ block. Each ends with its
        ' own line break, so GROUP BY starts on a new line.
        strWITH01 &= str店
        strWITH01 &= strメーカー
        strWITH01 &= str仕入先
        strWITH01 &= str季節
        strWITH01 &= str部門
        strWITH01 &= str品番
        strWITH01 &= str在庫区分
        strWITH01 &= str商品
        strWITH01 &= str担当
        strWITH01 &= strクラス
        strWITH01 &= strリポート
        ' Grouping by store and JAN gives at most one row per pair from SITZM. The outer query
        ' later merges it with the matching IDOTZ row.
        strWITH01 &= "  GROUP BY A.TENPO, A.JAN                                        " & vbCrLf



        ' Second block: the same twelve bucket columns in the same order, taken from IDOTZ. UNION
        ' ALL matches columns by position, so any column added or reordered here must also change
        ' in the SITZM block and in the outer SELECT.
        strWITH02 = ""
        strWITH02 &= "SELECT                                                           " & vbCrLf
        strWITH02 &= "           A.TENPO                     AS  TENPO                 " & vbCrLf
        strWITH02 &= "         , A.JAN                       AS  JAN                   " & vbCrLf
        strWITH02 &= "         , SUM(                                                  " & vbCrLf
        strWITH02 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入0_T & vbCrLf
        strWITH02 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strWITH02 &= "                ELSE  0                                          " & vbCrLf
        strWITH02 &= "             END                                                 " & vbCrLf
        strWITH02 &= "           )                             AS  SIR0_KOSU           " & vbCrLf
        strWITH02 &= "         , SUM(                                                  " & vbCrLf
        strWITH02 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入0_T & vbCrLf
        strWITH02 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strWITH02 &= "                ELSE  0                                          " & vbCrLf
        strWITH02 &= "             END                                                 " & vbCrLf
        strWITH02 &= "           )                             AS  SIR0_DKEI           " & vbCrLf
        strWITH02 &= "         , SUM(                                                  " & vbCrLf
        strWITH02 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入0_T & vbCrLf
        strWITH02 &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strWITH02 &= "                ELSE  0                                          " & vbCrLf
        strWITH02 &= "             END                                                 " & vbCrLf
        strWITH02 &= "           )                             AS  SIR0_UKEI           " & vbCrLf
        strWITH02 &= "         , SUM(                                                  " & vbCrLf
        strWITH02 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入1_T & vbCrLf
        strWITH02 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strWITH02 &= "                ELSE  0                                          " & vbCrLf
        strWITH02 &= "             END                                                 " & vbCrLf
        strWITH02 &= "           )                             AS  SIR1_KOSU           " & vbCrLf
        strWITH02 &= "         , SUM(                                                  " & vbCrLf
        strWITH02 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入1_T & vbCrLf
        strWITH02 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strWITH02 &= "                ELSE  0                                          " & vbCrLf
        strWITH02 &= "             END                                                 " & vbCrLf
        strWITH02 &= "           )                             AS  SIR1_DKEI           " & vbCrLf
        strWITH02 &= "         , SUM(                                                  " & vbCrLf
        strWITH02 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入1_T & vbCrLf
        strWITH02 &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strWITH02 &= "                ELSE  0                                          " & vbCrLf
        strWITH02 &= "             END                                                 " & vbCrLf
        strWITH02 &= "           )                             AS  SIR1_UKEI           " & vbCrLf
        strWITH02 &= "         , SUM(                                                  " & vbCrLf
        strWITH02 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入2_T & vbCrLf
        strWITH02 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strWITH02 &= "                ELSE  0                                          " & vbCrLf
        strWITH02 &= "             END                                                 " & vbCrLf
        strWITH02 &= "           )                             AS  SIR2_KOSU           " & vbCrLf
        strWITH02 &= "         , SUM(                                                  " & vbCrLf
        strWITH02 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入2_T & vbCrLf
        strWITH02 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strWITH02 &= "                ELSE  0                                          " & vbCrLf
        strWITH02 &= "             END                                                 " & vbCrLf
        strWITH02 &= "           )                             AS  SIR2_DKEI           " & vbCrLf
        strWITH02 &= "         , SUM(                                                  " & vbCrLf
        strWITH02 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入2_T & vbCrLf
        strWITH02 &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strWITH02 &= "                ELSE  0                                          " & vbCrLf
        strWITH02 &= "             END                                                 " & vbCrLf
        strWITH02 &= "           )                             AS  SIR2_UKEI           " & vbCrLf
        strWITH02 &= "         , SUM(                                                  " & vbCrLf
        strWITH02 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入3_T & vbCrLf
        strWITH02 &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strWITH02 &= "                ELSE  0                                          " & vbCrLf
        strWITH02 &= "             END                                                 " & vbCrLf
        strWITH02 &= "           )                             AS  SIR3_KOSU           " & vbCrLf
        strWITH02 &= "         , SUM(                                                  " & vbCrLf
        strWITH02 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入3_T & vbCrLf
        strWITH02 &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strWITH02 &= "                ELSE  0                                          " & vbCrLf
        strWITH02 &= "             END                                                 " & vbCrLf
        strWITH02 &= "           )                             AS  SIR3_DKEI           " & vbCrLf
        strWITH02 &= "         , SUM(                                                  " & vbCrLf
        strWITH02 &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE AND          " & int仕入3_T & vbCrLf
        strWITH02 &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strWITH02 &= "                ELSE  0                                          " & vbCrLf
        strWITH02 &= "             END                                                 " & vbCrLf
        strWITH02 &= "           )                             AS  SIR3_UKEI           " & vbCrLf
        ' IDOTZ replaces SITZM under the same alias A. This lets the shared filter fragments,
        ' which refer to A, apply to both blocks unchanged.
        strWITH02 &= "  FROM     IDOTZ A                                               " & vbCrLf
        strWITH02 &= "         , " & v_syohn() & " syh                                             " & vbCrLf
        If gblnBumonZkubnNot2 = True Then
            strWITH02 &= "     , BUMON bmn                                             " & vbCrLf
        End If
        strWITH02 &= "  WHERE                                                          " & vbCrLf
        strWITH02 &= "           A.KAISYA     =   " & gintIni会社 & vbCrLf
        strWITH02 &= "    AND    A.S_DATE     BETWEEN " & int売上期間_F & " AND " & int売上期間_T & vbCrLf
        strWITH02 &= "    AND    A.DELDATE    =   0                                    " & vbCrLf
        ' IDOTZ uses its own KUBN list (1, 2, 11, 12, 51), which includes 51 and excludes 3 and 4.
        strWITH02 &= "    AND    A.KUBN       IN (1, 2, 11, 12, 51)                    " & vbCrLf
        strWITH02 &= str店
        strWITH02 &= strメーカー
        strWITH02 &= str仕入先
        strWITH02 &= str季節
        strWITH02 &= str部門
        strWITH02 &= str品番
        strWITH02 &= str在庫区分
        strWITH02 &= str商品
        strWITH02 &= str担当
        strWITH02 &= strクラス
        strWITH02 &= strリポート
        strWITH02 &= "  GROUP BY A.TENPO, A.JAN                                        " & vbCrLf


        ' The outer query sums the two blocks again per TENPO and JAN. A store and JAN pair found
        ' in both SITZM and IDOTZ ends up as a single row.
        strSQL = ""
        strSQL &= "(                                                                " & vbCrLf
        strSQL &= "SELECT                                                           " & vbCrLf
        strSQL &= "           TENPO                         AS  TENPO               " & vbCrLf
        strSQL &= "         , JAN                           AS  JAN                 " & vbCrLf
        ' For example, SIR0_KOSU of 5 from SITZM and 3 from IDOTZ for the same store and JAN gives
        ' 8. A pair found in only one source keeps that source's value.
        strSQL &= "         , SUM(SIR0_KOSU)                AS  SIR0_KOSU           " & vbCrLf
        strSQL &= "         , SUM(SIR0_DKEI)                AS  SIR0_DKEI           " & vbCrLf
        strSQL &= "         , SUM(SIR0_UKEI)                AS  SIR0_UKEI           " & vbCrLf
        strSQL &= "         , SUM(SIR1_KOSU)                AS  SIR1_KOSU           " & vbCrLf
        strSQL &= "         , SUM(SIR1_DKEI)                AS  SIR1_DKEI           " & vbCrLf
        strSQL &= "         , SUM(SIR1_UKEI)                AS  SIR1_UKEI           " & vbCrLf
        strSQL &= "         , SUM(SIR2_KOSU)                AS  SIR2_KOSU           " & vbCrLf
        strSQL &= "         , SUM(SIR2_DKEI)                AS  SIR2_DKEI           " & vbCrLf
        strSQL &= "         , SUM(SIR2_UKEI)                AS  SIR2_UKEI           " & vbCrLf
        strSQL &= "         , SUM(SIR3_KOSU)                AS  SIR3_KOSU           " & vbCrLf
        strSQL &= "         , SUM(SIR3_DKEI)                AS  SIR3_DKEI           " & vbCrLf
        strSQL &= "         , SUM(SIR3_UKEI)                AS  SIR3_UKEI           " & vbCrLf
        strSQL &= "  FROM     (                                                     " & vbCrLf
        strSQL &= strWITH01
        ' UNION ALL keeps both rows even when a SITZM and an IDOTZ row are identical in every
        ' column. Plain UNION would drop one of them and undercount the totals.
        strSQL &= "UNION ALL                                                        " & vbCrLf
        strSQL &= strWITH02
        ' The inline view formed by the union has no alias and its columns are used unqualified.
        ' This relies on both blocks exposing exactly the same column names.
        strSQL &= "           )                                                     " & vbCrLf
        strSQL &= "  GROUP BY TENPO, JAN                                            " & vbCrLf
        ' The closing parenthesis matches the opening one at the start, so the whole query can be
        ' dropped in as a subquery. The caller supplies the alias.
        strSQL &= ")                                                                " & vbCrLf

        Return strSQL

    End Function

    ''' <summary>
    ''' SQL文生成 売変
    ''' </summary>
    ''' <returns>SQL文</returns>
    ''' <remarks></remarks>
    Private Function fncSQL_BAIHN() As String

        ' Builds a subquery giving, per JAN, the price-change (BAIHEN_ZAIHYO) values on the
        ' earliest and latest applied change dates in a period. A WITH clause first finds those
        ' two dates per JAN. A second stage reads the rows on each date and collapses them with
        ' MAX. The result is parenthesized with no alias, for use as an inline view by the caller.
        Dim strSQL As String
        strSQL = ""

        ' The period runs from int投入期間_F to int指定日, inclusive, and bounds only the search for the
        ' earliest and latest change dates.
        Dim int売変開始日 As Integer
        Dim int売変終了日 As Integer
        int売変開始日 = 0
        int売変終了日 = 0

        Dim str売変_Where As String
        str売変_Where = ""

        '開始日項目出力
        int売変開始日 = gudt検索条件.int投入期間_F
        '取得日項目出力
        int売変終了日 = gudt検索条件.int指定日

        'フリーコード検索条件
        If gudt検索条件.lstTenpo Is Nothing = False AndAlso gudt検索条件.lstTenpo.Count <> 0 Then
            ' The store condition is added only when lstTenpo has entries, because an empty list
            ' would produce IN(), which is not valid SQL. Codes are joined with commas and no
            ' quotes, so Cd values 1 and 5 give "AND bhn.TENPO IN(1,5)". Without this condition,
            ' rows from all stores are included.
            str売変_Where = "  AND  bhn.TENPO  IN(" & String.Join(",", gudt検索条件.lstTenpo.Select(Function(r) r.Cd)) & ")" & vbCrLf
        End If


        ' The whole WITH query sits inside parentheses so it can be used where a table name is
        ' expected.
        strSQL = ""
        strSQL &= "(                                                                " & vbCrLf
        ' old_new holds one row per JAN: the earliest (OLD_DATE) and latest (NEW_DATE) S_DATE
        ' among qualifying rows.
        strSQL &= "WITH  old_new  AS                                                " & vbCrLf
        strSQL &= "  (                                                              " & vbCrLf
        strSQL &= "    SELECT     bhn.JAN                   AS  JAN                 " & vbCrLf
        strSQL &= "             , MIN(bhn.S_DATE)           AS  OLD_DATE            " & vbCrLf
        strSQL &= "             , MAX(bhn.S_DATE)           AS  NEW_DATE            " & vbCrLf
        strSQL &= "      FROM     BAIHEN_ZAIHYO bhn                                 " & vbCrLf
        ' syh comes from v_syohn() and supplies MIN_SSDATE for the lower bound applied further
        ' down.
        strSQL &= "             , " & v_syohn() & " syh                                         " & vbCrLf
        strSQL &= "      WHERE    bhn.KAISYA        =   " & gintIni会社 & vbCrLf
        strSQL &= "        AND    bhn.S_DATE        BETWEEN " & int売変開始日 & " AND  " & int売変終了日 & vbCrLf
        ' Only rows with TEKIYO_FLAG 1 are considered, here and in both later branches, so the
        ' dates found and the rows read back use the same rule.
        strSQL &= "        AND    bhn.TEKIYO_FLAG   =   1                           " & vbCrLf
        ' The store filter refers to alias bhn, so every query block that appends it must keep
        ' BAIHEN_ZAIHYO aliased as bhn.
        strSQL &= str売変_Where
        strSQL &= "        AND    syh.KAISYA        =   " & gintIni会社 & vbCrLf

        ' When gintSyohnTenpoLock is 0, each change row is matched to syh by its own store.
        ' Otherwise every row is matched to the syh row with TENPO 0.
        If gintSyohnTenpoLock = 0 Then
            strSQL &= "    AND    syh.TENPO         =  bhn.TENPO                    " & vbCrLf
        Else
            strSQL &= "    AND    syh.TENPO         =  0                            " & vbCrLf
        End If
        ' A change dated before the item's MIN_SSDATE is ignored, even if it falls inside the
        ' requested period.
        strSQL &= "        AND    bhn.S_DATE        BETWEEN syh.MIN_SSDATE AND " & int売変終了日 & vbCrLf
        ' Grouping is by JAN alone, so OLD_DATE and NEW_DATE are the earliest and latest dates
        ' across all included stores, not per store.
        strSQL &= "      GROUP BY bhn.JAN                                           " & vbCrLf
        strSQL &= "  )                                                              " & vbCrLf
        ' Each JAN gets exactly one row from one old-date branch and one new-date branch. Each
        ' branch fills its own columns and puts 0 in the others, and MAX then picks the real
        ' value. This holds while prices and dates are not negative; a negative value would lose
        ' to the 0 placeholder.
        strSQL &= "SELECT     tmp.JAN                       AS  JAN                 " & vbCrLf
        strSQL &= "         , MAX(tmp.OLD_UKIN)             AS  BHN_OLD             " & vbCrLf
        strSQL &= "         , MAX(tmp.NEW_DATE)             AS  BHN_DATE            " & vbCrLf
        strSQL &= "         , MAX(tmp.NEW_UKIN)             AS  BHN_NEW             " & vbCrLf
        strSQL &= "  FROM     (                                                     " & vbCrLf
        ' Old-date branch: the OLD_UKIN of rows dated exactly on the JAN's OLD_DATE.
        strSQL &= "SELECT     bhn.JAN                       AS  JAN                 " & vbCrLf
        strSQL &= "         , NVL(bhn.OLD_UKIN,0)           AS  OLD_UKIN            " & vbCrLf
        strSQL &= "         , 0                             AS  NEW_UKIN            " & vbCrLf
        strSQL &= "         , 0                             AS  NEW_DATE            " & vbCrLf
        strSQL &= "  FROM     BAIHEN_ZAIHYO bhn                                     " & vbCrLf
        strSQL &= "         , old_new                                               " & vbCrLf
        strSQL &= "  WHERE    bhn.KAISYA        =   " & gintIni会社 & vbCrLf
        strSQL &= "    AND    bhn.JAN           =   old_new.JAN                     " & vbCrLf
        ' Rows are matched to old_new by JAN and exact date only. The syh and MIN_SSDATE
        ' conditions are not applied again here, so any applied row on that date in the selected
        ' stores counts. Several such rows (for example, from different stores) are reduced to
        ' their highest OLD_UKIN by the MAX above.
        strSQL &= "    AND    bhn.S_DATE        =   old_new.OLD_DATE                " & vbCrLf
        strSQL &= "    AND    bhn.TEKIYO_FLAG   =   1                               " & vbCrLf
        strSQL &= str売変_Where
        strSQL &= "UNION ALL                                                        " & vbCrLf
        ' New-date branch: the UKIN and date of rows on the JAN's NEW_DATE. For example, applied
        ' changes at 105 (OLD_UKIN 1000) and at 130 (UKIN 800) give BHN_OLD 1000, BHN_DATE 130 and
        ' BHN_NEW 800.
        strSQL &= "SELECT     bhn.JAN                       AS  JAN                 " & vbCrLf
        strSQL &= "         , 0                             AS  OLD_UKIN            " & vbCrLf
        strSQL &= "         , NVL(bhn.UKIN,0)               AS  NEW_UKIN            " & vbCrLf
        strSQL &= "         , bhn.S_DATE                    AS  NEW_DATE            " & vbCrLf
        strSQL &= "  FROM     BAIHEN_ZAIHYO bhn                                     " & vbCrLf
        strSQL &= "         , old_new                                               " & vbCrLf
        strSQL &= "  WHERE    bhn.KAISYA        =   " & gintIni会社 & vbCrLf
        strSQL &= "    AND    bhn.JAN           =   old_new.JAN                     " & vbCrLf
        ' When a JAN has only one change date in the period, OLD_DATE equals NEW_DATE, and both
        ' branches read the same row's OLD_UKIN and UKIN.
        strSQL &= "    AND    bhn.S_DATE        =   old_new.NEW_DATE                " & vbCrLf
        strSQL &= "    AND    bhn.TEKIYO_FLAG   =   1                               " & vbCrLf
        strSQL &= str売変_Where
        ' The union is aliased tmp, and the outer SELECT and GROUP BY depend on that alias.
        strSQL &= "           ) tmp                                                 " & vbCrLf
        strSQL &= "  GROUP BY tmp.JAN                                               " & vbCrLf
        strSQL &= ")                                                                " & vbCrLf

        ' The returned string contains no trailing alias, so the caller must add one after the
        ' closing parenthesis.
        Return strSQL

    End Function

#End Region


End Class
