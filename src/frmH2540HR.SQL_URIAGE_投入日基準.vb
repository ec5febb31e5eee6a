Partial Public Class frmH2540HR
    Inherits Form


#Region "メソッド"
    ''ＳＱＬ　：ＵＲＴＺＭ用
#Region "仕入数量（仕入売上）"
#Region "計算方法①/投入日基準"
#Region "売上"
    ''' <summary>
    ''' Builds and returns, without running it, a parenthesized Oracle SELECT over URTZM. It totals
    ''' KOSU, DKEI and URKEI for each TENPO and JAN pair, split into day windows counted from each
    ''' row's syh.MIN_SSDATE. All inputs come from the shared gudt検索条件 conditions, gintIni会社 and the
    ''' gblnBumonZkubnNot2 flag, so these must be set before the call. Each total is a SUM over a
    ''' CASE that passes a row's value only when S_DATE falls inside that total's window, so one
    ''' pass over the rows yields all twenty-four columns. The WHERE clause limits rows by company,
    ''' by the overall intSelect_F to intSelect_T range and by fixed codes, then appends the
    ''' prebuilt filter fragments as raw SQL text.
    ''' </summary>
    Private Function fncSQL_URIAGE_投入日基準() As String
        ' Day offsets, not calendar dates. Inside the SQL each is added to syh.MIN_SSDATE to mark
        ' one edge of a window, so 0 means the MIN_SSDATE day itself.
        Dim DATE0_F As Integer = 0
        Dim DATE0_T As Integer = 0
        Dim DATE1_F As Integer = 0
        Dim DATE1_T As Integer = 0
        Dim DATE2_F As Integer = 0
        Dim DATE2_T As Integer = 0
        Dim DATE3_F As Integer = 0
        Dim DATE3_T As Integer = 0
        ' Bounds of the overall period. They are compared directly with S_DATE, so they must use
        ' the same YYYYMMDD integer form that the offset windows are converted back into.
        Dim intSelect_F As Integer = 0
        Dim intSelect_T As Integer = 0

        Dim strSQL As String = ""
        ' Each variable holds a ready-made SQL fragment that is pasted verbatim after the KUBN
        ' condition. A fragment must therefore be empty or start with its own connector, such as
        ' AND, to keep the statement valid.
        Dim w_TENPO As String = ""
        Dim w_JAN As String = ""
        Dim w_MAKER As String = ""
        Dim w_SIIRE As String = ""
        Dim w_KISETU As String = ""
        Dim w_BUMON As String = ""
        Dim w_HINBAN As String = ""
        Dim W_ZKUBN As String = ""
        Dim W_SYOHN As String = ""
        Dim W_TANTO As String = ""
        Dim W_CLASS As String = ""
        Dim W_REPORT As String = ""
        Dim w_MAKER2 As String = ""
        Dim w_SIIRE2 As String = ""
        ' Every input is copied from gudt検索条件 at call time. Changing the structure later does not
        ' alter a string that has already been returned.
        intSelect_F = gudt検索条件.intSelect_F
        intSelect_T = gudt検索条件.intSelect_T
        DATE0_F = gudt検索条件.intDate0_F
        DATE0_T = gudt検索条件.intDate0_T
        DATE1_F = gudt検索条件.intDate1_F
        DATE1_T = gudt検索条件.intDate1_T
        DATE2_F = gudt検索条件.intDate2_F
        DATE2_T = gudt検索条件.intDate2_T
        DATE3_F = gudt検索条件.intDate3_F
        DATE3_T = gudt検索条件.intDate3_T
        w_TENPO = gudt検索条件.strTENPO
        w_MAKER = gudt検索条件.strMAKER
        w_SIIRE = gudt検索条件.strSIIRE
        w_KISETU = gudt検索条件.strKISETU
        w_BUMON = gudt検索条件.strBUMON
        w_HINBAN = gudt検索条件.strHINBAN
        W_ZKUBN = gudt検索条件.strZKUBN
        W_SYOHN = gudt検索条件.strSYOHN
        W_TANTO = gudt検索条件.strTANTO
        W_CLASS = gudt検索条件.strCLASS
        W_REPORT = gudt検索条件.strREPORT
        w_MAKER2 = gudt検索条件.strMAKER2
        w_SIIRE2 = gudt検索条件.strSIIRE2

        strSQL = ""
        ' This parenthesis is matched at the end, which turns the result into an inline view that
        ' a caller can place in a FROM clause. The vbCrLf breaks and padding spaces only lay out
        ' the text and have no effect on the SQL.
        strSQL = strSQL & "(                                                                " & vbCrLf
        strSQL = strSQL & "SELECT                                                           " & vbCrLf
        ' TENPO and JAN are the only grouping keys, so the result has one row for each TENPO and
        ' JAN pair that has at least one qualifying URTZM row.
        strSQL = strSQL & "           A.TENPO                       AS  TENPO               " & vbCrLf
        strSQL = strSQL & "         , A.JAN                         AS  JAN                 " & vbCrLf


        '''ＴＯＴＡＬ
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        ' Bucket 0 starts DATE0_F days after MIN_SSDATE and runs to intSelect_T. TO_DATE turns the
        ' YYYYMMDD number into a date, so adding days rolls over month and year ends; TO_CHAR and
        ' TO_NUMBER then turn it back into an 8-digit number to compare with S_DATE. For example,
        ' with DATE0_F = 3 and MIN_SSDATE on the 30th of a 30-day month, the start becomes the 3rd
        ' of the next month, not an invalid 33rd. A negative offset appears as "+ -n", which
        ' Oracle also accepts.
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE0_F & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                                     AND " & intSelect_T & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI0_KOSU           " & vbCrLf
        ' This column uses the same window as URI0_KOSU but sums DKEI. The three columns of a
        ' bucket must keep identical bounds, or their totals stop describing the same rows.
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE0_F & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                                     AND " & intSelect_T & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI0_DKEI           " & vbCrLf
        ' URKEI is returned under the alias URI0_UKEI, so callers must read the UKEI names rather
        ' than URKEI. NVL turns a null into 0, so a group whose values are all null still sums to
        ' 0 instead of null.
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE0_F & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                                     AND " & intSelect_T & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI0_UKEI           " & vbCrLf

        ' Buckets 1 to 3 are closed windows measured entirely from MIN_SSDATE, from DATEn_F to
        ' DATEn_T days after it, and BETWEEN includes both ends. With DATE1_F = 0 and DATE1_T = 6,
        ' the window covers seven days: MIN_SSDATE and the six days after it. If DATEn_F is
        ' greater than DATEn_T, BETWEEN matches no row and the bucket sums to 0.
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE1_F & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE1_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI1_KOSU           " & vbCrLf
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE1_F & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE1_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI1_DKEI           " & vbCrLf
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE1_F & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE1_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI1_UKEI           " & vbCrLf

        ' Bucket 2 repeats the same pattern with DATE2_F and DATE2_T. Nothing here orders the
        ' offsets, so whether this bucket overlaps bucket 1 depends only on the values supplied.
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE2_F & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE2_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI2_KOSU           " & vbCrLf
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE2_F & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE2_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI2_DKEI           " & vbCrLf
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE2_F & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE2_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI2_UKEI           " & vbCrLf

        ' Bucket 3 follows the same pattern with DATE3_F and DATE3_T. Its three columns must stay
        ' in step, just like the earlier buckets.
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE3_F & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE3_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI3_KOSU           " & vbCrLf
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE3_F & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE3_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI3_DKEI           " & vbCrLf
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE3_F & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE3_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI3_UKEI           " & vbCrLf

        ' The 90-series totals are cumulative: each one starts at MIN_SSDATE itself, with no
        ' offset. URI90 runs to intSelect_T, so it counts everything from MIN_SSDATE to the end of
        ' the selected period.
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        ' No TO_DATE round trip is needed here because no days are added. MIN_SSDATE is compared
        ' with S_DATE as the same YYYYMMDD number.
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL = strSQL & "                                     AND " & intSelect_T & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI90_KOSU          " & vbCrLf
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL = strSQL & "                                     AND " & intSelect_T & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI90_DKEI          " & vbCrLf
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL = strSQL & "                                     AND " & intSelect_T & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI90_UKEI          " & vbCrLf

        ' URI91 to URI93 reuse the end offsets DATE1_T, DATE2_T and DATE3_T but always start at
        ' MIN_SSDATE. Each one is therefore a running total up to the end of the matching bucket.
        ' With DATE1_F = 7 and DATE1_T = 13, URI1 covers days 7 to 13 after MIN_SSDATE, while
        ' URI91 covers days 0 to 13.
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE1_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI91_KOSU          " & vbCrLf
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE1_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI91_DKEI          " & vbCrLf
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE1_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI91_UKEI          " & vbCrLf

        ' This running total ends DATE2_T days after MIN_SSDATE. It contains every row counted in
        ' URI91 whenever DATE2_T is not smaller than DATE1_T.
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE2_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI92_KOSU          " & vbCrLf
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE2_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI92_DKEI          " & vbCrLf
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE2_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI92_UKEI          " & vbCrLf

        ' This running total ends DATE3_T days after MIN_SSDATE. Like URI92, it contains the
        ' earlier running totals only when DATE3_T is at least as large as their end offsets.
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE3_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI93_KOSU          " & vbCrLf
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE3_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI93_DKEI          " & vbCrLf
        strSQL = strSQL & "         , SUM(                                                  " & vbCrLf
        strSQL = strSQL & "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL = strSQL & "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & DATE3_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL = strSQL & "                THEN  NVL(A.URKEI,0)                             " & vbCrLf
        strSQL = strSQL & "                ELSE  0                                          " & vbCrLf
        strSQL = strSQL & "             END                                                 " & vbCrLf
        strSQL = strSQL & "           )                             AS  URI93_UKEI          " & vbCrLf


        ' URTZM supplies the rows being summed. Every KOSU, DKEI and URKEI value and every S_DATE
        ' test above reads from alias A.
        strSQL = strSQL & "  FROM     URTZM A                                               " & vbCrLf
        ' The text returned by v_syohn() is pasted in as a FROM source under the alias syh. It
        ' must provide MIN_SSDATE in YYYYMMDD numeric form, because every window above refers to
        ' it.
        strSQL = strSQL & "         , " & v_syohn() & " syh                                             " & vbCrLf
        ' BUMON joins the FROM list only when gblnBumonZkubnNot2 is True. The literal text adds no
        ' predicate on syh or bmn, so any condition that relates them to A has to come from the
        ' appended fragments; without one, each A row pairs with every syh and bmn row.
        If gblnBumonZkubnNot2 Then
            strSQL = strSQL & "     , BUMON bmn                                             " & vbCrLf
        End If

        strSQL = strSQL & "  WHERE                                                          " & vbCrLf
        ' gintIni会社 is written into the text as a literal number, so the returned SQL is tied to
        ' the company value held at build time.
        strSQL = strSQL & "           A.KAISYA     =   " & gintIni会社 & vbCrLf
        ' This outer range also clips every bucket. A row dated before intSelect_F is dropped even
        ' when it falls inside a MIN_SSDATE-based window. URI90, for example, really covers the
        ' later of MIN_SSDATE and intSelect_F through intSelect_T.
        strSQL = strSQL & "    AND    A.S_DATE     BETWEEN " & intSelect_F & " AND " & intSelect_T & vbCrLf
        ' Only rows whose DELDATE is 0 are counted.
        strSQL = strSQL & "    AND    A.DELDATE    =   0                                    " & vbCrLf
        ' Only rows with KUBN 1, 11, 2 or 12 are kept. Rows with any other code never reach the
        ' sums.
        strSQL = strSQL & "    AND    A.KUBN       IN(1, 11, 2, 12)                         " & vbCrLf

        ' The fragments are appended in this fixed order with nothing between them, so each must
        ' carry its own leading connector and spacing. Empty strings add nothing and leave the
        ' filter as written above. GROUP BY starts with spaces, so a fragment without a trailing
        ' line break still joins correctly.
        strSQL = strSQL & w_TENPO & w_MAKER & w_SIIRE & w_KISETU & w_BUMON & w_HINBAN & W_ZKUBN & W_SYOHN & W_TANTO & W_CLASS & W_REPORT

        ' syh.MIN_SSDATE appears only inside aggregated CASE expressions, so it does not need to
        ' be grouped. Each joined row is tested against its own MIN_SSDATE before being added to
        ' its TENPO and JAN group.
        strSQL = strSQL & "  GROUP BY A.TENPO, A.JAN                                        " & vbCrLf
        ' This closes the parenthesis opened at the start. No alias follows, so a caller that uses
        ' the result as an inline view supplies its own.
        strSQL = strSQL & ")                                                                " & vbCrLf
        ' Returns the text without executing it. The column names TENPO, JAN and the URI0 to URI3
        ' and URI90 to URI93 KOSU, DKEI and UKEI aliases form the contract that callers read.
        Return strSQL
    End Function
#End Region
#End Region

#End Region


#End Region
End Class
