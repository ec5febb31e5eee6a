' Builds the Oracle SELECT text for a stock trend report based on each product's introduction date
' (MIN_SSDATE), with one row per TENPO and JAN and four stock snapshots. A single template query
' with %DATE1% and %DATE2% placeholders computes net stock per store and product up to a cut-off.
' The template is expanded four times: once with the fixed date iSelect_T, and three times with
' per-product cut-offs of MIN_SSDATE plus a day offset. The four results are stacked with UNION
' ALL and summed per TENPO and JAN. All values come from the shared gudt検索条件 search conditions,
' which must be filled before the call.
Option Explicit On

Imports System.Runtime.InteropServices

Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export

Partial Public Class frmH2540HR
    Inherits Form

#Region "クエリー文字列生成"

    ''' <summary>
    ''' クエリー文字列生成(在庫月推移) 投入日基準
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fncSQL_ZAIKO_投入日基準() As String
        ' Returns one parenthesised query with a row per TENPO and JAN and four stock snapshots.
        ' ZAI0 is the stock at iSelect_T, and ZAI1 to ZAI3 are the stock iDate1_T, iDate2_T and
        ' iDate3_T days after each product's own MIN_SSDATE. Each snapshot is the latest TANRI
        ' count stock from ZAITZ, plus SITZM and IDOTZ totals, minus URTZM totals after that
        ' count.
        Dim str共通ヘッダー As String
        Dim i投入期間_F As Integer
        Dim i投入期間_T As Integer

        ' iSelect_F and iSelect_T bound the S_DATE range for every movement branch, and iSelect_T
        ' is also the fixed cut-off for the ZAI0 snapshot; they are pasted in as plain integers in
        ' the same numeric form as S_DATE.
        Dim iSelect_F As Integer
        Dim iSelect_T As Integer

        Dim iDate0_F As Integer
        Dim iDate0_T As Integer
        Dim iDate1_F As Integer
        ' Only the _T day offsets of snapshots 1 to 3 reach the SQL; each is added as a number of
        ' days to the product's MIN_SSDATE to give that snapshot's cut-off.
        Dim iDate1_T As Integer
        Dim iDate2_F As Integer
        Dim iDate2_T As Integer
        Dim iDate3_F As Integer
        Dim iDate3_T As Integer

        ' These filter strings are pasted straight into WHERE clauses after a fixed condition, so
        ' each must be empty or a complete condition that begins with AND; anything else yields
        ' invalid SQL.
        Dim strTENPO As String
        Dim strMAKER As String
        Dim strSIIRE As String
        Dim strKISETU As String
        Dim strBUMON As String
        Dim strHINBAN As String
        Dim strZKUBN As String

        ' strSYOHN, strMAKER2 and strSIIRE2 are applied only in the stock and movement branches,
        ' not in the tnpjan product list that feeds tnr.
        Dim strSYOHN As String
        Dim strTANTO As String
        Dim strCLASS As String
        Dim strREPORT As String
        Dim strSIIRE2 As String
        Dim strMAKER2 As String

        ' sView_from keeps the finished template with its %DATE1% and %DATE2% placeholders still
        ' in it, so that it can be expanded once per snapshot further down.
        Dim sView_from As String

        str共通ヘッダー = ""
        sView_from = ""

        i投入期間_F = 0 : i投入期間_T = 0
        iSelect_F = 0 : iSelect_T = 0

        iDate0_F = 0 : iDate0_T = 0
        iDate1_F = 0 : iDate1_T = 0
        iDate2_F = 0 : iDate2_T = 0
        iDate3_F = 0 : iDate3_T = 0

        strTENPO = "" : strMAKER = "" : strSIIRE = "" : strKISETU = "" : strBUMON = "" : strHINBAN = ""
        strZKUBN = ""

        strSYOHN = "" : strTANTO = ""
        strCLASS = ""
        strREPORT = "" : strMAKER2 = "" : strSIIRE2 = ""

        'WHERE句必須項目用

        '検索項目を取得
        i投入期間_F = gudt検索条件.int投入期間_F
        i投入期間_T = gudt検索条件.int投入期間_T

        ' iSelect_F and iSelect_T are copied here but used directly when the movement date ranges
        ' are written.
        iSelect_F = gudt検索条件.intSelect_F
        iSelect_T = gudt検索条件.intSelect_T

        iDate0_F = gudt検索条件.intDate0_F : iDate0_T = gudt検索条件.intDate0_T
        iDate1_F = gudt検索条件.intDate1_F : iDate1_T = gudt検索条件.intDate1_T
        iDate2_F = gudt検索条件.intDate2_F : iDate2_T = gudt検索条件.intDate2_T
        iDate3_F = gudt検索条件.intDate3_F : iDate3_T = gudt検索条件.intDate3_T

        'txt店舗
        strTENPO = gudt検索条件.strTENPO
        'txtメーカー
        strMAKER = gudt検索条件.strMAKER
        'txt仕入先
        strSIIRE = gudt検索条件.strSIIRE
        '季節
        strKISETU = gudt検索条件.strKISETU
        'txt部門
        strBUMON = gudt検索条件.strBUMON
        'txt品番
        strHINBAN = gudt検索条件.strHINBAN
        '在庫区分
        strZKUBN = gudt検索条件.strZKUBN

        '商品条件
        strSYOHN = gudt検索条件.strSYOHN
        'txt担当者
        strTANTO = gudt検索条件.strTANTO
        '分類条件
        strCLASS = gudt検索条件.strCLASS
        'レポート区分
        strREPORT = gudt検索条件.strREPORT
        'メーカー2　22/04/26
        strMAKER2 = gudt検索条件.strMAKER2
        '仕入先2　21/12/23
        strSIIRE2 = gudt検索条件.strSIIRE2

        'ベースとなるレコードの設定
        str共通ヘッダー = ""
        ' Template outer level: sums the stock branch and the three movement branches per TENPO
        ' and JAN, which turns count stock plus receipts and transfers minus sales into one net
        ' figure per pair.
        str共通ヘッダー = str共通ヘッダー & "    SELECT                                                                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "               tmp.TENPO          AS  TENPO                                       " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "             , tmp.JAN            AS  JAN                                         " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "             , SUM(tmp.KOSU)      AS  KOSU                                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "             , SUM(tmp.DKEI)      AS  DKEI                                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "             , SUM(tmp.UKEI)      AS  UKEI                                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "      FROM (                                                                      " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "            -- TAN_DATE --------------------------------------------------------  " & vbCrLf
        ' A WITH clause at the start of a subquery covers the whole UNION ALL set inside it in
        ' Oracle, so all four branches below can join to tnr without repeating its definition.
        str共通ヘッダー = str共通ヘッダー & "            WITH  tnr  AS  (                                                      " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                SELECT     tnpjan.TENPO                  AS  TENPO                " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                         , tnpjan.JAN                    AS  JAN                  " & vbCrLf
        ' Because TANRI is outer-joined, a store with no count before the cut-off yields NULL here
        ' and becomes 0. The ZAITZ branch then looks for S_DATE = 0, and the movement branches
        ' count everything after 0, limited only by the iSelect range and the cut-off.
        str共通ヘッダー = str共通ヘッダー & "                         , MAX(NVL(TANRI.TAN_DATE,0))    AS  TAN_DATE             " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                  FROM     (                                                      " & vbCrLf
        ' tnpjan pairs every store of the company with every product that passes the filters,
        ' carrying MIN_SSDATE along so that %DATE1% can be computed per product.
        str共通ヘッダー = str共通ヘッダー & "                SELECT     tnp.KAISYA                    AS  KAISYA               " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                         , tnp.CD                        AS  TENPO                " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                         , A.CD                          AS  JAN                  " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                         , A.MIN_SSDATE                      AS  MIN_SSDATE               " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                  FROM     TENPO tnp                                              " & vbCrLf
        ' v_syohn() supplies the product source as SQL text that is used as a table expression
        ' here under alias A, and again under alias syh in each branch below.
        str共通ヘッダー = str共通ヘッダー & "                         , " & v_syohn() & " A                                                " & vbCrLf
        ' The BUMON table is added only when gblnBumonZkubnNot2 is set. No literal condition here
        ' mentions bmn, so only the appended filter strings can restrict it.
        If gblnBumonZkubnNot2 Then
            str共通ヘッダー = str共通ヘッダー & "                     , BUMON bmn                                              " & vbCrLf
        End If
        ' The company code is concatenated as a number. Every branch repeats the same company
        ' condition, so all four sources stay within one company.
        str共通ヘッダー = str共通ヘッダー & "                  WHERE    tnp.KAISYA      =  " & gintIni会社 & vbCrLf

        'パラメータ店舗Where
        str共通ヘッダー = str共通ヘッダー & Replace(strTENPO, "A.TENPO", "tnp.CD")

        '---2020/04/28 CAMKE START ------------------------------------
        str共通ヘッダー = str共通ヘッダー & "                    AND    A.KAISYA        =  tnp.KAISYA                          " & vbCrLf
        ' When gintSyohnTenpoLock is 0, product rows are matched to their own store. Otherwise
        ' only product rows stored under TENPO 0 are used, and each of them pairs with every
        ' selected store.
        If gintSyohnTenpoLock = 0 Then
            str共通ヘッダー = str共通ヘッダー & "                AND    A.TENPO         =  tnp.CD                              " & vbCrLf
        Else
            str共通ヘッダー = str共通ヘッダー & "                AND    A.TENPO         =  0                                   " & vbCrLf
        End If
        '---2020/04/28 CAMKE END ------------------------------------

        str共通ヘッダー = str共通ヘッダー & "                    AND    A.MIN_SSDATE BETWEEN " & gudt検索条件.int投入期間_F & " AND " & gudt検索条件.int投入期間_T & vbCrLf

        'パラメータWhere
        str共通ヘッダー = str共通ヘッダー & strMAKER & strSIIRE & strKISETU & strBUMON & strHINBAN & strZKUBN
        ' These three filters are written against alias syh, so syh. is rewritten to A. to fit
        ' this inner query, where the product source is named A.
        str共通ヘッダー = str共通ヘッダー & Replace(strTANTO, "syh.", "A.")
        str共通ヘッダー = str共通ヘッダー & Replace(strCLASS, "syh.", "A.")
        str共通ヘッダー = str共通ヘッダー & Replace(strREPORT, "syh.", "A.")

        ' The tnpjan list is closed here. TANRI is then joined to it to find each pair's latest
        ' count date before the cut-off.
        str共通ヘッダー = str共通ヘッダー & "                           )  tnpjan                                              " & vbCrLf

        ' TANRI is matched on company and store code (CD equals TENPO) only, so the count date is
        ' the store's latest count. It still differs per product because the %DATE1% cut-off
        ' depends on each product's MIN_SSDATE.
        str共通ヘッダー = str共通ヘッダー & "                         , TANRI                                                  " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                  WHERE    TANRI.KAISYA(+)      =  tnpjan.KAISYA                  " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                    AND    TANRI.CD(+)          =  tnpjan.TENPO                   " & vbCrLf
        ' The comparison is strict: a count taken exactly on the cut-off day is not used, and the
        ' previous count is taken instead. %DATE1% only ever appears inside tnr, which is why its
        ' per-product replacement refers to tnpjan.
        str共通ヘッダー = str共通ヘッダー & "                    AND    TANRI.TAN_DATE(+) <  %DATE1%       " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                    AND    TANRI.DELDATE(+)     =  0                              " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                  GROUP BY tnpjan.TENPO, tnpjan.JAN                               " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "            )                                                                     " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "            -- ZAITZ -----------------------------------------------------------  " & vbCrLf
        ' Stock branch: takes the ZAITZ quantities and amounts recorded on exactly the count date
        ' chosen in tnr, as the starting balance for that pair.
        str共通ヘッダー = str共通ヘッダー & "            SELECT                                                                " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                       A.TENPO                    AS  TENPO                       " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , A.JAN                      AS  JAN                         " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , SUM(NVL(A.TAKOSU,  0))     AS  KOSU                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , SUM(NVL(A.TADKEI,  0))     AS  DKEI                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , SUM(NVL(A.TAUKEI,  0))     AS  UKEI                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "              FROM     ZAITZ A                                                    " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , tnr                                                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , " & v_syohn() & " syh                                                  " & vbCrLf
        If gblnBumonZkubnNot2 Then
            str共通ヘッダー = str共通ヘッダー & "                 , BUMON bmn                                                  " & vbCrLf
        End If
        str共通ヘッダー = str共通ヘッダー & "              WHERE    A.KAISYA  =  " & gintIni会社 & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.TENPO   =  tnr.TENPO                                     " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.JAN     =  tnr.JAN                                       " & vbCrLf
        ' An exact match on TAN_DATE means that a pair with no ZAITZ row on its count date
        ' contributes no starting stock, only its later movements.
        str共通ヘッダー = str共通ヘッダー & "                AND    A.S_DATE  =  tnr.TAN_DATE                                  " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.DELDATE =  0                                             " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & strTENPO

        'パラメータWhere
        str共通ヘッダー = str共通ヘッダー & strKISETU & strBUMON & strHINBAN & strZKUBN
        ' Unlike the three movement branches, this branch applies strMAKER2 and strSIIRE2 rather
        ' than strMAKER and strSIIRE. A change to maker or supplier filtering has to consider both
        ' sets.
        str共通ヘッダー = str共通ヘッダー & strSYOHN & strMAKER2 & strSIIRE2
        str共通ヘッダー = str共通ヘッダー & strTANTO
        str共通ヘッダー = str共通ヘッダー & strCLASS
        str共通ヘッダー = str共通ヘッダー & strREPORT
        ' Each branch is already grouped per TENPO and JAN, so the outer SUM adds at most one row
        ' per branch for each pair.
        str共通ヘッダー = str共通ヘッダー & "              GROUP BY A.TENPO, A.JAN                                             " & vbCrLf

        str共通ヘッダー = str共通ヘッダー & "            -- SITZM -----------------------------------------------------------  " & vbCrLf
        ' UNION ALL is required: plain UNION would remove identical rows, and two branches can
        ' return the same TENPO, JAN and amounts, which would silently lose one of them from the
        ' sum.
        str共通ヘッダー = str共通ヘッダー & "            UNION ALL                                                             " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "            SELECT                                                                " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                       A.TENPO                    AS  TENPO                       " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , A.JAN                      AS  JAN                         " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , SUM(NVL(A.KOSU,  0))       AS  KOSU                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , SUM(NVL(A.DKEI,  0))       AS  DKEI                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , SUM(NVL(A.UKEI,  0))       AS  UKEI                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "              FROM     SITZM A                                                    " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , tnr                                                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , " & v_syohn() & " syh                                                  " & vbCrLf
        If gblnBumonZkubnNot2 Then
            str共通ヘッダー = str共通ヘッダー & "                 , BUMON bmn                                                  " & vbCrLf
        End If
        str共通ヘッダー = str共通ヘッダー & "              WHERE    A.KAISYA  =  " & gintIni会社 & vbCrLf

        ' Movements must also fall inside iSelect_F to iSelect_T. Anything after TAN_DATE but
        ' before iSelect_F is dropped, and so is anything after iSelect_T, even when %DATE2%
        ' is later.
        str共通ヘッダー = str共通ヘッダー & "                AND    A.S_DATE     BETWEEN " & iSelect_F & " AND " & iSelect_T & vbCrLf

        str共通ヘッダー = str共通ヘッダー & "                AND    A.TENPO   =  tnr.TENPO                                     " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.JAN     =  tnr.JAN                                       " & vbCrLf
        ' Movements on the count day itself are excluded, because the count already reflects them.
        ' Only records strictly after TAN_DATE and no later than the cut-off change the balance.
        str共通ヘッダー = str共通ヘッダー & "                AND    A.S_DATE  >  tnr.TAN_DATE                                  " & vbCrLf
        ' %DATE2% appears only in the movement branches, where the product source is named syh, so
        ' its per-product replacement reads syh.MIN_SSDATE rather than tnpjan.
        str共通ヘッダー = str共通ヘッダー & "                AND    A.S_DATE  <= %DATE2%                    " & vbCrLf
        ' Only these KUBN values of SITZM are counted; each movement table has its own list, so a
        ' new code must be added to every table where it applies.
        str共通ヘッダー = str共通ヘッダー & "                AND    A.KUBN       IN (1, 2, 3, 4, 11, 12)                       " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.DELDATE =  0                                             " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & strTENPO

        'パラメータWhere
        str共通ヘッダー = str共通ヘッダー & strMAKER & strSIIRE & strKISETU & strBUMON & strHINBAN & strZKUBN
        str共通ヘッダー = str共通ヘッダー & strSYOHN
        str共通ヘッダー = str共通ヘッダー & strTANTO
        str共通ヘッダー = str共通ヘッダー & strCLASS
        str共通ヘッダー = str共通ヘッダー & strREPORT
        str共通ヘッダー = str共通ヘッダー & "              GROUP BY A.TENPO, A.JAN                                             " & vbCrLf

        str共通ヘッダー = str共通ヘッダー & "            -- URTZM -----------------------------------------------------------  " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "            UNION ALL                                                             " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "            SELECT                                                                " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                       A.TENPO                    AS  TENPO                       " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , A.JAN                      AS  JAN                         " & vbCrLf
        ' Sales are negated so that the outer SUM subtracts them. For example, a count of 10,
        ' SITZM +5, IDOTZ +2 and URTZM 4 give 10 + 5 + 2 - 4 = 13.
        str共通ヘッダー = str共通ヘッダー & "                     , SUM(NVL(A.KOSU,  0))*-1    AS  KOSU                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , SUM(NVL(A.DKEI,  0))*-1    AS  DKEI                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , SUM(NVL(A.UKEI,  0))*-1    AS  UKEI                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "              FROM     URTZM A                                                    " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , tnr                                                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , " & v_syohn() & " syh                                                  " & vbCrLf
        If gblnBumonZkubnNot2 Then
            str共通ヘッダー = str共通ヘッダー & "                 , BUMON bmn                                                  " & vbCrLf
        End If
        str共通ヘッダー = str共通ヘッダー & "              WHERE    A.KAISYA  =  " & gintIni会社 & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.S_DATE     BETWEEN " & iSelect_F & " AND " & iSelect_T & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.TENPO   =  tnr.TENPO                                     " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.JAN     =  tnr.JAN                                       " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.S_DATE  >  tnr.TAN_DATE                                  " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.S_DATE  <= %DATE2%                    " & vbCrLf
        ' URTZM uses a smaller KUBN set than SITZM; the same two-sided date window applies.
        str共通ヘッダー = str共通ヘッダー & "                AND    A.KUBN       IN (1, 11, 2, 12)                             " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.DELDATE =  0                                             " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & strTENPO

        'パラメータWhere
        str共通ヘッダー = str共通ヘッダー & strMAKER & strSIIRE & strKISETU & strBUMON & strHINBAN & strZKUBN
        str共通ヘッダー = str共通ヘッダー & strSYOHN
        str共通ヘッダー = str共通ヘッダー & strTANTO
        str共通ヘッダー = str共通ヘッダー & strCLASS
        str共通ヘッダー = str共通ヘッダー & strREPORT
        str共通ヘッダー = str共通ヘッダー & "              GROUP BY A.TENPO, A.JAN                                             " & vbCrLf

        ' Transfers are added with their stored sign, so any reduction must already be negative in
        ' IDOTZ for the balance to fall.
        str共通ヘッダー = str共通ヘッダー & "            -- IDOTZ -----------------------------------------------------------  " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "            UNION ALL                                                             " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "            SELECT                                                                " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                       A.TENPO                    AS  TENPO                       " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , A.JAN                      AS  JAN                         " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , SUM(NVL(A.KOSU,  0))       AS  KOSU                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , SUM(NVL(A.DKEI,  0))       AS  DKEI                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , SUM(NVL(A.UKEI,  0))       AS  UKEI                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "              FROM     IDOTZ A                                                    " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , tnr                                                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                     , " & v_syohn() & " syh                                                  " & vbCrLf
        If gblnBumonZkubnNot2 Then
            str共通ヘッダー = str共通ヘッダー & "                 , BUMON bmn                                                  " & vbCrLf
        End If
        str共通ヘッダー = str共通ヘッダー & "              WHERE    A.KAISYA  =  " & gintIni会社 & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.S_DATE     BETWEEN " & iSelect_F & " AND " & iSelect_T & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.TENPO   =  tnr.TENPO                                     " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.JAN     =  tnr.JAN                                       " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.S_DATE  >  tnr.TAN_DATE                                  " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.S_DATE  <= %DATE2%                    " & vbCrLf
        ' KUBN 51 is counted only in this branch; the date window matches the other movement
        ' branches.
        str共通ヘッダー = str共通ヘッダー & "                AND    A.KUBN       IN (1, 2, 11, 12, 51)                         " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "                AND    A.DELDATE =  0                                             " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & strTENPO

        'パラメータWhere
        str共通ヘッダー = str共通ヘッダー & strMAKER & strSIIRE & strKISETU & strBUMON & strHINBAN & strZKUBN
        str共通ヘッダー = str共通ヘッダー & strSYOHN
        str共通ヘッダー = str共通ヘッダー & strTANTO
        str共通ヘッダー = str共通ヘッダー & strCLASS
        str共通ヘッダー = str共通ヘッダー & strREPORT
        str共通ヘッダー = str共通ヘッダー & "              GROUP BY A.TENPO, A.JAN                                             " & vbCrLf
        ' The per-branch rows are collapsed here into one net TENPO and JAN balance for the
        ' cut-off that the placeholders are later replaced with.
        str共通ヘッダー = str共通ヘッダー & "           )   tmp                                                                " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "      GROUP BY tmp.TENPO, tmp.JAN                                                 " & vbCrLf

        ' The template is stored before the builder string is reused for the outer query.
        sView_from = str共通ヘッダー

        '===============================================================================================
        'SQLを生成

        'SQL構文
        str共通ヘッダー = ""
        str共通ヘッダー = str共通ヘッダー & "(                                                                " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "SELECT                                                           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "           TENPO                         AS  TENPO               " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , JAN                           AS  JAN                 " & vbCrLf
        ' Outer level: each of the four snapshot subqueries fills only its own three columns and
        ' sets the rest to 0, so summing per TENPO and JAN merges them into one row per pair.
        str共通ヘッダー = str共通ヘッダー & "         , SUM(ZAI0_KOSU)                AS  ZAI0_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , SUM(ZAI0_DKEI)                AS  ZAI0_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , SUM(ZAI0_UKEI)                AS  ZAI0_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , SUM(ZAI1_KOSU)                AS  ZAI1_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , SUM(ZAI1_DKEI)                AS  ZAI1_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , SUM(ZAI1_UKEI)                AS  ZAI1_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , SUM(ZAI2_KOSU)                AS  ZAI2_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , SUM(ZAI2_DKEI)                AS  ZAI2_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , SUM(ZAI2_UKEI)                AS  ZAI2_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , SUM(ZAI3_KOSU)                AS  ZAI3_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , SUM(ZAI3_DKEI)                AS  ZAI3_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , SUM(ZAI3_UKEI)                AS  ZAI3_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "  FROM     (                                                     " & vbCrLf
        ' Snapshot 0 branch: maps the template's KOSU, DKEI and UKEI into the ZAI0 columns.
        str共通ヘッダー = str共通ヘッダー & "SELECT                                                           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "           tmp0.TENPO                    AS  TENPO               " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp0.JAN                      AS  JAN                 " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp0.KOSU                     AS  ZAI0_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp0.DKEI                     AS  ZAI0_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp0.UKEI                     AS  ZAI0_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI1_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI1_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI1_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI2_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI2_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI2_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI3_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI3_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI3_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "  FROM     (                                                     " & vbCrLf
        ' ZAI0 uses the fixed end date iSelect_T for both placeholders, so it is the same date
        ' for every product.
        str共通ヘッダー = str共通ヘッダー & Replace(Replace(sView_from, "%DATE1%", iSelect_T.ToString), "%DATE2%", iSelect_T.ToString)
        str共通ヘッダー = str共通ヘッダー & "           ) tmp0                                                " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "UNION ALL                                                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "SELECT                                                           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "           tmp1.TENPO                    AS  TENPO               " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp1.JAN                      AS  JAN                 " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI0_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI0_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI0_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp1.KOSU                     AS  ZAI1_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp1.DKEI                     AS  ZAI1_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp1.UKEI                     AS  ZAI1_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI2_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI2_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI2_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI3_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI3_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI3_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "  FROM     (                                                     " & vbCrLf
        ' Snapshot 1: the cut-off is MIN_SSDATE read as YYYYMMDD, plus iDate1_T days by Oracle
        ' date arithmetic (so month and year ends roll over), then turned back into an 8-digit
        ' number to compare with the numeric TAN_DATE and S_DATE. Each placeholder gets the alias
        ' that is in scope where it appears.
        str共通ヘッダー = str共通ヘッダー & Replace(Replace(sView_from, "%DATE1%", "TO_NUMBER(TO_CHAR(TO_DATE(tnpjan.MIN_SSDATE,'YYYYMMDD') + " & iDate1_T & ", 'YYYYMMDD'), '99999999')"), "%DATE2%", "TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & iDate1_T & ", 'YYYYMMDD'), '99999999')")
        str共通ヘッダー = str共通ヘッダー & "           ) tmp1                                                " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "UNION ALL                                                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "SELECT                                                           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "           tmp2.TENPO                    AS  TENPO               " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp2.JAN                      AS  JAN                 " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI0_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI0_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI0_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI1_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI1_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI1_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp2.KOSU                     AS  ZAI2_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp2.DKEI                     AS  ZAI2_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp2.UKEI                     AS  ZAI2_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI3_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI3_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI3_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "  FROM     (                                                     " & vbCrLf
        ' Snapshot 2 repeats the snapshot 1 expansion with iDate2_T days. The movement branches
        ' are still limited to iSelect_F to iSelect_T, so a cut-off beyond iSelect_T counts
        ' nothing after it.
        str共通ヘッダー = str共通ヘッダー & Replace(Replace(sView_from, "%DATE1%", "TO_NUMBER(TO_CHAR(TO_DATE(tnpjan.MIN_SSDATE,'YYYYMMDD') + " & iDate2_T & ", 'YYYYMMDD'), '99999999')"), "%DATE2%", "TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & iDate2_T & ", 'YYYYMMDD'), '99999999')")
        str共通ヘッダー = str共通ヘッダー & "           ) tmp2                                                " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "UNION ALL                                                        " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "SELECT                                                           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "           tmp3.TENPO                    AS  TENPO               " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp3.JAN                      AS  JAN                 " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI0_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI0_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI0_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI1_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI1_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI1_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI2_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI2_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , 0                             AS  ZAI2_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp3.KOSU                     AS  ZAI3_KOSU           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp3.DKEI                     AS  ZAI3_DKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "         , tmp3.UKEI                     AS  ZAI3_UKEI           " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "  FROM     (                                                     " & vbCrLf
        ' Snapshot 3 uses iDate3_T days in the same way. Nothing here orders the three offsets, so
        ' the snapshots follow whatever values the search conditions hold.
        str共通ヘッダー = str共通ヘッダー & Replace(Replace(sView_from, "%DATE1%", "TO_NUMBER(TO_CHAR(TO_DATE(tnpjan.MIN_SSDATE,'YYYYMMDD') + " & iDate3_T & ", 'YYYYMMDD'), '99999999')"), "%DATE2%", "TO_NUMBER(TO_CHAR(TO_DATE(syh.MIN_SSDATE,'YYYYMMDD') + " & iDate3_T & ", 'YYYYMMDD'), '99999999')")
        str共通ヘッダー = str共通ヘッダー & "           ) tmp3                                                " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & "           )                                                     " & vbCrLf
        ' A pair missing from a snapshot, for example one with neither count stock nor movements
        ' before that cut-off, still gets one row with 0 in that snapshot's columns, as long as
        ' another snapshot returns it.
        str共通ヘッダー = str共通ヘッダー & "  GROUP BY TENPO, JAN                                            " & vbCrLf
        str共通ヘッダー = str共通ヘッダー & ")                                                                " & vbCrLf

        ' The result is returned as a single parenthesised query with no alias of its own.
        fncSQL_ZAIKO_投入日基準 = str共通ヘッダー
    End Function

#End Region

End Class
