' Builds SQL text for an Oracle-style database from the shared search conditions in gudt検索条件, and
' opens a master lookup dialog for this form. fncSQL_SIIRE_投入日基準 builds two grouped queries with
' identical column lists, one over SITZM and one over IDOTZ. It merges them with UNION ALL,
' re-totals them per TENPO and JAN into one parenthesized subquery string, and returns that string
' without running it. fncWhereReport turns the report-code lists into a WHERE fragment on
' syh.REPOT, passing every code through fncReportCodeValue so only plain digits reach the SQL.
' fnc検索ByMasterGet configures the shared gFrmMs_Get dialog, shows it modally and returns the
' chosen code, or -1 when nothing is chosen.
Imports System.Globalization
Imports GrapeCity.ActiveReports.Document
Imports H2540HR.ModH2540HR_Main

Partial Public Class frmH2540HR
    Inherits System.Windows.Forms.Form

    'v6.1.1 GEN.vs.REP パフォーマンス低下につき改善 Add START
    ''' <summary>
    ''' [SIIRE]関連SQL生成（投入日ベース）
    ''' </summary>
    ''' <returns>[SIIRE]関連SQL生成（投入日ベース）</returns>
    ''' <remarks></remarks>
    Private Function fncSQL_SIIRE_投入日基準() As String

        Dim intDate0_F As Integer          '開始日付
        Dim intDate0_T As Integer          '終了日付
        Dim intDate1_F As Integer          '開始日付
        Dim intDate1_T As Integer          '終了日付
        Dim intDate2_F As Integer          '開始日付
        Dim intDate2_T As Integer          '終了日付
        Dim intDate3_F As Integer          '開始日付
        Dim intDate3_T As Integer          '終了日付
        Dim intTOUKEI_S As Integer         '投入期間_開始
        Dim intTOUKEI_E As Integer         '投入期間_終了
        Dim intSelect_F As Integer         '抽出対象開始日
        Dim intSelect_T As Integer         '抽出対象終了日
        Dim strTENPO As String          '店舗範囲（SQL編集用）
        Dim strMAKER As String          'ﾒｰｶｰ範囲（SQL編集用）
        Dim strSIIRE As String          '仕入先範囲（SQL編集用）
        Dim strKISETU As String         '季節範囲（SQL編集用）
        Dim strBUMON As String          '部門範囲（SQL編集用）
        Dim strHINBAN As String         '品番範囲（SQL編集用）
        Dim strZKUBN As String         '在庫区分範囲（SQL編集用）
        Dim strSYOHN_H As String
        Dim strTANTO As String
        Dim strClass As String
        Dim strREPORT As String
        Dim strMaker2 As String
        Dim strSiire2 As String

        Dim strSQL As String            ''SQL分
        Dim strSITZM As String      ''[SITZM]のSQL分編集用

        Dim strIDOTZ As String            ''[IDOTZ]のSQL分編集用

        strSITZM = ""
        strIDOTZ = ""

        intDate0_F = 0
        intDate0_T = 0
        intDate1_F = 0
        intDate1_T = 0
        intDate2_F = 0
        intDate2_T = 0
        intDate3_F = 0
        intDate3_T = 0
        intSelect_F = 0
        intSelect_T = 0
        intTOUKEI_S = 0
        intTOUKEI_E = 0
        strTENPO = ""
        strMAKER = ""
        strSIIRE = ""
        strKISETU = ""
        strBUMON = ""
        strHINBAN = ""
        strZKUBN = ""
        strSYOHN_H = ""
        strTANTO = ""
        strClass = ""
        strREPORT = ""
        strMaker2 = ""
        strSiire2 = ""


        ' Every input below is read from the shared gudt検索条件, so that structure must be filled in
        ' before this function is called. The function itself writes nothing back to it.
        intTOUKEI_S = gudt検索条件.int投入期間_F
        intTOUKEI_E = gudt検索条件.int投入期間_T

        intSelect_F = gudt検索条件.intSelect_F
        intSelect_T = gudt検索条件.intSelect_T

        intDate0_F = gudt検索条件.intDate0_F
        intDate0_T = gudt検索条件.intDate0_T

        intDate1_F = gudt検索条件.intDate1_F
        intDate1_T = gudt検索条件.intDate1_T

        intDate2_F = gudt検索条件.intDate2_F
        intDate2_T = gudt検索条件.intDate2_T

        intDate3_F = gudt検索条件.intDate3_F
        intDate3_T = gudt検索条件.intDate3_T

        ' These range strings are pasted verbatim into both WHERE clauses right after a line that
        ' ends in vbCrLf. Each must therefore be either empty or a complete fragment that starts
        ' with its own connective such as AND, and it may refer only to the aliases A, syh and,
        ' when present, bmn.
        strTENPO = gudt検索条件.strTENPO    '店舗範囲（SQL編集用）
        strMAKER = gudt検索条件.strMAKER    'ﾒｰｶｰ範囲（SQL編集用）
        strSIIRE = gudt検索条件.strSIIRE    '仕入先範囲（SQL編集用）
        strKISETU = gudt検索条件.strKISETU   '季節範囲（SQL編集用）
        strBUMON = gudt検索条件.strBUMON    '部門範囲（SQL編集用）
        strHINBAN = gudt検索条件.strHINBAN   '品番範囲（SQL編集用）
        strZKUBN = gudt検索条件.strZKUBN  '在庫区分範囲（SQL編集用）

        strSYOHN_H = gudt検索条件.strSYOHN     '商品条件（SQL編集用）'#4367
        strTANTO = gudt検索条件.strTANTO      '担当者条件（SQL編集用）
        strClass = gudt検索条件.strCLASS
        strREPORT = gudt検索条件.strREPORT

        strMaker2 = gudt検索条件.strMAKER2
        strSiire2 = gudt検索条件.strSIIRE2

        '-------------------------------------------------------------
        '       [SIZM]
        '-------------------------------------------------------------
        strSQL = ""
        ' Each SIRn column sums one measure (KOSU, DKEI or UKEI) over a window that starts at
        ' syh.MIN_SSDATE. SIR0 runs up to intSelect_T, while SIR1 to SIR3 run up to MIN_SSDATE
        ' plus intDate1_T, intDate2_T or intDate3_T days. The windows are cumulative rather than
        ' disjoint, so a row inside SIR1 also counts toward SIR0 whenever its date is within
        ' intSelect_T.
        strSQL &= "SELECT                                                           " & vbCrLf
        strSQL &= "           A.TENPO                       AS  TENPO               " & vbCrLf
        strSQL &= "         , A.JAN                         AS  JAN                 " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        ' S_DATE and MIN_SSDATE are compared as numbers here, which only orders correctly because
        ' both hold YYYYMMDD values. That format is also what the TO_DATE calls below assume.
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND " & intSelect_T & vbCrLf
        ' NVL turns a NULL KOSU into 0 so it cannot null out the SUM. Rows outside the window
        ' contribute 0 rather than being filtered out, which lets one pass fill all twelve
        ' columns.
        strSQL &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR0_KOSU           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND " & intSelect_T & vbCrLf
        strSQL &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR0_DKEI           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND " & intSelect_T & vbCrLf
        strSQL &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR0_UKEI           " & vbCrLf

        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        ' The window end is computed as a real date: the YYYYMMDD number is converted to a date,
        ' the day count is added, and the result is turned back into a number. For example, a
        ' MIN_SSDATE ending in 0125 plus 14 gives a value ending in 0208. Plain integer addition
        ' would give an impossible 0139.
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate1_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR1_KOSU           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate1_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR1_DKEI           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate1_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR1_UKEI           " & vbCrLf

        ' This block is the same as the SIR1 block except that intDate2_T sets the window length.
        ' The alias suffixes must stay in step with the outer SUM list further down.
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate2_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR2_KOSU           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate2_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR2_DKEI           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate2_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR2_UKEI           " & vbCrLf

        ' This block uses intDate3_T as the day offset. If the offset is larger than the span up
        ' to intSelect_T, the WHERE filter on S_DATE caps the window anyway.
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate3_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR3_KOSU           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate3_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR3_DKEI           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate3_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR3_UKEI           " & vbCrLf
        'v7.0 資材修正 Upd
        strSQL &= "  FROM     SITZM A                                               " & vbCrLf
        ' The v_syohn() result is given the alias syh, and every window bound reads syh.MIN_SSDATE
        ' from it. No literal condition here ties A to syh or to bmn, so any such join condition
        ' has to come in through the appended range fragments.
        strSQL &= "         , " & v_syohn() & " syh                                             " & vbCrLf
        ' BUMON is added to the FROM list only when gblnBumonZkubnNot2 is True. Any fragment that
        ' mentions bmn must be produced under the same flag, or the alias will not exist.
        If gblnBumonZkubnNot2 = True Then
            strSQL &= "     , BUMON bmn                                             " & vbCrLf
        End If

        strSQL &= "  WHERE                                                          " & vbCrLf
        ' The company code and both select dates are inserted as numeric literals, not bind
        ' parameters. The generated text therefore differs for every combination of search values.
        strSQL &= "           A.KAISYA     =   " & gintIni会社 & vbCrLf
        ' This outer filter bounds every SUM column. Rows earlier than intSelect_F never count,
        ' even when MIN_SSDATE is earlier, and no window can extend past intSelect_T.
        strSQL &= "    AND    A.S_DATE     BETWEEN " & intSelect_F & " AND " & intSelect_T & vbCrLf
        ' Only rows whose DELDATE is 0 are read. For this branch the KUBN list that follows is 1,
        ' 2, 3, 4, 11 and 12, which differs from the list used for the IDOTZ branch.
        strSQL &= "    AND    A.DELDATE    =   0                                    " & vbCrLf
        'v6.0.0-3 1行追加
        strSQL &= "    AND    A.KUBN         IN (1, 2, 3, 4, 11, 12)                " & vbCrLf

        ' The eleven fragments are appended in a fixed order with nothing in between. An empty
        ' fragment simply adds nothing, so any subset of conditions can be switched off by leaving
        ' its string empty.
        strSQL &= strTENPO & strMAKER & strSIIRE & strKISETU & strBUMON & strHINBAN & strZKUBN & strSYOHN_H & strTANTO & strClass & strREPORT

        ' Grouping by TENPO and JAN gives one row per pair for this table. The same pair can still
        ' appear again from the IDOTZ branch, and the outer query below merges the two.
        strSQL &= "  GROUP BY A.TENPO, A.JAN                                        " & vbCrLf
        ' The finished branch is saved because strSQL is cleared and reused for the IDOTZ branch.
        strSITZM = strSQL


        '-------------------------------------------------------------
        '       [IDOTZ]
        '-------------------------------------------------------------
        strSQL = ""
        ' This branch must produce exactly the same columns, in the same order and with the same
        ' aliases, as the SITZM branch. UNION ALL pairs the columns by position, not by name.
        strSQL &= "SELECT                                                           " & vbCrLf
        strSQL &= "           A.TENPO                     AS  TENPO                 " & vbCrLf
        strSQL &= "         , A.JAN                       AS  JAN                   " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND " & intSelect_T & vbCrLf
        strSQL &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR0_KOSU           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND " & intSelect_T & vbCrLf
        strSQL &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR0_DKEI           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND " & intSelect_T & vbCrLf
        strSQL &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR0_UKEI           " & vbCrLf

        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate1_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR1_KOSU           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate1_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR1_DKEI           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate1_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR1_UKEI           " & vbCrLf

        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate2_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR2_KOSU           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate2_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR2_DKEI           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate2_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR2_UKEI           " & vbCrLf

        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate3_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.KOSU,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR3_KOSU           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate3_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.DKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR3_DKEI           " & vbCrLf
        strSQL &= "         , SUM(                                                  " & vbCrLf
        strSQL &= "             CASE WHEN  A.S_DATE BETWEEN syh.MIN_SSDATE" & vbCrLf
        strSQL &= "                                     AND TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & intDate3_T & ", 'YYYYMMDD'), '99999999')" & vbCrLf
        strSQL &= "                THEN  NVL(A.UKEI,0)                              " & vbCrLf
        strSQL &= "                ELSE  0                                          " & vbCrLf
        strSQL &= "             END                                                 " & vbCrLf
        strSQL &= "           )                             AS  SIR3_UKEI           " & vbCrLf

        'v7.0 資材修正 Upd
        strSQL &= "  FROM     IDOTZ A                                               " & vbCrLf
        ' The same v_syohn() call and syh alias are used as in the SITZM branch, so both branches
        ' measure their windows from the same MIN_SSDATE definition.
        strSQL &= "         , " & v_syohn() & " syh                                             " & vbCrLf
        'v6.0 部門残区分対応 Add
        If gblnBumonZkubnNot2 = True Then
            strSQL &= "     , BUMON bmn                                             " & vbCrLf
        End If

        strSQL &= "  WHERE                                                          " & vbCrLf
        strSQL &= "           A.KAISYA     =   " & gintIni会社 & vbCrLf
        strSQL &= "    AND    A.S_DATE     BETWEEN " & intSelect_F & " AND " & intSelect_T & vbCrLf
        strSQL &= "    AND    A.DELDATE    =   0                                    " & vbCrLf
        ' The only filter difference from the SITZM branch is this KUBN list: 1, 2, 11, 12 and 51.
        ' The appended fragments that follow are the same strings as before.
        strSQL &= "    AND    A.KUBN       IN (1, 2, 11, 12, 51)                    " & vbCrLf

        ' Both branches share the same fragment strings. A fragment that names a column found in
        ' only one of the tables will break only that branch.
        strSQL &= strTENPO & strMAKER & strSIIRE & strKISETU & strBUMON & strHINBAN & strZKUBN & strSYOHN_H & strTANTO & strClass & strREPORT
        strSQL &= "  GROUP BY A.TENPO, A.JAN                                        " & vbCrLf
        ' The IDOTZ branch is saved, and strSQL is then reused to build the combined query.
        strIDOTZ = strSQL
        '-------------------------------------------------------------

        strSQL = ""
        ' The whole result is wrapped in parentheses with no alias, so it can be dropped in as an
        ' inline view. The caller supplies any alias it needs.
        strSQL &= "(                                                                " & vbCrLf
        strSQL &= "SELECT                                                           " & vbCrLf
        strSQL &= "           TENPO                         AS  TENPO               " & vbCrLf
        strSQL &= "         , JAN                           AS  JAN                 " & vbCrLf
        ' The columns are summed again because one TENPO and JAN pair can come from both branches.
        ' For example, SIR1_KOSU of 10 from SITZM and 3 from IDOTZ becomes 13.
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
        strSQL &= strSITZM
        ' UNION ALL keeps rows that happen to be identical in both branches. Plain UNION would
        ' collapse such duplicates, and their quantities would be lost before the outer SUM.
        strSQL &= "UNION ALL                                                        " & vbCrLf
        strSQL &= strIDOTZ
        strSQL &= "           )                                                     " & vbCrLf
        strSQL &= "  GROUP BY TENPO, JAN                                            " & vbCrLf
        strSQL &= ")                                                                " & vbCrLf

        ' Only the text is returned; nothing is executed here. The caller is responsible for
        ' placing it and running it.
        fncSQL_SIIRE_投入日基準 = strSQL

    End Function
    'v6.1.1 GEN.vs.REP パフォーマンス低下につき改善 Add END

    Private Function fncWhereReport() As String
        ' strWCode holds the comma-separated items of one entry, and strWCodePart holds the two
        ' ends of a hyphen range. strWCodeF collects single codes, and strWCodeH collects the
        ' OR-joined BETWEEN terms.
        Dim strWCode() As String
        Dim strWCodePart() As String
        Dim strWCodeF As String
        Dim strWCodeH As String

        Dim strSQL As String
        Dim intJ As Integer
        Dim intI As Integer

        strSQL = ""
        strWCodeF = ""
        strWCodeH = ""
        ' The first pass gathers only the single codes, so they end up together in one IN list.
        ' strReportCode must not be Nothing, because its Length is read here.
        For intI = 0 To gudt検索条件.strReportCode.Length - 1
            ' Each array entry can itself hold several comma-separated items. An empty item, as in
            ' "1,,2", reaches fncReportCodeValue as an empty string, and Long.Parse throws
            ' FormatException.
            strWCode = Split(gudt検索条件.strReportCode(intI), ",")
            For intJ = 0 To strWCode.Length - 1
                ' InStr returns 0 when no hyphen is present, so only plain codes are handled in
                ' this pass. Any item containing a hyphen, including one like "-5", is left for
                ' the range pass.
                If InStr(strWCode(intJ), "-") = 0 Then
                    '「-」が存在しない場合
                    If strWCodeF <> "" Then strWCodeF = strWCodeF & ","
                    ' A comma is added before every code except the first. For example, the items
                    ' 1 and 8 produce "1,8".
                    strWCodeF = strWCodeF & fncReportCodeValue(strWCode(intJ))
                Else
                    '「-」が存在する場合
                End If
            Next
        Next


        ' The second pass rescans the same entries and keeps only the hyphen items, so that all
        ' range terms come after the IN list.
        For intI = 0 To gudt検索条件.strReportCode.Length - 1
            strWCode = Split(gudt検索条件.strReportCode(intI), ",")
            For intJ = 0 To strWCode.Length - 1
                If InStr(strWCode(intJ), "-") <> 0 Then
                    '「-」が存在する場合
                    If strWCodeH <> "" Then strWCodeH = strWCodeH & " OR "
                    ' Only the first two pieces of the split are used, so "3-5-7" becomes BETWEEN
                    ' 3 AND 5. For "-5" the first piece is empty, and fncReportCodeValue throws
                    ' FormatException.
                    strWCodePart = Split(strWCode(intJ), "-")
                    ' Each range becomes one parenthesized BETWEEN term on syh.REPOT. The terms
                    ' are joined by OR, so a code matches if it falls in any of the ranges.
                    strWCodeH = strWCodeH & "(syh.REPOT BETWEEN " & fncReportCodeValue(strWCodePart(0)) & " AND " & fncReportCodeValue(strWCodePart(1)) & ")"
                Else
                    '「-」が存在しない場合
                End If
            Next
        Next

        ' The fragment starts with AND and uses alias syh, so it fits only after an existing WHERE
        ' condition in a query that has syh in its FROM list. For example, {"1,3-5", "8"} gives "
        ' AND  (  syh.REPOT IN(1,8) OR (syh.REPOT BETWEEN 3 AND 5) )".
        strSQL = "  AND  ( "
        If strWCodeF <> "" Then
            strSQL = strSQL & " syh.REPOT IN(" & strWCodeF & ")"
        End If
        If strWCodeH <> "" Then
            ' OR is inserted only when both parts exist. With ranges only, the parenthesis opens
            ' straight onto the first BETWEEN term.
            If strWCodeF <> "" Then
                strSQL = strSQL & " OR "
            End If
            strSQL = strSQL & strWCodeH
        End If
        strSQL = strSQL & " )" & vbCrLf
        fncWhereReport = strSQL


    End Function

    Private Function fncReportCodeValue(ByVal strCode As String) As String
        ' Long.Parse with NumberStyles.Integer accepts surrounding whitespace and a leading sign.
        ' Re-formatting with the invariant culture then drops leading zeros and spaces, so " 007"
        ' becomes "7". Text that is not numeric throws FormatException, and values beyond Long's
        ' range throw OverflowException.
        Return Long.Parse(strCode, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Opens the shared master lookup dialog for the master number intMaster and returns the code
    ''' the user picked, or -1 if nothing was picked. A negative intMaster selects the same master
    ''' as its positive value but changes whether focus moves afterwards.
    ''' </summary>
    Private Function fnc検索ByMasterGet(ByVal intMaster As Integer, Optional ByVal lblNM As Label = Nothing) As Long

        ' -1 is returned unchanged whenever the dialog reports no selection.
        Dim lngRtnCode As Long                  '取得コード
        Dim clsFrmMs_Get As frmMASTER_GET.mfrmMASTER_GET '子フォーム名取得

        lngRtnCode = -1     '初期値

        '引数設定
        clsFrmMs_Get = gFrmMs_Get

        ' Both condition sets are reset on every call because the dialog object is shared. Without
        ' the reset, values from the previous lookup would carry over.
        clsFrmMs_Get.mblnInCond1_Flag = False            '検索条件１（範囲）
        clsFrmMs_Get.mstrInCond1_Name = ""               '条件名１
        clsFrmMs_Get.mlngInCond1_From = 0                'Fromコード
        clsFrmMs_Get.mlngInCond1_To = 0                  'Toコード

        clsFrmMs_Get.mblnInCond2_Flag = False            '検索条件２（個別）
        clsFrmMs_Get.mstrInCond2_Name = ""               '条件名２
        clsFrmMs_Get.mlngInCond2_From = 0                'Fromコード
        clsFrmMs_Get.mlngInCond2_To = 0                 'Toコード


        '項目毎に設定(2015.09.18 Add)
        '引数設定
        If intMaster < 0 Then
            ' The sign is dropped only for the master number passed to the dialog. The original
            ' signed intMaster is still used later to decide focus movement, so -14 and 14 open
            ' the same master but behave differently afterwards.
            clsFrmMs_Get.mintInMaster = intMaster * -1
        Else
            clsFrmMs_Get.mintInMaster = intMaster
        End If
        clsFrmMs_Get.mintInKaisya = gintIni会社  '会社CD

        ' Only masters 3 and 5 get a preset range condition, from 0 to 999 and from 0 to 9999
        ' respectively. Every other master opens with both conditions off.
        Select Case clsFrmMs_Get.mintInMaster
            Case 3, 5
                '検索範囲１
                clsFrmMs_Get.mblnInCond1_Flag = True             '検索条件１（範囲）
                clsFrmMs_Get.mlngInCond1_From = 0                'Fromコード
                Select Case clsFrmMs_Get.mintInMaster
                    Case 3
                        clsFrmMs_Get.mlngInCond1_To = 999
                    Case 5
                        clsFrmMs_Get.mlngInCond1_To = 9999
                End Select
        End Select


        '個別検索フォーム高さ(2015.09.18 Add)
        If clsFrmMs_Get.mblnInCond1_Flag = True Then
            ' The dialog is given a height of 500 whenever the range condition has been turned on
            ' above.
            clsFrmMs_Get.Height = 500
            If clsFrmMs_Get.mblnInCond2_Flag = True Then
                clsFrmMs_Get.Height = 525
            End If
        End If


        ' mblnChk_Cancel is True only while the modal dialog is open, because ShowDialog blocks
        ' until the dialog closes.
        mblnChk_Cancel = True
        gFrmMs_Get.ShowDialog()
        mblnChk_Cancel = False


        With gFrmMs_Get
            ' mblnOutFlag must be True for any result to be read. Otherwise lngRtnCode stays -1,
            ' and the label and focus are left untouched.
            If .mblnOutFlag = True Then
                '項目毎に設定(2015.09.18 Add)
                Select Case intMaster
                    ' For intMaster -14 and 5, focus stays on the current control after a pick.
                    ' Every other value moves focus to the next tab stop, searching nested
                    ' controls and wrapping around.
                    Case Is = -14, Is = 5   'ﾒｰｶｰ群、メーカー例外
                        '移動なし
                    Case Else
                        Call SelectNextControl(Me.ActiveControl, _
                                               True, True, True, True)
                End Select
                lngRtnCode = .mlngOutCD
                If Not lblNM Is Nothing Then
                    ' The label is updated only when one was passed in, and trailing spaces are
                    ' removed from the returned name before it is shown.
                    lblNM.Text = .mstrOutNM.TrimEnd
                End If
            End If
        End With

        Return lngRtnCode

    End Function

End Class
