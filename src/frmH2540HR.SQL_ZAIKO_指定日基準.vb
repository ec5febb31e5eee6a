Partial Public Class frmH2540HR
    Inherits System.Windows.Forms.Form

    '********************************************************************************
    'Summary  : ＳＱＬ文作成（在庫・入荷数情報METDATE:棚卸確定検索用）
    '           (在庫<指定日基準>)
    '--------------------------------------------------------------------------------
    ''' <summary>
    ''' ＳＱＬ文作成（在庫・入荷数情報METDATE:棚卸確定検索用）
    ''' </summary>
    ''' <returns>作成したＳＱＬ文</returns>
    '--------------------------------------------------------------------------------
    '********************************************************************************
    Private Function fncSQL_ZAIKO_指定日基準() As String

        Dim strSQL As String = ""           'ＳＱＬ文
        Dim strSQL2 As String = ""           'ＳＱＬ文

        Dim sDate1_F As Integer = 0                   '日付条件（From）
        Dim sDate1_T As Integer = 0                   '日付条件（To）
        Dim DDATE1_F As Integer = 0                   '日付条件（From）
        Dim DDATE1_T As Integer = 0                   '日付条件（To）
        ' Of the date values read below, only DATE0_T, DATE1_T, DATE2_T and DATE3_T are
        ' substituted into the SQL; they map in order to the ZAI0, ZAI1, ZAI2 and ZAI3 column
        ' groups of the result.
        Dim DATE0_F As Integer = 0                   '日付条件（From）
        Dim DATE0_T As Integer = 0                   '日付条件（To）
        Dim DATE1_F As Integer = 0                   '日付条件（From）
        Dim DATE1_T As Integer = 0                   '日付条件（To）
        Dim DATE2_F As Integer = 0                   '日付条件（From）
        Dim DATE2_T As Integer = 0                   '日付条件（To）
        Dim DATE3_F As Integer = 0                   '日付条件（From）
        Dim DATE3_T As Integer = 0                   '日付条件（To）

        Dim TENPO As String = ""             '店舗ＣＤ
        Dim KISETU As String = ""            '季節
        Dim HINBAN As String = ""            '品番
        Dim ZKUBN As String = ""            '在庫区分
        Dim SYOHN As String = ""            '商品区分
        Dim TANTO As String = ""            '担当者
        Dim [CLASS] As String = ""            'クラス
        Dim REPORT As String = ""           'レポート作成方法区分
        Dim SIIRE2 As String = ""           '仕入先
        Dim MAKER2 As String = ""           'メーカー
        Dim BUMON As String = ""            '部門
        Dim MAKER As String = ""            'メーカー
        Dim SIIRE As String = ""            '仕入先

        '検索条件を取得
        sDate1_F = ModH2540HR_Main.gudt検索条件.int投入期間_F    ''日付条件（From）
        sDate1_T = ModH2540HR_Main.gudt検索条件.int投入期間_T    ''日付条件（To）
        DDATE1_F = ModH2540HR_Main.gudt検索条件.intSelect_F  ''日付条件（From） -> 選択日(FROM)
        DDATE1_T = ModH2540HR_Main.gudt検索条件.intSelect_T  ''日付条件（To）   -> 選択日(TO)
        DATE0_F = ModH2540HR_Main.gudt検索条件.intDate0_F  ''日付条件（From） -> 選択日前(FROM)
        DATE0_T = ModH2540HR_Main.gudt検索条件.intDate0_T  ''日付条件（To）   -> 選択日前(TO)
        DATE1_F = ModH2540HR_Main.gudt検索条件.intDate1_F  ''日付条件（From） -> 選択日前月初(FROM)
        DATE1_T = ModH2540HR_Main.gudt検索条件.intDate1_T  ''日付条件（To）   -> 選択日前月初(TO)
        DATE2_F = ModH2540HR_Main.gudt検索条件.intDate2_F  ''日付条件（From） -> 選択日前月末(FROM)
        DATE2_T = ModH2540HR_Main.gudt検索条件.intDate2_T  ''日付条件（To）   -> 選択日前月末(TO)
        DATE3_F = ModH2540HR_Main.gudt検索条件.intDate3_F  ''日付条件（From） -> 選択日当月末(FROM)
        DATE3_T = ModH2540HR_Main.gudt検索条件.intDate3_T  ''日付条件（To）   -> 選択日当月末(TO)

        ' These members are used as ready-made WHERE fragments, appended verbatim after an AND
        ' chain, so each must be either an empty string (adding nothing) or a complete condition
        ' that starts with its own connector and ends its own line.
        TENPO = ModH2540HR_Main.gudt検索条件.strTENPO                     '店舗ＣＤ．抽出開始範囲
        MAKER = ModH2540HR_Main.gudt検索条件.strMAKER                      'メーカーＣＤ．抽出開始範囲
        SIIRE = ModH2540HR_Main.gudt検索条件.strSIIRE                      '仕入先ＣＤ．抽出開始範囲
        KISETU = ModH2540HR_Main.gudt検索条件.strKISETU                    '季節ＣＤ．抽出開始範囲
        BUMON = ModH2540HR_Main.gudt検索条件.strBUMON                      '部門ＣＤ．抽出開始範囲
        HINBAN = ModH2540HR_Main.gudt検索条件.strHINBAN                    '品番ＣＤ．抽出開始範囲
        ZKUBN = ModH2540HR_Main.gudt検索条件.strZKUBN          '在庫区分
        SYOHN = ModH2540HR_Main.gudt検索条件.strSYOHN          '商品区分
        TANTO = ModH2540HR_Main.gudt検索条件.strTANTO          '担当者
        [CLASS] = ModH2540HR_Main.gudt検索条件.strCLASS          'クラス
        REPORT = ModH2540HR_Main.gudt検索条件.strREPORT          'レポート作成方法区分
        MAKER2 = ModH2540HR_Main.gudt検索条件.strMAKER2          'メーカー
        SIIRE2 = ModH2540HR_Main.gudt検索条件.strSIIRE2          '仕入先

        ' Clears the buffer so the inner per-date query starts from nothing.
        strSQL = ""

        ' Inner query: one row per store and JAN, summing quantity (KOSU) and the two amount
        ' columns (DKEI, UKEI) over the four UNION ALL branches in tmp, giving stock as of %DATE%.
        strSQL += "    SELECT                                                                        " & vbCrLf
        strSQL += "               tmp.TENPO          AS  TENPO                                       " & vbCrLf
        strSQL += "             , tmp.JAN            AS  JAN                                         " & vbCrLf
        strSQL += "             , SUM(tmp.KOSU)      AS  KOSU                                        " & vbCrLf
        strSQL += "             , SUM(tmp.DKEI)      AS  DKEI                                        " & vbCrLf
        strSQL += "             , SUM(tmp.UKEI)      AS  UKEI                                        " & vbCrLf
        strSQL += "      FROM (                                                                      " & vbCrLf
        strSQL += "            -- TAN_DATE --------------------------------------------------------  " & vbCrLf
        ' tnr picks, per store, the latest TAN_DATE strictly before %DATE%; every movement branch
        ' below uses it as its starting point.
        strSQL += "            WITH  tnr  AS  (                                                      " & vbCrLf
        strSQL += "                SELECT     tnp.CD                        AS  TENPO                " & vbCrLf
        ' MAX picks the newest stocktake; for example, with TAN_DATE values 100 and 300 and %DATE%
        ' = 300, only 100 passes the < filter and is chosen. A store with no qualifying TANRI row
        ' gets NULL from the outer join, which NVL turns into 0.
        strSQL += "                         , MAX(NVL(tnr.TAN_DATE,0))      AS  TAN_DATE             " & vbCrLf
        strSQL += "                  FROM     TENPO tnp                                              " & vbCrLf
        strSQL += "                         , TANRI tnr                                              " & vbCrLf
        strSQL += "                  WHERE    tnp.KAISYA      =  " & gintIni会社 & vbCrLf
        ' The (+) marks make TANRI the optional side of an Oracle outer join, so every TENPO row
        ' for the company yields a tnr row even without a stocktake.
        strSQL += "                    AND    tnr.KAISYA(+)   =  tnp.KAISYA                          " & vbCrLf
        strSQL += "                    AND    tnr.CD(+)       =  tnp.CD                              " & vbCrLf
        ' Strictly less than: a stocktake dated exactly on the target date is not used as the
        ' base, so that day's movements are still added by the branches below.
        strSQL += "                    AND    tnr.TAN_DATE(+) <  %DATE%" & vbCrLf                   '2012.04.04 MOD
        ' Placed on the outer-joined side, so deleted TANRI rows are ignored without dropping the
        ' store itself; such a store falls back to TAN_DATE 0.
        strSQL += "                    AND    tnr.DELDATE(+)  =  0                                   " & vbCrLf
        strSQL += "                  GROUP BY tnp.CD                                                 " & vbCrLf
        strSQL += "            )                                                                     " & vbCrLf
        strSQL += "            -- ZAITZ -----------------------------------------------------------  " & vbCrLf
        ' Baseline branch: the ZAITZ snapshot recorded on the store's chosen stocktake date; the
        ' movement branches then roll it forward.
        strSQL += "            SELECT                                                                " & vbCrLf
        strSQL += "                       A.TENPO                    AS  TENPO                       " & vbCrLf
        strSQL += "                     , A.JAN                      AS  JAN                         " & vbCrLf
        strSQL += "                     , SUM(NVL(A.TAKOSU,  0))     AS  KOSU                        " & vbCrLf
        strSQL += "                     , SUM(NVL(A.TADKEI,  0))     AS  DKEI                        " & vbCrLf
        strSQL += "                     , SUM(NVL(A.TAUKEI,  0))     AS  UKEI                        " & vbCrLf
        strSQL += "              FROM     ZAITZ A                                                    " & vbCrLf
        strSQL += "                     , tnr                                                        " & vbCrLf
        ' The row source returned by v_syohn() is placed in FROM under alias syh; the call is
        ' repeated in every branch so all four share the same FROM shape.
        strSQL += "                     , " & v_syohn() & " syh                                                  " & vbCrLf        '2012.01.19 INS
        ' The same flag is tested in all four branches, so BUMON bmn is either present in every
        ' branch or in none. No join condition for syh or bmn appears in this literal text; any
        ' link to A must come from the appended filter fragments.
        If gblnBumonZkubnNot2 Then
            strSQL += "                 , BUMON bmn                                                  " & vbCrLf         '2012.01.19 INS
        End If
        ' The company code is concatenated as a literal, once here and once in every other branch
        ' and in tnr.
        strSQL += "              WHERE    A.KAISYA  =  " & gintIni会社 & vbCrLf
        strSQL += "                AND    A.TENPO   =  tnr.TENPO                                     " & vbCrLf
        ' Equality ties the snapshot to exactly the stocktake date; a store whose tnr date is 0
        ' only matches ZAITZ rows with S_DATE 0.
        strSQL += "                AND    A.S_DATE  =  tnr.TAN_DATE                                  " & vbCrLf
        strSQL += "                AND    A.DELDATE =  0                                             " & vbCrLf
        ' Filter fragments follow the fixed conditions; their order does not change the result
        ' because they are all joined into one AND chain.
        strSQL += TENPO
        strSQL += KISETU
        strSQL += BUMON
        strSQL += HINBAN
        strSQL += ZKUBN
        strSQL += SYOHN
        ' Only the ZAITZ branch uses MAKER2 and SIIRE2; the SITZM, URTZM and IDOTZ branches use
        ' MAKER and SIIRE instead.
        strSQL += MAKER2
        strSQL += SIIRE2
        strSQL += TANTO                                                'mod 2013/11/04
        strSQL += [CLASS]
        strSQL += REPORT
        strSQL += "              GROUP BY A.TENPO, A.JAN                                             " & vbCrLf
        strSQL += "            -- SITZM -----------------------------------------------------------  " & vbCrLf
        ' UNION ALL keeps duplicates. Plain UNION would merge identical rows from different
        ' branches, for example two branches each giving the same store, JAN and totals, and would
        ' lose one of the two.
        strSQL += "            UNION ALL                                                             " & vbCrLf
        strSQL += "            SELECT                                                                " & vbCrLf
        strSQL += "                       A.TENPO                    AS  TENPO                       " & vbCrLf
        strSQL += "                     , A.JAN                      AS  JAN                         " & vbCrLf
        strSQL += "                     , SUM(NVL(A.KOSU,  0))       AS  KOSU                        " & vbCrLf
        strSQL += "                     , SUM(NVL(A.DKEI,  0))       AS  DKEI                        " & vbCrLf
        strSQL += "                     , SUM(NVL(A.UKEI,  0))       AS  UKEI                        " & vbCrLf
        strSQL += "              FROM     SITZM A                                                    " & vbCrLf
        strSQL += "                     , tnr                                                        " & vbCrLf
        strSQL += "                     , " & v_syohn() & " syh                                                  " & vbCrLf        '2012.01.19 INS
        If gblnBumonZkubnNot2 Then
            strSQL += "                 , BUMON bmn                                                  " & vbCrLf         '2012.01.19 INS
        End If
        strSQL += "              WHERE    A.KAISYA  =  " & gintIni会社 & vbCrLf
        strSQL += "                AND    A.TENPO   =  tnr.TENPO                                     " & vbCrLf
        ' The movement window is half-open: S_DATE after the stocktake and up to %DATE% inclusive.
        ' With TAN_DATE 100 and %DATE% 300, rows at 101 through 300 count and the row at 100 does
        ' not, since the snapshot already covers it.
        strSQL += "                AND    A.S_DATE  >  tnr.TAN_DATE                                  " & vbCrLf
        strSQL += "                AND    A.S_DATE  <= %DATE%" & vbCrLf                    '2012.04.04 MOD
        ' Each movement branch filters its own fixed KUBN list; the lists differ per table, so
        ' changing one does not affect the others.
        strSQL += "                AND    A.KUBN       IN (1, 2, 3, 4, 11, 12)                       " & vbCrLf
        strSQL += "                AND    A.DELDATE =  0                                             " & vbCrLf

        ' Same fragment sequence as the ZAITZ branch, except that MAKER and SIIRE appear here in
        ' place of MAKER2 and SIIRE2.
        strSQL += TENPO
        strSQL += MAKER
        strSQL += SIIRE
        strSQL += KISETU
        strSQL += BUMON
        strSQL += HINBAN
        strSQL += ZKUBN
        strSQL += SYOHN
        strSQL += TANTO
        strSQL += [CLASS]
        strSQL += REPORT
        strSQL += "              GROUP BY A.TENPO, A.JAN                                             " & vbCrLf
        strSQL += "            -- URTZM -----------------------------------------------------------  " & vbCrLf
        strSQL += "            UNION ALL                                                             " & vbCrLf
        strSQL += "            SELECT                                                                " & vbCrLf
        strSQL += "                       A.TENPO                    AS  TENPO                       " & vbCrLf
        strSQL += "                     , A.JAN                      AS  JAN                         " & vbCrLf
        ' URTZM totals are negated, so this table reduces stock. With ZAITZ 10, SITZM 5, URTZM 3
        ' and IDOTZ 2, the outer sum is 10 + 5 − 3 + 2 = 14.
        strSQL += "                     , SUM(NVL(A.KOSU,  0))*-1    AS  KOSU                        " & vbCrLf
        strSQL += "                     , SUM(NVL(A.DKEI,  0))*-1    AS  DKEI                        " & vbCrLf
        strSQL += "                     , SUM(NVL(A.UKEI,  0))*-1    AS  UKEI                        " & vbCrLf
        strSQL += "              FROM     URTZM A                                                    " & vbCrLf
        strSQL += "                     , tnr                                                        " & vbCrLf
        strSQL += "                     , " & v_syohn() & " syh                                                  " & vbCrLf        '2012.01.19 INS
        If gblnBumonZkubnNot2 Then
            strSQL += "                 , BUMON bmn                                                  " & vbCrLf         '2012.01.19 INS
        End If
        strSQL += "              WHERE    A.KAISYA  =  " & gintIni会社 & vbCrLf
        strSQL += "                AND    A.TENPO   =  tnr.TENPO                                     " & vbCrLf
        strSQL += "                AND    A.S_DATE  >  tnr.TAN_DATE                                  " & vbCrLf
        strSQL += "                AND    A.S_DATE  <= %DATE%" & vbCrLf                    '2012.04.04 MOD
        ' URTZM is restricted to KUBN 1, 2, 11 and 12; the order inside IN has no effect.
        strSQL += "                AND    A.KUBN       IN (1, 11, 2, 12)                             " & vbCrLf
        strSQL += "                AND    A.DELDATE =  0                                             " & vbCrLf

        strSQL += TENPO
        strSQL += MAKER
        strSQL += SIIRE
        strSQL += KISETU
        strSQL += BUMON
        strSQL += HINBAN
        strSQL += ZKUBN
        strSQL += SYOHN
        strSQL += TANTO
        strSQL += [CLASS]
        strSQL += REPORT
        strSQL += "              GROUP BY A.TENPO, A.JAN                                             " & vbCrLf
        strSQL += "            -- IDOTZ -----------------------------------------------------------  " & vbCrLf
        strSQL += "            UNION ALL                                                             " & vbCrLf
        strSQL += "            SELECT                                                                " & vbCrLf
        strSQL += "                       A.TENPO                    AS  TENPO                       " & vbCrLf
        strSQL += "                     , A.JAN                      AS  JAN                         " & vbCrLf
        ' IDOTZ totals are added with their stored sign, unlike URTZM, so any reduction from this
        ' table must already be negative in the data.
        strSQL += "                     , SUM(NVL(A.KOSU,  0))       AS  KOSU                        " & vbCrLf
        strSQL += "                     , SUM(NVL(A.DKEI,  0))       AS  DKEI                        " & vbCrLf
        strSQL += "                     , SUM(NVL(A.UKEI,  0))       AS  UKEI                        " & vbCrLf
        strSQL += "              FROM     IDOTZ A                                                    " & vbCrLf
        strSQL += "                     , tnr                                                        " & vbCrLf
        strSQL += "                     , " & v_syohn() & " syh                                                  " & vbCrLf        '2012.01.19 INS
        If gblnBumonZkubnNot2 Then
            strSQL += "                 , BUMON bmn                                                  " & vbCrLf         '2012.01.19 INS
        End If
        strSQL += "              WHERE    A.KAISYA  =  " & gintIni会社 & vbCrLf
        strSQL += "                AND    A.TENPO   =  tnr.TENPO                                     " & vbCrLf
        strSQL += "                AND    A.S_DATE  >  tnr.TAN_DATE                                  " & vbCrLf
        strSQL += "                AND    A.S_DATE  <= %DATE%" & vbCrLf                    '2012.04.04 MOD
        ' IDOTZ accepts KUBN 51 in addition to 1, 2, 11 and 12.
        strSQL += "                AND    A.KUBN       IN (1, 2, 11, 12, 51)                         " & vbCrLf
        strSQL += "                AND    A.DELDATE =  0                                             " & vbCrLf

        strSQL += TENPO
        strSQL += MAKER
        strSQL += SIIRE
        strSQL += KISETU
        strSQL += BUMON
        strSQL += HINBAN
        strSQL += ZKUBN
        strSQL += SYOHN
        strSQL += TANTO
        strSQL += [CLASS]
        strSQL += REPORT
        strSQL += "              GROUP BY A.TENPO, A.JAN                                             " & vbCrLf
        ' Closes the inline view tmp, which holds up to four partial rows per store and JAN, one
        ' from each branch.
        strSQL += "           )   tmp                                                                " & vbCrLf
        ' Collapses the partial rows into one net row per store and JAN; a JAN appearing in no
        ' branch for a store produces no row at all.
        strSQL += "      GROUP BY tmp.TENPO, tmp.JAN                                                 " & vbCrLf

        ' Keeps the finished template, because strSQL is reused below for the outer wrapper.
        strSQL2 = strSQL

        '2012.04.04 MOD
        strSQL = ""

        ' The whole result is wrapped in parentheses with no alias, so it is meant to be embedded
        ' as an inline view or subquery inside a larger statement by the caller.
        strSQL += "(                                                                " & vbCrLf
        strSQL += "SELECT                                                           " & vbCrLf
        strSQL += "           TENPO                         AS  TENPO               " & vbCrLf
        strSQL += "         , JAN                           AS  JAN                 " & vbCrLf
        ' The outer SUMs merge the four zero-padded blocks below into one row per store and JAN.
        strSQL += "         , SUM(ZAI0_KOSU)                AS  ZAI0_KOSU           " & vbCrLf
        strSQL += "         , SUM(ZAI0_DKEI)                AS  ZAI0_DKEI           " & vbCrLf
        strSQL += "         , SUM(ZAI0_UKEI)                AS  ZAI0_UKEI           " & vbCrLf
        strSQL += "         , SUM(ZAI1_KOSU)                AS  ZAI1_KOSU           " & vbCrLf
        strSQL += "         , SUM(ZAI1_DKEI)                AS  ZAI1_DKEI           " & vbCrLf
        strSQL += "         , SUM(ZAI1_UKEI)                AS  ZAI1_UKEI           " & vbCrLf
        strSQL += "         , SUM(ZAI2_KOSU)                AS  ZAI2_KOSU           " & vbCrLf
        strSQL += "         , SUM(ZAI2_DKEI)                AS  ZAI2_DKEI           " & vbCrLf
        strSQL += "         , SUM(ZAI2_UKEI)                AS  ZAI2_UKEI           " & vbCrLf
        strSQL += "         , SUM(ZAI3_KOSU)                AS  ZAI3_KOSU           " & vbCrLf
        strSQL += "         , SUM(ZAI3_DKEI)                AS  ZAI3_DKEI           " & vbCrLf
        strSQL += "         , SUM(ZAI3_UKEI)                AS  ZAI3_UKEI           " & vbCrLf
        strSQL += "  FROM     (                                                     " & vbCrLf
        ' First block: stock as of DATE0_T goes into the ZAI0 columns, with zeros everywhere else.
        strSQL += "SELECT                                                           " & vbCrLf
        strSQL += "           tmp0.TENPO                    AS  TENPO               " & vbCrLf
        strSQL += "         , tmp0.JAN                      AS  JAN                 " & vbCrLf
        ' Every block emits the same 14 columns in the same order, as UNION ALL requires, and each
        ' fills only its own group.
        strSQL += "         , tmp0.KOSU                     AS  ZAI0_KOSU           " & vbCrLf
        strSQL += "         , tmp0.DKEI                     AS  ZAI0_DKEI           " & vbCrLf
        strSQL += "         , tmp0.UKEI                     AS  ZAI0_UKEI           " & vbCrLf
        ' Zeros rather than NULL, so the outer SUM of a group never turns NULL just because one
        ' block lacks a value.
        strSQL += "         , 0                             AS  ZAI1_KOSU           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI1_DKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI1_UKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI2_KOSU           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI2_DKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI2_UKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI3_KOSU           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI3_DKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI3_UKEI           " & vbCrLf
        ' Each Replace replaces every %DATE% in the template copy, so the tnr cut-off and the
        ' movement upper bound always use the same date within one block.
        strSQL += "  FROM     (                                                     " & vbCrLf
        '2012.04.04 MOD
        strSQL += Replace(strSQL2, "%DATE%", DATE0_T.ToString())
        ' tmp0 is the per-date result computed with DATE0_T substituted.
        strSQL += "           ) tmp0                                                " & vbCrLf
        ' UNION ALL keeps a block whose values happen to match another block exactly, which plain
        ' UNION would drop.
        strSQL += "UNION ALL                                                        " & vbCrLf
        strSQL += "SELECT                                                           " & vbCrLf
        strSQL += "           tmp1.TENPO                    AS  TENPO               " & vbCrLf
        strSQL += "         , tmp1.JAN                      AS  JAN                 " & vbCrLf
        strSQL += "         , 0                             AS  ZAI0_KOSU           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI0_DKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI0_UKEI           " & vbCrLf
        strSQL += "         , tmp1.KOSU                     AS  ZAI1_KOSU           " & vbCrLf
        strSQL += "         , tmp1.DKEI                     AS  ZAI1_DKEI           " & vbCrLf
        strSQL += "         , tmp1.UKEI                     AS  ZAI1_UKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI2_KOSU           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI2_DKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI2_UKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI3_KOSU           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI3_DKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI3_UKEI           " & vbCrLf
        strSQL += "  FROM     (                                                     " & vbCrLf
        '2012.04.04 MOD
        strSQL += Replace(strSQL2, "%DATE%", DATE1_T.ToString())
        ' tmp1 is the same template evaluated at DATE1_T, filling the ZAI1 columns.
        strSQL += "           ) tmp1                                                " & vbCrLf
        strSQL += "UNION ALL                                                        " & vbCrLf
        strSQL += "SELECT                                                           " & vbCrLf
        strSQL += "           tmp2.TENPO                    AS  TENPO               " & vbCrLf
        strSQL += "         , tmp2.JAN                      AS  JAN                 " & vbCrLf
        strSQL += "         , 0                             AS  ZAI0_KOSU           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI0_DKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI0_UKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI1_KOSU           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI1_DKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI1_UKEI           " & vbCrLf
        strSQL += "         , tmp2.KOSU                     AS  ZAI2_KOSU           " & vbCrLf
        strSQL += "         , tmp2.DKEI                     AS  ZAI2_DKEI           " & vbCrLf
        strSQL += "         , tmp2.UKEI                     AS  ZAI2_UKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI3_KOSU           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI3_DKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI3_UKEI           " & vbCrLf
        strSQL += "  FROM     (                                                     " & vbCrLf
        '2012.04.04 MOD
        strSQL += Replace(strSQL2, "%DATE%", DATE2_T.ToString())
        ' tmp2 is evaluated at DATE2_T and fills the ZAI2 columns.
        strSQL += "           ) tmp2                                                " & vbCrLf
        strSQL += "UNION ALL                                                        " & vbCrLf
        strSQL += "SELECT                                                           " & vbCrLf
        strSQL += "           tmp3.TENPO                    AS  TENPO               " & vbCrLf
        strSQL += "         , tmp3.JAN                      AS  JAN                 " & vbCrLf
        strSQL += "         , 0                             AS  ZAI0_KOSU           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI0_DKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI0_UKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI1_KOSU           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI1_DKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI1_UKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI2_KOSU           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI2_DKEI           " & vbCrLf
        strSQL += "         , 0                             AS  ZAI2_UKEI           " & vbCrLf
        strSQL += "         , tmp3.KOSU                     AS  ZAI3_KOSU           " & vbCrLf
        strSQL += "         , tmp3.DKEI                     AS  ZAI3_DKEI           " & vbCrLf
        strSQL += "         , tmp3.UKEI                     AS  ZAI3_UKEI           " & vbCrLf
        strSQL += "  FROM     (                                                     " & vbCrLf
        '2012.04.04 MOD
        strSQL += Replace(strSQL2, "%DATE%", DATE3_T.ToString())
        ' tmp3 is evaluated at DATE3_T and fills the ZAI3 columns.
        strSQL += "           ) tmp3                                                " & vbCrLf
        ' Closes the union of the four blocks; the inline view has no alias, and the outer SELECT
        ' refers to its columns by bare name.
        strSQL += "           )                                                     " & vbCrLf
        ' Pivots the four dates onto one row. For example, a JAN with 14 units at DATE0_T and 20
        ' at DATE3_T and nothing else yields ZAI0_KOSU 14, ZAI3_KOSU 20 and zeros in the other
        ' groups.
        strSQL += "  GROUP BY TENPO, JAN                                            " & vbCrLf
        strSQL += ")                                                                " & vbCrLf

        ' Returns only the text; nothing is executed here, and the filter members are read again
        ' on every call.
        Return strSQL


    End Function

End Class
