Imports System.Drawing.Printing
Imports PdfSharp.Drawing
Imports PdfSharp.Drawing.Layout
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

'''=========================================================================
'''<summary>ファーストセラー一覧表の出力（プレビュー・印刷・ＰＤＦ）</summary>
'''<remarks>gdtbMain の１行を Template1 の Row と同じ４段で出力する。
''' 頁の描画は印刷（PrintDocument）とＰＤＦ（PDFsharp）で共通。</remarks>
'''=========================================================================
Module modH2540Print

    '帳票フォント（IPAゴシック）
    Private Const mstrFontNm As String = "IPAGothic"
    ''' <summary>
    ''' GetFont reads this file for every typeface PDFsharp asks for.
    ''' </summary>
    Private Const mstrFontFile As String = "/usr/share/fonts/opentype/ipafont-gothic/ipag.ttf"

    '座標の単位は 1/100 インチ（A4 横：1169 × 827）
    Private Const mintPageW As Integer = 1169
    ''' <summary>
    ''' 1169 × 827 hundredths of an inch is 11.69 × 8.27 inches, an A4 sheet lying sideways.
    ''' </summary>
    Private Const mintPageH As Integer = 827
    ''' <summary>
    ''' A left margin of 86 plus a width of 997 puts the right edge at 1083, leaving 86 on the right
    ''' as well.
    ''' </summary>
    Private Const mintLeft As Integer = 86
    Private Const mintWidth As Integer = 997
    ''' <summary>
    ''' The four heading rows fill 125 to 181, and the lower rule is drawn at 183.
    ''' </summary>
    Private Const mint見出しTop As Integer = 125
    ''' <summary>
    ''' Height of one of the four stacked rows in a heading or record block.
    ''' </summary>
    Private Const mint行高 As Integer = 14
    ''' <summary>
    ''' Each record takes 4 × 14 + 4 = 60. Ten records starting at 183 end at 783, inside the page
    ''' height of 827.
    ''' </summary>
    Private Const mint明細件数 As Integer = 10          '１頁の明細件数

    '列の位置と幅（Template1 の Row から。0 は SEQ、1～9 は見出し項目 1～9）
    Private ReadOnly mintColX() As Integer = {0, 24, 215, 320, 381, 481, 573, 656, 761, 879}
    ''' <summary>
    ''' The columns touch end to end: 0+24=24, 24+191=215 and so on, up to 879+118=997, which equals
    ''' mintWidth.
    ''' </summary>
    Private ReadOnly mintColW() As Integer = {24, 191, 105, 61, 100, 92, 83, 105, 118, 118}

    '明細の項目（Row のセル順。段 1～4 × 見出し項目 1～9、JAN_NM は３・４段目）
    Private ReadOnly mstr項目(,) As String = {
        {"SIIRE", "SIIRE_KOSU", "WEEK0", "WEEK0_URIAGE", "WEEK0_ZAIKO", "WEEK0_SYOKARITU", "TONYUBI", "TOSYO_UKIN", "URIAGE_KINGAKU"},
        {"HINBAN", "URIAGE_KOSU", "WEEK1", "WEEK1_URIAGE", "WEEK1_ZAIKO", "WEEK1_SYOKARITU", "ZAIRYU_NISSU", "BAIHENBI", "ARARIEKI"},
        {"JAN_NM", "ZAIKO_KOSU", "WEEK2", "WEEK2_URIAGE", "WEEK2_ZAIKO", "WEEK2_SYOKARITU", "DKIN", "BAIHEN_UKIN", ""},
        {"", "SYOKARITU", "WEEK3", "WEEK3_URIAGE", "WEEK3_ZAIKO", "WEEK3_SYOKARITU", "", "", ""}}

    ''' <summary>
    ''' Reset by the BeginPrint handler and raised once per PrintPage, so each print or preview run
    ''' starts again at page 1.
    ''' </summary>
    Private mintPage As Integer          '印刷中の頁
    ''' <summary>
    ''' Set before any page is drawn, and used both for the "n / max" text and to stop paging.
    ''' </summary>
    Private mintPageMax As Integer       '総頁数
    ''' <summary>
    ''' mstr作成日 and mstr条件 are computed once per output, so every page shows the same timestamp and
    ''' conditions.
    ''' </summary>
    Private mstr作成日 As String
    Private mstr条件() As String         '検索条件（３行）

    '''=========================================================================
    '''<summary>帳票出力</summary>
    '''<param name="intPrintType">1:プレビュー 2:印刷 3:ＰＤＦ</param>
    '''<param name="frmOwner">プレビューの親画面</param>
    '''=========================================================================
    Public Sub sub帳票出力(ByVal intPrintType As Integer, ByVal frmOwner As IWin32Window)

        ' For example 23 rows gives Ceiling(2.3) = 3 pages. Zero rows still gives 1 page, with
        ' headings and no records.
        mintPageMax = Math.Max(1, CInt(Math.Ceiling(gdtbMain.Rows.Count / mint明細件数)))
        mstr作成日 = Format(Now, "yyyy/MM/dd HH:mm")
        mstr条件 = fnc検索条件()

        Select Case intPrintType
            Case 1, 2
                Using pd As New PrintDocument
                    pd.DocumentName = gHeaderTitle
                    ' Mono のプレビューは Landscape を見ないので、A4 横の大きさの用紙にする
                    pd.DefaultPageSettings.PaperSize = New PaperSize("A4", mintPageW, mintPageH)
                    ' Lets a preview render from page 1 again each time it regenerates.
                    AddHandler pd.BeginPrint, Sub(sender As Object, e As PrintEventArgs) mintPage = 0
                    AddHandler pd.PrintPage, AddressOf subPrintPage

                    If intPrintType = 1 Then
                        Using dlg As New PrintPreviewDialog
                            dlg.Document = pd
                            dlg.WindowState = FormWindowState.Maximized
                            dlg.ShowDialog(frmOwner)
                        End Using
                    Else
                        ' A non-empty result replaces the printer. An empty one leaves the
                        ' document's default printer.
                        Dim strPrinter As String = fncCheckPrinter(Trim(gstrPrinterNm))
                        If strPrinter <> "" Then pd.PrinterSettings.PrinterName = strPrinter
                        ' StandardPrintController prints without the progress dialog shown by the
                        ' default controller.
                        pd.PrintController = New StandardPrintController
                        pd.Print()
                    End If
                End Using

            Case 3
                ' The PDF goes to the file name held in gobjCommDB.mstrCSV_Write_File_Name.
                subPDF出力(gobjCommDB.mstrCSV_Write_File_Name)
        End Select

    End Sub

    '印刷・プレビューの１頁
    Private Sub subPrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        mintPage += 1
        ' IsPreview decides whether cls描画 switches the page unit to points or draws unscaled.
        Using obj As New cls描画(e.Graphics, CType(sender, PrintDocument).PrintController.IsPreview)
            sub頁描画(obj, mintPage)
        End Using
        ' With 3 pages, pages 1 and 2 report more pages and page 3 ends the job.
        e.HasMorePages = (mintPage < mintPageMax)
    End Sub

    'ＰＤＦ出力
    Private Sub subPDF出力(ByVal strFile As String)
        ' The resolver is global, so it is installed only when none is set and an existing one is
        ' kept.
        If GlobalFontSettings.FontResolver Is Nothing Then
            GlobalFontSettings.FontResolver = New clsFontResolver
        End If

        Using doc As New PdfDocument
            doc.Info.Title = gHeaderTitle
            For intPage As Integer = 1 To mintPageMax
                Dim page As PdfPage = doc.AddPage()
                ' 1169 × 0.72 = 841.68 pt and 827 × 0.72 = 595.44 pt, which is A4 sideways in
                ' points.
                page.Width = XUnit.FromPoint(mintPageW * 0.72)
                page.Height = XUnit.FromPoint(mintPageH * 0.72)
                ' Each page's XGraphics is disposed before the next page is added and before the
                ' document is saved.
                Using xgrp As XGraphics = XGraphics.FromPdfPage(page)
                    Using obj As New cls描画(xgrp)
                        sub頁描画(obj, intPage)
                    End Using
                End Using
            Next
            ' Writes the whole document to the path, overwriting any existing file.
            doc.Save(strFile)
        End Using
    End Sub

    '''=========================================================================
    '''<summary>１頁の描画（ヘッダー・見出し・明細）</summary>
    '''=========================================================================
    Private Sub sub頁描画(ByVal obj As cls描画, ByVal intPage As Integer)
        Dim intY As Integer
        Dim intR As Integer

        'タイトル・プログラムＩＤ・作成日・頁
        obj.subText(gHeaderTitle, 2, mintLeft, 30, mintWidth, 30, 1)
        ' The program ID sits left-aligned in the same band as the centred title.
        obj.subText(gstrPGMID, 1, mintLeft, 30, 300, 15, 0)
        ' The 300-wide box ends at the right edge and is right-aligned, so the date lines up with
        ' the page number below.
        obj.subText("作成日 " & mstr作成日, 1, mintLeft + mintWidth - 300, 30, 300, 15, 2)
        obj.subText("頁 " & intPage & " / " & mintPageMax, 1, mintLeft + mintWidth - 300, 45, 300, 15, 2)

        '検索条件
        For intI As Integer = 0 To 2
            ' The three condition lines go at y 68, 83 and 98 in the size-9 font.
            obj.subText(mstr条件(intI), 1, mintLeft, 68 + intI * 15, mintWidth, 15, 0)
        Next

        '見出し（帳票ヘッダー項目 A～D）
        intY = mint見出しTop
        ' Top rule of the heading block, at 125.
        obj.subLine(mintLeft, intY, mintLeft + mintWidth, intY)
        For intI As Integer = 1 To 4
            Dim strHead() As String = fnc見出し(intI)
            For intJ As Integer = 1 To 9
                ' Heading row intI sits at 125 + (intI - 1) × 14 and is centred. Columns 1 to 9
                ' take headings, and column 0 (SEQ) has none.
                obj.subText(strHead(intJ - 1), 0, mintLeft + mintColX(intJ), intY + (intI - 1) * mint行高, mintColW(intJ), mint行高, 1)
            Next
        Next
        ' 125 + 4 × 14 + 2 = 183, which is where the first record's upper rule goes.
        intY += 4 * mint行高 + 2
        obj.subLine(mintLeft, intY, mintLeft + mintWidth, intY)

        '明細
        For intR = (intPage - 1) * mint明細件数 To Math.Min(intPage * mint明細件数, gdtbMain.Rows.Count) - 1
            ' Page 3 of 23 rows draws rows 20 to 22. The Math.Min stops the last page at the final
            ' row.
            sub明細描画(obj, gdtbMain.Rows(intR), intY + 2)
            ' Moves down 60 per record and draws a rule under each one.
            intY += 4 * mint行高 + 4
            obj.subLine(mintLeft, intY, mintLeft + mintWidth, intY)
        Next
    End Sub

    '明細１件（４段）
    Private Sub sub明細描画(ByVal obj As cls描画, ByVal drw As DataRow, ByVal intY As Integer)
        ' SEQ is right-aligned in the 24-wide column 0 and drawn only on the first row.
        obj.subText(fnc項目編集(drw, "SEQ"), 0, mintLeft, intY, mintColW(0), mint行高, 2)
        For intI As Integer = 0 To 3
            For intJ As Integer = 0 To 8
                Dim strNm As String = mstr項目(intI, intJ)
                ' Empty names leave a cell blank, such as the ninth cell of row 3 and most of row
                ' 4.
                If strNm = "" Then Continue For
                Dim intAlign As Integer = 2
                ' Only the bare WEEK0 to WEEK3 names, 5 characters long, are centred. WEEK0_URIAGE
                ' and the other longer names fall through.
                If strNm.StartsWith("WEEK") AndAlso strNm.Length = 5 Then
                    intAlign = 1
                ElseIf TypeOf drw(strNm) Is String Then
                    intAlign = 0
                End If
                If strNm = "JAN_NM" Then
                    '商品名 カラー サイズ は２段で折り返す
                    obj.subText(fnc項目編集(drw, strNm), 0, mintLeft + mintColX(intJ + 1), intY + intI * mint行高, mintColW(intJ + 1), mint行高 * 2, intAlign, True)
                Else
                    ' intJ + 1 because index 0 of the column arrays belongs to SEQ.
                    obj.subText(fnc項目編集(drw, strNm), 0, mintLeft + mintColX(intJ + 1), intY + intI * mint行高, mintColW(intJ + 1), mint行高, intAlign)
                End If
            Next
        Next
    End Sub

    '項目の編集（Template1 の書式：金額・数量はカンマ、消化率は小数１桁、日付は yyyy/MM/dd）
    Private Function fnc項目編集(ByVal drw As DataRow, ByVal strNm As String) As String
        Dim objValue As Object = drw(strNm)

        ' Null gives an empty string, and subText draws nothing for it.
        If IsDBNull(objValue) OrElse objValue Is Nothing Then Return ""
        ' Strings come back as they are, untrimmed.
        If TypeOf objValue Is String Then Return CStr(objValue)
        If TypeOf objValue Is Date Then Return Format(objValue, "yyyy/MM/dd")
        ' Applies to SYOKARITU and every WEEKn_SYOKARITU: 12.345 gives "12.3".
        If strNm.EndsWith("SYOKARITU") Then Return Format(objValue, "#,##0.0")
        ' SEQ and SIIRE skip digit grouping: 12345 stays "12345".
        If strNm = "SEQ" OrElse strNm = "SIIRE" Then Return objValue.ToString
        ' Any other number is grouped: 1234567 gives "1,234,567".
        Return Format(objValue, "#,##0")
    End Function

    '帳票ヘッダー項目（1:A ～ 4:D）の見出し 1～9
    Private Function fnc見出し(ByVal intI As Integer) As String()
        ' Indexes 1 to 4 are read, one per heading row.
        With gudt帳票ヘッダー項目Data(intI)
            Return New String() {Trim(.mstrHeaderNm1), Trim(.mstrHeaderNm2), Trim(.mstrHeaderNm3),
                                 Trim(.mstrHeaderNm4), Trim(.mstrHeaderNm5), Trim(.mstrHeaderNm6),
                                 Trim(.mstrHeaderNm7), Trim(.mstrHeaderNm8), Trim(.mstrHeaderNm9)}
        End With
    End Function

    '検索条件の文字列（３行）
    Private Function fnc検索条件() As String()
        ' If neither base flag is set, strLine(0) starts as Nothing, and &= treats that as an
        ' empty string.
        Dim strLine(2) As String

        With ModH2540HR_Main.gudt検索条件
            If .bln指定日基準 Then
                strLine(0) = "基準：指定日基準（指定日 " & fnc日付編集(.int指定日) & "）"
            ElseIf .bln投入日基準 Then
                strLine(0) = "基準：投入日基準"
            End If
            ' A zero period bound prints as blank, so only the labels and the dash remain.
            strLine(0) &= "　投入期間：" & fnc日付編集(.int投入期間_F) & " ～ " & fnc日付編集(.int投入期間_T)
            If .bln品番単位 Then strLine(0) &= "　単位：品番単位"
            If .blnSKU単位 Then strLine(0) &= "　単位：ＳＫＵ単位"

            ' Only names that are not blank appear, each followed by a full-width space.
            strLine(1) = fnc条件名称("メーカー", .strMAKER_NM) & fnc条件名称("仕入先", .strSIIRE_NM)
            strLine(2) = fnc条件名称("シーズン", .strSEASON_NM) & fnc条件名称("部門", .strBUMON_NM) &
                         fnc条件名称("クラス", .strCLASS_NM) & fnc条件名称("担当", .strTANTO_NM)
        End With

        Return strLine
    End Function

    '選択された名称だけを出す
    Private Function fnc条件名称(ByVal strTitle As String, ByVal strNm As String) As String
        ' Trim of Nothing is an empty string, so Nothing is also dropped.
        If Trim(strNm) = "" Then Return ""
        Return strTitle & "：" & Trim(strNm) & "　"
    End Function

    'yyyymmdd → yyyy/MM/dd（0 は空欄）
    Private Function fnc日付編集(ByVal intDate As Integer) As String
        If intDate = 0 Then Return ""
        ' The number is filled into the digit places with slashes as literals: 12345678 gives
        ' "1234/56/78".
        Return Format(intDate, "0000/00/00")
    End Function

    '''=========================================================================
    '''<summary>描画先（印刷は Graphics、ＰＤＦは XGraphics）</summary>
    '''<remarks>引数の座標は 1/100 インチ</remarks>
    '''=========================================================================
    Private Class cls描画
        Implements IDisposable

        ''' <summary>
        ''' 72 points per inch divided by 100.
        ''' </summary>
        Private mdblK As Double = 0.72                                  '1/100 インチ → ポイント
        ''' <summary>
        ''' Indexed by the intFont argument of subText.
        ''' </summary>
        Private Shared ReadOnly msngSize() As Single = {8, 9, 14}      '0:明細 1:条件 2:タイトル
        ''' <summary>
        ''' Only one constructor runs, so either mgrp or mxgrp is set. subText and subLine test mgrp
        ''' to choose the path.
        ''' </summary>
        Private mgrp As Graphics
        Private mxgrp As XGraphics
        Private mfnt(2) As Font
        Private mxfnt(2) As XFont
        Private mpen As Pen
        Private mxpen As XPen

        Public Sub New(ByVal grp As Graphics, ByVal blnPreview As Boolean)
            mgrp = grp
            ' Mono は文字の位置に PageUnit を使わないので、印刷はポイント、プレビューは 1/100 インチ（画素）のまま描く
            ' 印刷の文字はポイント指定だと 96/72 倍に大きくなるので、ワールド単位（＝ポイント）で作る
            If blnPreview Then
                ' With a factor of 1, coordinates pass through unscaled.
                mdblK = 1
            Else
                ' Coordinates are then multiplied by 0.72: a left edge of 86 becomes 61.92 pt.
                mgrp.PageUnit = GraphicsUnit.Point
            End If
            ' A width of 0.5 in the current page unit.
            mpen = New Pen(Color.Black, 0.5!)
            For intI As Integer = 0 To 2
                ' Index 2 is the bold title font. When printing, the world unit under a point page
                ' unit makes size 8 mean 8 points.
                mfnt(intI) = New Font(mstrFontNm, msngSize(intI), If(intI = 2, FontStyle.Bold, FontStyle.Regular), If(blnPreview, GraphicsUnit.Point, GraphicsUnit.World))
            Next
        End Sub

        Public Sub New(ByVal xgrp As XGraphics)
            mxgrp = xgrp
            mxpen = New XPen(XColors.Black, 0.5)
            For intI As Integer = 0 To 2
                ' Unicode encoding lets Japanese characters be written to the PDF.
                mxfnt(intI) = New XFont(mstrFontNm, msngSize(intI), If(intI = 2, XFontStyleEx.Bold, XFontStyleEx.Regular),
                                        New XPdfFontOptions(PdfFontEncoding.Unicode))
            Next
        End Sub

        '文字（intAlign 0:左 1:中央 2:右、枠外は切る）
        Public Sub subText(ByVal strText As String, ByVal intFont As Integer, ByVal x As Double, ByVal y As Double,
                           ByVal w As Double, ByVal h As Double, ByVal intAlign As Integer, Optional ByVal blnWrap As Boolean = False)
            ' In Visual Basic a Nothing string also equals "", so it is skipped too.
            If strText = "" Then Exit Sub
            ' Insets each side by 2. Column 1 at x 110 with width 191 becomes x 112 with width
            ' 187.
            x += 2 : w -= 4                 '枠の余白

            If mgrp IsNot Nothing Then
                Using fmt As New StringFormat
                    ' Converts 0, 1 and 2 to Near, Center and Far.
                    fmt.Alignment = CType(intAlign, StringAlignment)
                    ' Wrapped text starts at the top of its box, and single lines are centred
                    ' vertically.
                    fmt.LineAlignment = If(blnWrap, StringAlignment.Near, StringAlignment.Center)
                    If Not blnWrap Then fmt.FormatFlags = StringFormatFlags.NoWrap
                    ' Mono は右寄せ・中央寄せの末尾が枠からはみ出て切れるので、切らない
                    If intAlign <> 0 Then fmt.FormatFlags = fmt.FormatFlags Or StringFormatFlags.NoClip
                    mgrp.DrawString(strText, mfnt(intFont), Brushes.Black, New RectangleF(CSng(x * mdblK), CSng(y * mdblK), CSng(w * mdblK), CSng(h * mdblK)), fmt)
                End Using
            Else
                Dim rect As New XRect(x * mdblK, y * mdblK, w * mdblK, h * mdblK)
                ' Save and Restore keep the cell's clip from reaching later drawing.
                Dim state As XGraphicsState = mxgrp.Save()
                ' Text running past the cell is cut off in the PDF.
                mxgrp.IntersectClip(rect)
                If blnWrap Then
                    Dim tf As New XTextFormatter(mxgrp)
                    ' XTextFormatter wraps the text inside the rectangle, and it accepts only
                    ' top-left layout.
                    tf.DrawString(strText, mxfnt(intFont), XBrushes.Black, rect, XStringFormats.TopLeft)
                Else
                    ' Indexed by intAlign: 0 is left, 1 is centre and 2 is right, all vertically
                    ' centred.
                    Dim fmt() As XStringFormat = {XStringFormats.CenterLeft, XStringFormats.Center, XStringFormats.CenterRight}
                    mxgrp.DrawString(strText, mxfnt(intFont), XBrushes.Black, rect, fmt(intAlign))
                End If
                mxgrp.Restore(state)
            End If
        End Sub

        '罫線
        Public Sub subLine(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
            If mgrp IsNot Nothing Then
                ' Both ends are scaled by the same factor as the text.
                mgrp.DrawLine(mpen, CSng(x1 * mdblK), CSng(y1 * mdblK), CSng(x2 * mdblK), CSng(y2 * mdblK))
            Else
                mxgrp.DrawLine(mxpen, x1 * mdblK, y1 * mdblK, x2 * mdblK, y2 * mdblK)
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Disposes only the pen and fonts created here. The Graphics objects stay with the
            ' code that passed them in.
            If mpen IsNot Nothing Then mpen.Dispose()
            For intI As Integer = 0 To 2
                If mfnt(intI) IsNot Nothing Then mfnt(intI).Dispose()
            Next
        End Sub
    End Class

    '''=========================================================================
    '''<summary>PDFsharp のフォント（どの書体も IPAゴシック）</summary>
    '''=========================================================================
    Private Class clsFontResolver
        Implements IFontResolver

        Public Function ResolveTypeface(ByVal familyName As String, ByVal isBold As Boolean, ByVal isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            ' Every family maps to the one face name, and the bold and italic requests are passed
            ' as flags for PDFsharp to simulate.
            Return New FontResolverInfo(mstrFontNm, isBold, isItalic)
        End Function

        Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
            ' The requested face name is ignored, and the file's bytes are read again on each
            ' call.
            Return System.IO.File.ReadAllBytes(mstrFontFile)
        End Function
    End Class

End Module
