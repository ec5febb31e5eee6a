' Builds one Oracle query that totals sales, stock and purchase quantities and amounts over four
' periods, per item number or per SKU. It runs the query on the shared connection and appends one
' row to gdtbMain for each result row that passes the filters, for printing. The period SQL
' fragments come from the 指定日基準 or 投入日基準 builder methods, chosen by gudt検索条件. The other filters,
' grouping and naming switches also come from gudt検索条件 and module-level flags. After reading, rows
' are dropped by a per-store stock filter and a sales-quantity filter. The rows that remain get
' display names, week titles, stock-day figures, sell-through rates rounded by the shared
' gobj共通4Out5in object, and price and profit columns. The method returns False only when executing
' the query throws; otherwise it returns True, even when no row is added.
Imports GrapeCity.Win.MultiRow
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Export.Pdf
Imports Oracle.DataAccess.Client

Partial Public Class frmH2540HR
    Inherits System.Windows.Forms.Form

#Region "印刷用"
    ''' <summary>
    ''' 対象データ取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fnc対象データ取得() As Boolean

        ' Cnt counts only rows that pass the filters and are added, so SEQ runs 1, 2, 3 and so on
        ' with no gaps left by skipped rows.
        Dim Cnt As Integer = 0
        Dim rdrTarget As OracleDataReader
        ' result is never set to False in this method; a query failure returns False directly from
        ' the Catch instead.
        Dim result As Boolean = True
        Dim cmdTarget As New OracleCommand
        Dim drwNew As DataRow

        ' decRate is scratch space shared by every rate calculation below, and each use overwrites
        ' it before passing it on.
        Dim decRate As Decimal

        ' The three period fragments are pasted verbatim into a FROM clause and joined
        ' USING(TENPO, JAN). Each must therefore be a parenthesised subquery that exposes TENPO
        ' and JAN along with its own URI, ZAI or SIR columns.
        Dim strSQL_URIAGE As String = ""
        Dim strSQL_ZAIKO As String = ""
        Dim strSQL_SIIRE As String = ""
        Dim strSQL_BAIHN As String = ""
        Dim strSQL As String = ""

        Dim strCLASS As String = ""
        Dim strHINBAN2 As String = ""
        Dim strTantoList As String
        Dim strMAKER2 As String
        Dim strSIIRE2 As String
        Dim strMEMO As String = ""

        decRate = 0

        ''２．一時テーブル作成
        If gudt検索条件.bln指定日基準 = True Then
            ' 指定日基準 takes the fragments built for fixed date ranges; the reading loop then sizes
            ' each period with Calc期間日数 from the same from/to values.
            strSQL_URIAGE = fncSQL_URIAGE_指定日基準()
            strSQL_ZAIKO = fncSQL_ZAIKO_指定日基準()
            strSQL_SIIRE = fncSQL_SIIRE_指定日基準()
            strSQL_BAIHN = fncSQL_BAIHN()
        Else
            ' Otherwise the 投入日基準 builders are used, and the loop recomputes the first period's
            ' day count for each row from that item's first date.
            strSQL_URIAGE = fncSQL_URIAGE_投入日基準()
            strSQL_ZAIKO = fncSQL_ZAIKO_投入日基準()
            strSQL_SIIRE = fncSQL_SIIRE_投入日基準()
            strSQL_BAIHN = fncSQL_BAIHN()
        End If
        ' These maker, supplier, person, class and item-number conditions are ready-made SQL text.
        ' They are appended unchanged inside the WHERE clause of V_SYOHN, after other conditions,
        ' so each must be empty or a complete condition beginning with AND.
        strMAKER2 = gudt検索条件.strMAKER2
        strSIIRE2 = gudt検索条件.strSIIRE2

        strTantoList = gudt検索条件.strTANTO

        strCLASS = gudt検索条件.strCLASS
        strHINBAN2 = gudt検索条件.strHINBAN2

        ''一時テーブル用SQL文作成

        'Main tblの抽出SQL作成
        strSQL = ""

        ' V_SYOHN holds product master rows with their department tax number and the item's first
        ' date, limited to items whose first date lies inside 投入期間.
        strSQL = strSQL & " WITH V_SYOHN AS (                                               " & vbCrLf
        strSQL = strSQL & " SELECT                                                          " & vbCrLf
        strSQL = strSQL & "   SYH.*                                                         " & vbCrLf
        strSQL = strSQL & "   , TARGET.MIN_SSDATE                                           " & vbCrLf
        ' The LEFT JOIN keeps products that have no BUMON row; their BUMONTAXNO is then NULL, and
        ' the grouped select replaces it with 1.
        strSQL = strSQL & "   , B.TAXNO AS BUMONTAXNO                                       " & vbCrLf
        strSQL = strSQL & " FROM                                                            " & vbCrLf
        strSQL = strSQL & "   SYOHN SYH                                                     " & vbCrLf
        strSQL = strSQL & "   LEFT JOIN BUMON B ON (B.KAISYA=SYH.KAISYA AND B.CD=SYH.BUMON) " & vbCrLf
        strSQL = strSQL & "   , (                                                           " & vbCrLf
        strSQL = strSQL & "     SELECT                                                      " & vbCrLf
        strSQL = strSQL & "       KAISYA                                                    " & vbCrLf
        strSQL = strSQL & "       , TENPO                                                   " & vbCrLf
        strSQL = strSQL & "       , CD                                                      " & vbCrLf
        ' The partition is KAISYA and CD, not TENPO, so MIN_SSDATE is the earliest SSDATE of that
        ' item code across all stores of the company, and every store row of the item carries the
        ' same first date.
        strSQL = strSQL & "       , MIN(                                                    " & vbCrLf
        strSQL = strSQL & "         CASE                                                    " & vbCrLf
        ' Mapping 0 and NULL to 99999999 stops missing dates from becoming the minimum. An item
        ' with no real date at all gets 99999999 and passes the period filter only if int投入期間_T
        ' reaches that value.
        strSQL = strSQL & "           WHEN SSDATE = 0                                       " & vbCrLf
        strSQL = strSQL & "           THEN 99999999                                         " & vbCrLf
        strSQL = strSQL & "           WHEN SSDATE IS NULL                                   " & vbCrLf
        strSQL = strSQL & "           THEN 99999999                                         " & vbCrLf
        strSQL = strSQL & "           ELSE SSDATE                                           " & vbCrLf
        strSQL = strSQL & "           END                                                   " & vbCrLf
        strSQL = strSQL & "       ) OVER (PARTITION BY KAISYA, CD) AS MIN_SSDATE            " & vbCrLf
        strSQL = strSQL & "     FROM                                                        " & vbCrLf
        strSQL = strSQL & "       SYOHN                                                     " & vbCrLf
        strSQL = strSQL & "     WHERE                                                       " & vbCrLf
        ' TARGET is limited by company only, so the store selection does not affect which stores
        ' contribute to the first date.
        strSQL = strSQL & "       KAISYA  = " & gintIni会社 & vbCrLf
        strSQL = strSQL & "   ) TARGET                                                      " & vbCrLf
        strSQL = strSQL & " WHERE                                                           " & vbCrLf
        strSQL = strSQL & "   SYH.KAISYA  =   " & gintIni会社 & vbCrLf
        ' A Nothing or empty lstTenpo adds no store condition, so every store is included.
        ' Otherwise the codes are joined into a list, for example codes 1, 3 and 5 give
        ' "IN(1,3,5)".
        If gudt検索条件.lstTenpo IsNot Nothing AndAlso gudt検索条件.lstTenpo.Count <> 0 Then
            strSQL = strSQL & "   AND SYH.TENPO  IN(" & String.Join(",", gudt検索条件.lstTenpo.Select(Function(z) CStr(z.Cd))) & ")" & vbCrLf
        End If
        strSQL = strSQL & strMAKER2
        strSQL = strSQL & strSIIRE2
        strSQL = strSQL & strTantoList
        strSQL = strSQL & strCLASS
        strSQL = strSQL & strHINBAN2
        ' TARGET has one row per SYOHN row. Matching on KAISYA, TENPO and CD pairs each product
        ' row with its own copy carrying the item-wide MIN_SSDATE, so rows are not multiplied.
        strSQL = strSQL & "   AND SYH.KAISYA = TARGET.KAISYA                                " & vbCrLf
        strSQL = strSQL & "   AND SYH.TENPO = TARGET.TENPO                                  " & vbCrLf
        strSQL = strSQL & "   AND SYH.CD = TARGET.CD                                        " & vbCrLf
        ' BETWEEN includes both ends and compares plain numbers, so the period bounds must use the
        ' same eight-digit form as SSDATE.
        strSQL = strSQL & "   AND TARGET.MIN_SSDATE BETWEEN " & gudt検索条件.int投入期間_F & " AND " & gudt検索条件.int投入期間_T & vbCrLf
        strSQL = strSQL & " ) " & vbCrLf

        ' The grouped query is wrapped as tmp2 so the ORDER BY at the end can name the output
        ' aliases.
        strSQL = strSQL & "SELECT                                                           " & vbCrLf
        strSQL = strSQL & "           tmp2.*                                                " & vbCrLf
        strSQL = strSQL & "  FROM                                                           " & vbCrLf
        strSQL = strSQL & "           (                                                     " & vbCrLf
        strSQL = strSQL & "SELECT                                                           " & vbCrLf

        ' The select list only starts with a column when bln品番単位 or blnSKU単位 is set. Each flag
        ' also adds its own GROUP BY and ORDER BY, so exactly one of them is expected to be set.
        If gudt検索条件.bln品番単位 Then
            strSQL = strSQL & "           NVL(syh.HINBAN,' ')                AS  HINBAN     " & vbCrLf
            strSQL = strSQL & "         , MAX(NVL(syh.NM,' '))               AS  HINBAN_NM  " & vbCrLf
            strSQL = strSQL & "         , MIN(NVL(syh.MIN_SSDATE,0))             AS  MIN_SSDATE     " & vbCrLf
            ' gintSwitchMakerSiire decides which of MAKER and SIIRE is a grouping key; the other
            ' is reduced with MAX. For example, with the value 0, an item number bought from
            ' suppliers 10 and 20 under one maker shows SIIRE 20.
            If gintSwitchMakerSiire = 0 Then
                strSQL = strSQL & "         , NVL(syh.MAKER,0)              AS  MAKER          " & vbCrLf
                strSQL = strSQL & "         , MAX(NVL(syh.SIIRE,0))              AS  SIIRE          " & vbCrLf
            Else
                strSQL = strSQL & "         , MAX(NVL(syh.MAKER,0))              AS  MAKER          " & vbCrLf
                strSQL = strSQL & "         , NVL(syh.SIIRE,0)              AS  SIIRE          " & vbCrLf
            End If
            strSQL = strSQL & "         , MAX(NVL(syh.DKIN,0))               AS  DKIN       " & vbCrLf
        End If
        ' At SKU level the groups are split further by colour and size text, and UKIN is added.
        ' The colour and size expressions chosen here must match the ones in the GROUP BY below.
        If gudt検索条件.blnSKU単位 Then
            strSQL = strSQL & "           NVL(syh.HINBAN,' ')                AS  HINBAN     " & vbCrLf
            strSQL = strSQL & "         , MAX(NVL(syh.NM,' '))               AS  HINBAN_NM     " & vbCrLf
            strSQL = strSQL & "         , MIN(NVL(syh.MIN_SSDATE,0))             AS  MIN_SSDATE     " & vbCrLf
            strSQL = strSQL & "         , MAX(NVL(syh.DKIN,0))               AS  DKIN       " & vbCrLf
            strSQL = strSQL & "         , MAX(NVL(syh.UKIN,0))               AS  UKIN       " & vbCrLf
            ' gblnColorNameType True takes the colour text stored on the product row; False looks
            ' the name up in SNAME through sn1 using COLONO. gblnSizeNameType does the same for
            ' size through sn2 and SIZENO.
            If gblnColorNameType = True Then
                strSQL = strSQL & "         , NVL(syh.COLOR,' ')        AS  COLOR      " & vbCrLf
            Else
                strSQL = strSQL & "         , NVL(sn1.NM,' ')           AS  COLOR      " & vbCrLf
            End If
            If gblnSizeNameType = True Then
                strSQL = strSQL & "         , NVL(syh.SSIZE,' ')        AS  SSIZE      " & vbCrLf
            Else
                strSQL = strSQL & "         , NVL(sn2.NM,' ')           AS  SSIZE      " & vbCrLf
            End If
            If gintSwitchMakerSiire = 0 Then
                strSQL = strSQL & "         , NVL(syh.MAKER,0)              AS  MAKER          " & vbCrLf
                strSQL = strSQL & "         , MAX(NVL(syh.SIIRE,0))              AS  SIIRE          " & vbCrLf
            Else
                strSQL = strSQL & "         , MAX(NVL(syh.MAKER,0))              AS  MAKER          " & vbCrLf
                strSQL = strSQL & "         , NVL(syh.SIIRE,0)              AS  SIIRE          " & vbCrLf
            End If
        End If
        ' Non-key attributes are the MAX over the product rows in the group, so if stores hold
        ' different codes the highest code is reported.
        strSQL = strSQL & "         , MAX(NVL(syh.BUMON,0))              AS  BUMON          " & vbCrLf
        strSQL = strSQL & "         , MAX(NVL(syh.KISETU,0))             AS  KISETU         " & vbCrLf
        strSQL = strSQL & "         , MAX(NVL(syh.TANTO,0))              AS  TANTO          " & vbCrLf
        strSQL = strSQL & "         , MAX(NVL(syh.CLASS,0))              AS  CLASS          " & vbCrLf
        strSQL = strSQL & "         , MAX(NVL(syh.REPOT,0))              AS  REPORT         " & vbCrLf
        '2019/09/20 売変前単価を追加
        strSQL = strSQL & "         , MAX(NVL(syh.TEIKA,0))              AS  BHN_OLD        " & vbCrLf
        ' Both new-price columns take the lowest unit price in the group, while BHN_OLD takes the
        ' highest TEIKA; the loop uses BHN_OLD and BHN_NEW.
        strSQL = strSQL & "         , MIN(NVL(syh.UKINS,0))              AS  BHN_NEWS       " & vbCrLf
        strSQL = strSQL & "         , MIN(NVL(syh.UKIN,0))               AS  BHN_NEW        " & vbCrLf
        ' TAXNO falls back to 1 when the department has no tax number, and the loop passes it to
        ' ExcludTax together with BHN_OLD.
        strSQL = strSQL & "         , MAX(NVL(syh.BUMONTAXNO,1))         AS  TAXNO          " & vbCrLf
        ' For each product row this finds the latest SDATE among BAISJ_M2 rows with the same
        ' company, store and JAN and DELDATE 0, then takes the latest across the group. It yields
        ' 0 when there is none, which tells the loop to leave BAIHENBI empty.
        strSQL = strSQL & "         , MAX(NVL(                                              " & vbCrLf
        strSQL = strSQL & "             ( SELECT                                            " & vbCrLf
        strSQL = strSQL & "                 MAX(BAISJ_M2.SDATE)                             " & vbCrLf
        strSQL = strSQL & "               FROM                                              " & vbCrLf
        strSQL = strSQL & "                 BAISJ_M2                                        " & vbCrLf
        strSQL = strSQL & "               WHERE                                             " & vbCrLf
        strSQL = strSQL & "                 BAISJ_M2.KAISYA = SYH.KAISYA                    " & vbCrLf
        strSQL = strSQL & "                 AND BAISJ_M2.TENPO = SYH.TENPO                  " & vbCrLf
        strSQL = strSQL & "                 AND BAISJ_M2.JAN = SYH.CD                       " & vbCrLf
        strSQL = strSQL & "                 AND BAISJ_M2.DELDATE = 0                        " & vbCrLf
        strSQL = strSQL & "             ), 0)) AS BHN_DATE                                  " & vbCrLf
        ' These sum the store-level period totals into each group. The loop pairs URI0–URI3 with
        ' ZAI0–ZAI3 for stock days, and URI90–URI93 with SIR0–SIR3 for sell-through rates.
        strSQL = strSQL & "         , SUM(NVL(tmp.URI0_KOSU,0))          AS  URI0_KOSU      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI0_DKEI,0))          AS  URI0_DKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI0_UKEI,0))          AS  URI0_UKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI1_KOSU,0))          AS  URI1_KOSU      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI1_DKEI,0))          AS  URI1_DKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI1_UKEI,0))          AS  URI1_UKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI2_KOSU,0))          AS  URI2_KOSU      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI2_DKEI,0))          AS  URI2_DKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI2_UKEI,0))          AS  URI2_UKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI3_KOSU,0))          AS  URI3_KOSU      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI3_DKEI,0))          AS  URI3_DKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI3_UKEI,0))          AS  URI3_UKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI90_KOSU,0))         AS  URI90_KOSU     " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI90_DKEI,0))         AS  URI90_DKEI     " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI90_UKEI,0))         AS  URI90_UKEI     " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI91_KOSU,0))         AS  URI91_KOSU     " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI91_DKEI,0))         AS  URI91_DKEI     " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI91_UKEI,0))         AS  URI91_UKEI     " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI92_KOSU,0))         AS  URI92_KOSU     " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI92_DKEI,0))         AS  URI92_DKEI     " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI92_UKEI,0))         AS  URI92_UKEI     " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI93_KOSU,0))         AS  URI93_KOSU     " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI93_DKEI,0))         AS  URI93_DKEI     " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.URI93_UKEI,0))         AS  URI93_UKEI     " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.ZAI0_KOSU,0))          AS  ZAI0_KOSU      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.ZAI0_DKEI,0))          AS  ZAI0_DKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.ZAI0_UKEI,0))          AS  ZAI0_UKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.ZAI1_KOSU,0))          AS  ZAI1_KOSU      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.ZAI1_DKEI,0))          AS  ZAI1_DKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.ZAI1_UKEI,0))          AS  ZAI1_UKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.ZAI2_KOSU,0))          AS  ZAI2_KOSU      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.ZAI2_DKEI,0))          AS  ZAI2_DKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.ZAI2_UKEI,0))          AS  ZAI2_UKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.ZAI3_KOSU,0))          AS  ZAI3_KOSU      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.ZAI3_DKEI,0))          AS  ZAI3_DKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.ZAI3_UKEI,0))          AS  ZAI3_UKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.SIR0_KOSU,0))          AS  SIR0_KOSU      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.SIR0_DKEI,0))          AS  SIR0_DKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.SIR0_UKEI,0))          AS  SIR0_UKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.SIR1_KOSU,0))          AS  SIR1_KOSU      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.SIR1_DKEI,0))          AS  SIR1_DKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.SIR1_UKEI,0))          AS  SIR1_UKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.SIR2_KOSU,0))          AS  SIR2_KOSU      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.SIR2_DKEI,0))          AS  SIR2_DKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.SIR2_UKEI,0))          AS  SIR2_UKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.SIR3_KOSU,0))          AS  SIR3_KOSU      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.SIR3_DKEI,0))          AS  SIR3_DKEI      " & vbCrLf
        strSQL = strSQL & "         , SUM(NVL(tmp.SIR3_UKEI,0))          AS  SIR3_UKEI      " & vbCrLf
        ' Adds one column per store in lstZaikoTenpo, named ZAIKO plus the store code, for example
        ' ZAIKO12 for store 12. Each sums ZAI0_KOSU only over rows of that store, and the loop
        ' reads the columns back by the same names.
        If gudt検索条件.lstZaikoTenpo IsNot Nothing Then
            For Each t As Tenpo In gudt検索条件.lstZaikoTenpo
                strSQL = strSQL & String.Format(" , SUM(CASE WHEN tmp.TENPO={0} THEN NVL(tmp.ZAI0_KOSU, 0) ELSE 0 END) AS ZAIKO{0} ", t.Cd)
            Next
        End If
        strSQL = strSQL & "  FROM                                                           " & vbCrLf
        strSQL = strSQL & "           (                                                     " & vbCrLf
        ' tmp has one row for each store and JAN pair that appears in any of the three period
        ' fragments.
        strSQL = strSQL & "SELECT                                                           " & vbCrLf
        strSQL = strSQL & "           TENPO                                                 " & vbCrLf
        strSQL = strSQL & "         , JAN                                                   " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI0_KOSU,0)               AS  URI0_KOSU      " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI0_DKEI,0)               AS  URI0_DKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI0_UKEI,0)               AS  URI0_UKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI1_KOSU,0)               AS  URI1_KOSU      " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI1_DKEI,0)               AS  URI1_DKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI1_UKEI,0)               AS  URI1_UKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI2_KOSU,0)               AS  URI2_KOSU      " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI2_DKEI,0)               AS  URI2_DKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI2_UKEI,0)               AS  URI2_UKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI3_KOSU,0)               AS  URI3_KOSU      " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI3_DKEI,0)               AS  URI3_DKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI3_UKEI,0)               AS  URI3_UKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI90_KOSU,0)              AS  URI90_KOSU     " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI90_DKEI,0)              AS  URI90_DKEI     " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI90_UKEI,0)              AS  URI90_UKEI     " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI91_KOSU,0)              AS  URI91_KOSU     " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI91_DKEI,0)              AS  URI91_DKEI     " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI91_UKEI,0)              AS  URI91_UKEI     " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI92_KOSU,0)              AS  URI92_KOSU     " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI92_DKEI,0)              AS  URI92_DKEI     " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI92_UKEI,0)              AS  URI92_UKEI     " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI93_KOSU,0)              AS  URI93_KOSU     " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI93_DKEI,0)              AS  URI93_DKEI     " & vbCrLf
        strSQL = strSQL & "         , NVL(uri.URI93_UKEI,0)              AS  URI93_UKEI     " & vbCrLf
        strSQL = strSQL & "         , NVL(zai.ZAI0_KOSU,0)               AS  ZAI0_KOSU      " & vbCrLf
        strSQL = strSQL & "         , NVL(zai.ZAI0_DKEI,0)               AS  ZAI0_DKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(zai.ZAI0_UKEI,0)               AS  ZAI0_UKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(zai.ZAI1_KOSU,0)               AS  ZAI1_KOSU      " & vbCrLf
        strSQL = strSQL & "         , NVL(zai.ZAI1_DKEI,0)               AS  ZAI1_DKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(zai.ZAI1_UKEI,0)               AS  ZAI1_UKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(zai.ZAI2_KOSU,0)               AS  ZAI2_KOSU      " & vbCrLf
        strSQL = strSQL & "         , NVL(zai.ZAI2_DKEI,0)               AS  ZAI2_DKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(zai.ZAI2_UKEI,0)               AS  ZAI2_UKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(zai.ZAI3_KOSU,0)               AS  ZAI3_KOSU      " & vbCrLf
        strSQL = strSQL & "         , NVL(zai.ZAI3_DKEI,0)               AS  ZAI3_DKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(zai.ZAI3_UKEI,0)               AS  ZAI3_UKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(sir.SIR0_KOSU,0)               AS  SIR0_KOSU      " & vbCrLf
        strSQL = strSQL & "         , NVL(sir.SIR0_DKEI,0)               AS  SIR0_DKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(sir.SIR0_UKEI,0)               AS  SIR0_UKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(sir.SIR1_KOSU,0)               AS  SIR1_KOSU      " & vbCrLf
        strSQL = strSQL & "         , NVL(sir.SIR1_DKEI,0)               AS  SIR1_DKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(sir.SIR1_UKEI,0)               AS  SIR1_UKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(sir.SIR2_KOSU,0)               AS  SIR2_KOSU      " & vbCrLf
        strSQL = strSQL & "         , NVL(sir.SIR2_DKEI,0)               AS  SIR2_DKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(sir.SIR2_UKEI,0)               AS  SIR2_UKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(sir.SIR3_KOSU,0)               AS  SIR3_KOSU      " & vbCrLf
        strSQL = strSQL & "         , NVL(sir.SIR3_DKEI,0)               AS  SIR3_DKEI      " & vbCrLf
        strSQL = strSQL & "         , NVL(sir.SIR3_UKEI,0)               AS  SIR3_UKEI      " & vbCrLf
        strSQL = strSQL & "  FROM                                                           " & vbCrLf
        ' The FULL OUTER JOINs keep a pair that appears in only one or two of the sales, stock and
        ' purchase fragments. The missing side's columns are NULL and NVL turns them into 0, so an
        ' item with stock but no sales gets URI0_KOSU 0.
        strSQL = strSQL & "           " & strSQL_URIAGE & "  uri                            " & vbCrLf
        strSQL = strSQL & "           FULL OUTER JOIN                                       " & vbCrLf
        strSQL = strSQL & "           " & strSQL_ZAIKO & "   zai  USING(TENPO, JAN)         " & vbCrLf
        strSQL = strSQL & "           FULL OUTER JOIN                                       " & vbCrLf
        strSQL = strSQL & "           " & strSQL_SIIRE & "   sir  USING(TENPO, JAN)         " & vbCrLf
        strSQL = strSQL & "           )      tmp                                            " & vbCrLf
        ' syh is joined through the WHERE clause as an inner join, so store and JAN pairs with no
        ' matching product row drop out. The select list reads MIN_SSDATE and BUMONTAXNO from syh,
        ' the columns defined in V_SYOHN above, so whatever v_syohn() returns must expose them.
        strSQL = strSQL & "         , " & v_syohn() & "  syh                                            " & vbCrLf
        ' SNAME is added only at SKU level and only for the names that are looked up, matching the
        ' choices made in the select list and the GROUP BY.
        If gudt検索条件.blnSKU単位 Then
            If gblnColorNameType = False Then
                strSQL = strSQL & "     , SNAME  sn1                                        " & vbCrLf
            End If
            If gblnSizeNameType = False Then
                strSQL = strSQL & "     , SNAME  sn2                                        " & vbCrLf
            End If
        End If
        strSQL = strSQL & "  WHERE                                                          " & vbCrLf
        strSQL = strSQL & "           syh.KAISYA  =   " & gintIni会社 & vbCrLf
        strSQL = strSQL & "    AND    syh.CD      =   tmp.JAN                               " & vbCrLf
        ' With gintSyohnTenpoLock 0, each store's figures match product rows of the same store.
        ' Any other value matches only product rows with TENPO 0, so one product row serves the
        ' figures of every store.
        If gintSyohnTenpoLock = 0 Then
            strSQL = strSQL & "    AND    syh.TENPO   =   tmp.TENPO                         " & vbCrLf
        Else
            strSQL = strSQL & "    AND    syh.TENPO   =   0                                 " & vbCrLf
        End If

        ' The (+) marks make sn1 and sn2 Oracle outer joins. Because SUB <> 0 is also marked, a
        ' COLONO or SIZENO of 0 finds no name and becomes ' ' through NVL, instead of removing the
        ' row.
        If gudt検索条件.blnSKU単位 Then
            If gblnColorNameType = False Then
                strSQL = strSQL & "    AND    sn1.KAISYA(+) =   " & gintIni会社 & vbCrLf
                strSQL = strSQL & "    AND    sn1.MAIN(+)   =   8                           " & vbCrLf
                strSQL = strSQL & "    AND    sn1.SUB(+)    =   syh.COLONO                  " & vbCrLf
                strSQL = strSQL & "    AND    sn1.SUB(+)    <>  0                           " & vbCrLf
            End If
            If gblnSizeNameType = False Then
                strSQL = strSQL & "    AND    sn2.KAISYA(+) =   " & gintIni会社 & vbCrLf
                strSQL = strSQL & "    AND    sn2.MAIN(+)   =   6                           " & vbCrLf
                strSQL = strSQL & "    AND    sn2.SUB(+)    =   syh.SIZENO                  " & vbCrLf
                strSQL = strSQL & "    AND    sn2.SUB(+)    <>  0                           " & vbCrLf
            End If
        End If

        ' The GROUP BY repeats the non-aggregated select expressions exactly, including NVL, which
        ' Oracle requires; changing one side alone makes the query fail.
        If gudt検索条件.bln品番単位 Then
            If gintSwitchMakerSiire = 0 Then
                strSQL = strSQL & "  GROUP BY NVL(syh.MAKER,0), NVL(syh.HINBAN,' ')                               " & vbCrLf
            Else
                strSQL = strSQL & "  GROUP BY NVL(syh.SIIRE,0), NVL(syh.HINBAN,' ')                               " & vbCrLf
            End If

        End If
        ' At SKU level the grouping key, item number, colour and size form the group. Colour and
        ' size use the same name-source switches as the select list.
        If gudt検索条件.blnSKU単位 Then
            If gintSwitchMakerSiire = 0 Then
                strSQL = strSQL & "  GROUP BY NVL(syh.MAKER,0), NVL(syh.HINBAN,' ')                               " & vbCrLf
            Else
                strSQL = strSQL & "  GROUP BY NVL(syh.SIIRE,0), NVL(syh.HINBAN,' ')                               " & vbCrLf
            End If
            If gblnColorNameType = True Then
                strSQL = strSQL & "         , NVL(syh.COLOR,' ') " & vbCrLf
            Else
                strSQL = strSQL & "         , NVL(sn1.NM,' ') " & vbCrLf
            End If
            If gblnSizeNameType = True Then
                strSQL = strSQL & "         , NVL(syh.SSIZE,' ') " & vbCrLf
            Else
                strSQL = strSQL & "         , NVL(sn2.NM,' ') " & vbCrLf
            End If
        End If

        strSQL = strSQL & "           )      tmp2                                           " & vbCrLf

        ' Sorting by item number first, then by the grouping key and at SKU level by colour and
        ' size, sets the order of the added rows and so of SEQ.
        If gudt検索条件.bln品番単位 Then
            If gintSwitchMakerSiire = 0 Then
                strSQL = strSQL & "  ORDER BY tmp2.HINBAN, tmp2.MAKER    　　                               " & vbCrLf
            Else
                strSQL = strSQL & "  ORDER BY tmp2.HINBAN, tmp2.SIIRE    　　                               " & vbCrLf
            End If
        End If
        If gudt検索条件.blnSKU単位 Then
            If gintSwitchMakerSiire = 0 Then
                strSQL = strSQL & "  ORDER BY tmp2.HINBAN, tmp2.MAKER, tmp2.COLOR, tmp2.SSIZE  　　       " & vbCrLf
            Else
                strSQL = strSQL & "  ORDER BY tmp2.HINBAN, tmp2.SIIRE, tmp2.COLOR, tmp2.SSIZE  　　       " & vbCrLf
            End If
        End If

        Dim sw As Stopwatch = Stopwatch.StartNew
        ''データの取得
        Try
            ' The query runs on the connection held by gobjCommDB. If that connection is not
            ' usable, ExecuteReader throws and the Catch handles it.
            With cmdTarget
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = gobjCommDB.mcnnMate
            End With
            rdrTarget = cmdTarget.ExecuteReader
        Catch ex As Exception
            ' On failure the error and the full SQL text are logged and False is returned before
            ' any row is added to gdtbMain.
            gobjCommDB.psbログ出力ERR(gstrPGMID, ",データ検索SQL 異常終了", Nothing)
            gobjCommDB.psbログ出力("SQL, " & strSQL)
            Return False
        End Try
        sw.Stop()

        sw.Restart()

        ' Each period defaults to 7 days. 指定日基準 replaces all four with the real length of each
        ' range, and 投入日基準 replaces the first period for each row inside the loop.
        Dim iWeek0日数 As Integer = 7
        Dim iWeek1日数 As Integer = 7
        Dim iWeek2日数 As Integer = 7
        Dim iWeek3日数 As Integer = 7
        If gudt検索条件.bln指定日基準 = True Then
            iWeek0日数 = Calc期間日数(gudt検索条件.intDate0_F, gudt検索条件.intDate0_T)
            iWeek1日数 = Calc期間日数(gudt検索条件.intDate1_F, gudt検索条件.intDate1_T)
            iWeek2日数 = Calc期間日数(gudt検索条件.intDate2_F, gudt検索条件.intDate2_T)
            iWeek3日数 = Calc期間日数(gudt検索条件.intDate3_F, gudt検索条件.intDate3_T)
        End If

        ''一時テーブル登録処理
        Cnt = 0
        ' This Try has only a Finally. An exception in the loop, such as a failed date conversion,
        ' reaches the caller after the reader is closed, and rows already added stay in gdtbMain.
        Try
        While (rdrTarget.Read)

            ' Convert.ToBoolean gives True for any nonzero total, so a row is skipped only when
            ' every listed store has zero stock. For example, stores 3 and 5 holding 0 and -2 keep
            ' the row.
            If gudt検索条件.lstZaikoTenpo IsNot Nothing AndAlso gudt検索条件.lstZaikoTenpo.Count <> 0 Then
                If gudt検索条件.lstZaikoTenpo.All(Function(z) Not Convert.ToBoolean(rdrTarget("ZAIKO" & z.Cd))) Then
                    Continue While
                End If
            End If

            '売上個数絞込
            If (gudt検索条件.intUriKosu_Sel = 1) Then
                ' With intUriKosu_Sel 1, the URI90 quantity must lie inside the inclusive range.
                ' With bounds 5 and 10, quantities 4 and 11 are skipped while 5 and 10 are kept.
                Select Case CDec(rdrTarget("URI90_KOSU"))
                    ''売上個数 条件戻り
                    Case Is < gudt検索条件.lngUriKosu_F
                        Continue While
                    Case Is > gudt検索条件.lngUriKosu_T
                        Continue While
                    Case Else
                        '何もしない
                End Select
            End If

            Cnt = Cnt + 1
            drwNew = gdtbMain.NewRow

            drwNew("SEQ") = Cnt
            ' The SQL turns a NULL item number into ' ', which Trim reduces to "", so both cases
            ' show C_NM_NG.
            If IsDBNull(rdrTarget("HINBAN")) = True OrElse Trim(rdrTarget("HINBAN")) = "" Then
                strMEMO = C_NM_NG
            Else
                strMEMO = Trim(rdrTarget("HINBAN"))
            End If
            drwNew("HINBAN") = strMEMO

            ' At item level JAN_NM is the name alone. At SKU level it is the name, then colour and
            ' size each preceded by a space, and a blank part still adds its space: name "A", no
            ' colour and size "M" give "A  M". The COLOR and SSIZE columns are filled only when
            ' the text is not blank.
            If gudt検索条件.bln品番単位 Then
                strMEMO = ""
                If IsDBNull(rdrTarget("HINBAN_NM")) = True OrElse Trim(rdrTarget("HINBAN_NM")) = "" Then
                    strMEMO = strMEMO & C_NM_NG
                Else
                    strMEMO = strMEMO & Trim(rdrTarget("HINBAN_NM"))
                End If
            Else
                If gudt検索条件.blnSKU単位 Then
                    strMEMO = ""
                    If IsDBNull(rdrTarget("HINBAN_NM")) = True OrElse Trim(rdrTarget("HINBAN_NM")) = "" Then
                        strMEMO = strMEMO & C_NM_NG
                    Else
                        strMEMO = strMEMO & Trim(rdrTarget("HINBAN_NM"))
                    End If

                    If IsDBNull(rdrTarget("COLOR")) = True OrElse Trim(rdrTarget("COLOR")) = "" Then
                        strMEMO = strMEMO & " "
                    Else
                        strMEMO = strMEMO & " " & Trim(rdrTarget("COLOR"))
                        drwNew("COLOR") = Trim(rdrTarget("COLOR"))
                    End If

                    If IsDBNull(rdrTarget("SSIZE")) = True OrElse Trim(rdrTarget("SSIZE")) = "" Then
                        strMEMO = strMEMO & " "
                    Else
                        strMEMO = strMEMO & " " & Trim(rdrTarget("SSIZE"))
                        drwNew("SSIZE") = Trim(rdrTarget("SSIZE"))
                    End If
                End If
            End If
            drwNew("JAN_NM") = strMEMO

            ' These CInt conversions rely on the SQL having replaced NULL codes with 0.
            drwNew("MAKER") = CInt(rdrTarget("MAKER"))
            drwNew("SIIRE") = CInt(rdrTarget("SIIRE"))
            drwNew("BUMON") = CInt(rdrTarget("BUMON"))
            drwNew("KISETU") = CInt(rdrTarget("KISETU"))
            drwNew("TANTO") = CInt(rdrTarget("TANTO"))
            drwNew("CLASS") = CInt(rdrTarget("CLASS"))
            drwNew("REPORT") = CInt(rdrTarget("REPORT"))

            ' The summary quantities take purchases from period 0, sales from the URI90 total and
            ' stock from period 0.
            drwNew("SIIRE_KOSU") = CDec(rdrTarget("SIR0_KOSU"))

            drwNew("URIAGE_KOSU") = CDec(rdrTarget("URI90_KOSU"))
            drwNew("ZAIKO_KOSU") = CDec(rdrTarget("ZAI0_KOSU"))

            ' The rate is URI90 sales per SIR0 purchase times 100; for example, 45 sold of 60
            ' bought gives 75. When purchases are 0 the branch is empty and SYOKARITU is not
            ' assigned.
            If CDec(rdrTarget("SIR0_KOSU")) = 0 Then
            Else
                decRate = CDec(rdrTarget("URI90_KOSU")) * 100 / CDec(rdrTarget("SIR0_KOSU"))
                ' gobj共通4Out5in is shared. Its inputs must be set and sub4Out5In called before
                ' mdecOutData is read, and the output must be read before the next calculation
                ' reuses the object.
                With gobj共通4Out5in
                    .mdecInData = decRate               '小数計算した率
                    .mintInType = 1
                    .mintInKETA = 1                         '少数点以下1位で四捨五入
                    .sub4Out5In()
                    drwNew("SYOKARITU") = .mdecOutData
                End With
            End If

            If gudt検索条件.bln指定日基準 Then
                '指定日基準の場合、タイトルは【当週 1週前 2週前 3週前】とする
                drwNew("WEEK0") = "当週"
                drwNew("WEEK1") = "1週前"
                drwNew("WEEK2") = "2週前"
                drwNew("WEEK3") = "3週前"
            Else
                '指定日基準でない場合、タイトルは【XX週間～ XX週目 XX週目 XX週目】とする
                drwNew("WEEK0") = (gudt検索条件.int開始週 + 3) & "週～"
                ' The titles count back from int開始週. With int開始週 2 they read 5週～, 4週目, 3週目, 2週目,
                ' so WEEK0 carries the highest week number.
                drwNew("WEEK1") = (gudt検索条件.int開始週 + 2) & "週目"
                drwNew("WEEK2") = (gudt検索条件.int開始週 + 1) & "週目"
                drwNew("WEEK3") = (gudt検索条件.int開始週 + 0) & "週目"
            End If

            ' Period quantities are copied unchanged; these same values feed the stock-day
            ' calculation below.
            drwNew("WEEK0_URIAGE") = CDec(rdrTarget("URI0_KOSU"))
            drwNew("WEEK1_URIAGE") = CDec(rdrTarget("URI1_KOSU"))
            drwNew("WEEK2_URIAGE") = CDec(rdrTarget("URI2_KOSU"))
            drwNew("WEEK3_URIAGE") = CDec(rdrTarget("URI3_KOSU"))
            drwNew("WEEK0_ZAIKO") = CDec(rdrTarget("ZAI0_KOSU"))
            drwNew("WEEK1_ZAIKO") = CDec(rdrTarget("ZAI1_KOSU"))
            drwNew("WEEK2_ZAIKO") = CDec(rdrTarget("ZAI2_KOSU"))
            drwNew("WEEK3_ZAIKO") = CDec(rdrTarget("ZAI3_KOSU"))

            ' Under 投入日基準 the first period starts intDate0_F days after the item's first date and
            ' runs through intSelect_T inclusive. If the start falls 10 days before intSelect_T,
            ' the count is 11. The value is recomputed for every row, and when neither date flag
            ' is set it stays 7.
            If gudt検索条件.bln投入日基準 Then
                ' Formatting the eight-digit number with "0000/00/00" gives slash-separated text
                ' for CDate. A first date of 0 or 99999999 does not form a valid date, so CDate
                ' throws.
                Dim dteWeek0開始日 As Date = CDate(Format(CInt(rdrTarget("MIN_SSDATE")), "0000/00/00")).AddDays(gudt検索条件.intDate0_F)
                Dim dteSelect_T As Date = CDate(Format(gudt検索条件.intSelect_T, "0000/00/00"))
                Dim td As TimeSpan = dteSelect_T.Subtract(dteWeek0開始日)
                iWeek0日数 = td.Days + 1
            End If

            ' Calc在庫日数 receives each period's stock, sales and day count; only the first period's
            ' day count can change from row to row.
            drwNew("WEEK0_ZAIKO_NISSU") = Calc在庫日数(CDec(rdrTarget("ZAI0_KOSU")), CDec(rdrTarget("URI0_KOSU")), iWeek0日数)
            drwNew("WEEK1_ZAIKO_NISSU") = Calc在庫日数(CDec(rdrTarget("ZAI1_KOSU")), CDec(rdrTarget("URI1_KOSU")), iWeek1日数)
            drwNew("WEEK2_ZAIKO_NISSU") = Calc在庫日数(CDec(rdrTarget("ZAI2_KOSU")), CDec(rdrTarget("URI2_KOSU")), iWeek2日数)
            drwNew("WEEK3_ZAIKO_NISSU") = Calc在庫日数(CDec(rdrTarget("ZAI3_KOSU")), CDec(rdrTarget("URI3_KOSU")), iWeek3日数)

            ' WEEK0_SYOKARITU repeats the URI90/SIR0 rate of SYOKARITU. The later weeks pair
            ' URI91–URI93 with SIR1–SIR3, and each is left unassigned when that period's purchases
            ' are 0.
            If CDec(rdrTarget("SIR0_KOSU")) = 0 Then
            Else
                decRate = CDec(rdrTarget("URI90_KOSU")) * 100 / CDec(rdrTarget("SIR0_KOSU"))
                With gobj共通4Out5in
                    .mdecInData = decRate               '小数計算した率
                    .mintInType = 1
                    .mintInKETA = 1                         '少数点以下1位で四捨五入
                    .sub4Out5In()
                    drwNew("WEEK0_SYOKARITU") = .mdecOutData
                End With
            End If

            If CDec(rdrTarget("SIR1_KOSU")) = 0 Then
            Else
                decRate = CDec(rdrTarget("URI91_KOSU")) * 100 / CDec(rdrTarget("SIR1_KOSU"))
                With gobj共通4Out5in
                    .mdecInData = decRate               '小数計算した率
                    .mintInType = 1
                    .mintInKETA = 1                         '少数点以下1位で四捨五入
                    .sub4Out5In()
                    drwNew("WEEK1_SYOKARITU") = .mdecOutData
                End With
            End If

            If CDec(rdrTarget("SIR2_KOSU")) = 0 Then
            Else
                decRate = CDec(rdrTarget("URI92_KOSU")) * 100 / CDec(rdrTarget("SIR2_KOSU"))
                With gobj共通4Out5in
                    .mdecInData = decRate               '小数計算した率
                    .mintInType = 1
                    .mintInKETA = 1                         '少数点以下1位で四捨五入
                    .sub4Out5In()
                    drwNew("WEEK2_SYOKARITU") = .mdecOutData
                End With
            End If

            If CDec(rdrTarget("SIR3_KOSU")) = 0 Then
            Else
                decRate = CDec(rdrTarget("URI93_KOSU")) * 100 / CDec(rdrTarget("SIR3_KOSU"))
                With gobj共通4Out5in
                    .mdecInData = decRate               '小数計算した率
                    .mintInType = 1
                    .mintInKETA = 1                         '少数点以下1位で四捨五入
                    .sub4Out5In()
                    drwNew("WEEK3_SYOKARITU") = .mdecOutData
                End With
            End If

            ' TONYUBI is the item's first date. ZAIRYU_NISSU counts days from that date to int指定日
            ' with DateDiff and does not add one, so dates 30 days apart give 30.
            drwNew("TONYUBI") = CDate(Format(CInt(rdrTarget("MIN_SSDATE")), "0000/00/00"))
            drwNew("ZAIRYU_NISSU") = DateDiff(DateInterval.Day, CDate(Format(CInt(rdrTarget("MIN_SSDATE")), "0000/00/00")), CDate(Format(gudt検索条件.int指定日, "0000/00/00")))

            ' DKIN is the highest cost price in the group, from the SQL's MAX.
            drwNew("DKIN") = CDec(rdrTarget("DKIN"))
            '2019/09/20 売変前単価を素単価に修正
            drwNew("TOSYO_UKIN") = ExcludTax(CDec(rdrTarget("BHN_OLD")), CInt(rdrTarget("TAXNO")))
            ' BAIHEN_UKIN is the lowest UKIN in the group, while TOSYO_UKIN above passes the
            ' highest TEIKA through ExcludTax with the group's TAXNO.
            drwNew("BAIHEN_UKIN") = CDec(rdrTarget("BHN_NEW"))
            ' BHN_DATE is 0 when no BAISJ_M2 row with DELDATE 0 exists, and BAIHENBI is then left
            ' unassigned.
            If CInt(rdrTarget("BHN_DATE")) <> 0 Then
                drwNew("BAIHENBI") = CDate(Format(CInt(rdrTarget("BHN_DATE")), "0000/00/00"))
            End If

            ' Sales amount and gross profit both use the URI90 totals. When
            ' gudtCommandData(1).mstrCommand trims to "1", ARARIEKI is forced to 0; otherwise UKEI
            ' 5000 and DKEI 3200 give 1800.
            drwNew("URIAGE_KINGAKU") = CDec(rdrTarget("URI90_UKEI"))
            If gudtCommandData(1).mstrCommand.Trim = "1" Then
                drwNew("ARARIEKI") = 0
            Else
                drwNew("ARARIEKI") = CDec(rdrTarget("URI90_UKEI")) - CDec(rdrTarget("URI90_DKEI"))
            End If

            ' Rows are appended to whatever gdtbMain already holds; this method does not clear it.
            gdtbMain.Rows.Add(drwNew)
        End While
        sw.Stop()

        Finally
        ' The reader is closed whether the loop ends normally or throws.
        If rdrTarget IsNot Nothing Then
            rdrTarget.Close()
        End If
        End Try

        ' The method only reaches this point when the query executed, so the value returned here
        ' is True.
        Return result
    End Function

#End Region

End Class
