' Shared helpers for forms: tax conversions, printer choice, a calendar popup, parsing of numbers
' and dates typed into text boxes, and padding or trimming by Shift_JIS byte width. The tax
' functions first pick a rate from the tax master, either from the cached gdtbTaxmf or through
' gobjBumon and gobjTaxmf. They then set the amount, rounding type, digit count and rate on the
' shared gobj共通TAX object, run its calculation and read the result back. Because that object and
' the master objects are shared globals, each call sets every input before running the
' calculation.
Option Explicit On

Module modMyTool

    ''' <summary>
    ''' Converts a tax-inclusive amount to tax-exclusive using the cached tax table rather than a
    ''' database lookup.
    ''' </summary>
    Public Function ExcludTax(amount As Decimal, taxno As Integer) As Decimal
        Dim taxrate As Decimal
        taxrate = 0
        Dim TAX As DataRow = modH2540HRMF_Get.gdtbTaxmf.Rows.Find(taxno)
        ' An unknown tax code leaves the rate at 0.
        If TAX IsNot Nothing Then
            Dim zdate As Integer = TAX("ZDATE")
            ' ZDATE is compared with gintSTART_Date as a plain integer. For example, ZDATE
            ' 20191001 with start 20190930 gives RITU1, while start 20191001 gives RITU2; ZDATE 0
            ' always gives RITU1.
            If zdate = 0 OrElse zdate > gintSTART_Date Then
                taxrate = TAX("RITU1")
            Else
                taxrate = TAX("RITU2")
            End If
        End If
        With gobj共通TAX
            .mdecTAXInData = amount
            ' Rounding uses the global gint端数処理, not a caller-supplied type as in fncGet税抜額.
            .mintInType = gint端数処理
            .mintInKeta = 0
            .mintTAX = taxrate
            .subTAXOut()
        End With
        ExcludTax = gobj共通TAX.mdecTAXOutData
    End Function

    '税込額の取得 
    Public Function fncGet税込額(dec税抜額 As Decimal, int端数処理 As Integer, ByVal intBumon As Integer) As Decimal
        ' Tax code 1 is used unless a positive department code supplies its own tax code.
        Dim intTAXNO As Integer = 1
        Dim dec税率 As Decimal = 0
        ' Starts True so the tax lookup still runs when no department is given.
        Dim blnCheck As Boolean = True
        Dim strMSG As String

        'Ver13
        If 0 < intBumon Then

            '部門マスタ取得
            gobjBumon.mudtBUMON = New clsBUMON.mclsBUMON.Data(0) {}

            With gobjBumon
                .mudtBUMON(0).mintKAISYA = gintIni会社                      '会社
                .mudtBUMON(0).mintCD = intBumon                             '部門CD
                blnCheck = .fnc部門_get()                                   '部門マスタ取得
            End With

            ' If the department lookup fails, the tax lookup is skipped, and the rate stays 0.
            If blnCheck Then
                intTAXNO = gobjBumon.mudtBUMON(0).mintTAXNO
            End If
        End If


        '消費税　取得

        If blnCheck Then

            ' A fresh one-element array is needed before fncTAXMF_Check reads the company and
            ' code.
            gobjTaxmf.mudtTAXMF = New clsTAXMF.mclsTAXMF.Data(0) {}
            With gobjTaxmf
                .mintKAISYA = gintIni会社                                   '会社
                .mintCD = intTAXNO                                          '消費税率コード
                blnCheck = .fncTAXMF_Check                                  '消費税マスタ取得

                If blnCheck = True Then
                    ' Refreshes the system date used for the rate switch, whereas ExcludTax
                    ' compares against gintSTART_Date.
                    gobjCommDB.pfcGetSysdate()
                    '経理連優先チェックを入れているとき、関連する日付が入っている場合は新しい消費税を採用
                    If gobjTaxmf.mudtTAXMF(0).mintZDATE = 0 Or gobjTaxmf.mudtTAXMF(0).mintZDATE > gobjCommDB.mintSYSDATE Then
                        dec税率 = .mdecRITU1
                    Else
                        dec税率 = .mdecRITU2
                    End If
                End If

            End With

        End If

        ' After the warning, the calculation still runs with rate 0.
        If blnCheck = False Then

            strMSG = "税率の取得失敗。 税率 = 0"
            MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

        With gobj共通TAX
            ' The exclusive amount goes into the Out field because subTAXIN works from Out to In;
            ' the inclusive result is then read from mdecTAXInData.
            .mdecTAXOutData = dec税抜額
            .mintInType = int端数処理
            .mintInKeta = 0
            .mintTAX = dec税率
            .subTAXIN()
        End With
        fncGet税込額 = gobj共通TAX.mdecTAXInData     ''税込額

        Return fncGet税込額

    End Function

    '税抜額の取得 
    Public Function fncGet税抜額(dec税込額 As Decimal, int端数処理 As Integer, ByVal intBumon As Integer) As Decimal
        ' Same rate selection as fncGet税込額, run in the opposite direction through subTAXOut.
        Dim blnCheck As Boolean = True
        Dim intTAXNO As Integer = 1
        Dim dec税率 As Decimal = 0
        Dim strMSG As String

        'Ver13
        If 0 < intBumon Then

            '部門マスタ取得
            gobjBumon.mudtBUMON = New clsBUMON.mclsBUMON.Data(0) {}

            With gobjBumon
                .mudtBUMON(0).mintKAISYA = gintIni会社                      '会社
                .mudtBUMON(0).mintCD = intBumon                             '部門CD
                blnCheck = .fnc部門_get()                                   '部門マスタ取得
            End With

            If blnCheck Then
                intTAXNO = gobjBumon.mudtBUMON(0).mintTAXNO
            End If
        End If


        '消費税　取得

        If blnCheck Then

            gobjTaxmf.mudtTAXMF = New clsTAXMF.mclsTAXMF.Data(0) {}
            With gobjTaxmf
                .mintKAISYA = gintIni会社                                   '会社
                .mintCD = intTAXNO                                          '消費税率コード
                blnCheck = .fncTAXMF_Check                                  '消費税マスタ取得

                If blnCheck = True Then
                    gobjCommDB.pfcGetSysdate()
                    '経理連優先チェックを入れているとき、関連する日付が入っている場合は新しい消費税を採用
                    If gobjTaxmf.mudtTAXMF(0).mintZDATE = 0 Or gobjTaxmf.mudtTAXMF(0).mintZDATE > gobjCommDB.mintSYSDATE Then
                        dec税率 = .mdecRITU1
                    Else
                        dec税率 = .mdecRITU2
                    End If
                End If

            End With

        End If

        ' Both a failed department lookup and a failed tax lookup lead here, and the amount is
        ' still converted at rate 0.
        If blnCheck = False Then

            strMSG = "税率の取得失敗。 税率 = 0"
            MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If


        With gobj共通TAX
            ' The inclusive amount goes into the In field, and the exclusive result is read from
            ' mdecTAXOutData.
            .mdecTAXInData = dec税込額
            .mintInType = int端数処理
            .mintInKeta = 0
            .mintTAX = dec税率
            .subTAXOut()
        End With
        fncGet税抜額 = gobj共通TAX.mdecTAXOutData     ''税抜額

        Return fncGet税抜額

    End Function

    'プリンター選択
    Public Function fncCheckPrinter(strMyPrinter As String) As String
        ' Picks a printer in this order: the requested one if installed, then the INI printer if
        ' installed, then the system default. If there is no default, it returns an empty string.
        Dim strMyDefaultPrinter As String
        Dim strTemp As String
        Dim blnCheck As Boolean

        strMyDefaultPrinter = ""
        blnCheck = False

        '-----------------------------
        '定義済みプリンタドライバの数

        Dim ps As New System.Drawing.Printing.PrinterSettings

        For Each strTemp In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            ' PrinterName must be assigned before IsDefaultPrinter can report on that printer.
            ps.PrinterName = strTemp
            If ps.IsDefaultPrinter Then
                strMyDefaultPrinter = strTemp
            End If
            If strTemp = gstrIniプリンター Then
                blnCheck = True
            End If

            ' Returns at once on a match, since the requested printer outranks both the INI
            ' printer and the default.
            If strTemp = strMyPrinter Then
                fncCheckPrinter = strMyPrinter
                Exit Function
            End If
        Next

        If blnCheck = True Then
            fncCheckPrinter = gstrIniプリンター
            Exit Function
        End If

        fncCheckPrinter = strMyDefaultPrinter

    End Function


    'カレンダー
    Public Sub subShowCalendar(sender As Object)

        ' sender must be a Control; any other object makes CType throw.
        Dim txtTextBox As Control = CType(sender, Control)

        If txtTextBox.Enabled = True Then
            Dim frmCalendar As New FrmMCalendar.mFrmMCalendar
            ' Places the popup just below the control, in screen coordinates.
            frmCalendar.Location = txtTextBox.PointToScreen(New Point(0, txtTextBox.Height))
            frmCalendar.ShowDialog(txtTextBox.FindForm)
            ' The text is changed only when the calendar reports that a date was chosen.
            If frmCalendar.mblnOutFlag Then
                txtTextBox.Text = Format(frmCalendar.mdtmOutDate, "yyyy/MM/dd")
            End If
            ' A form shown with ShowDialog is not disposed on close, so it is disposed here.
            frmCalendar.Dispose()
            frmCalendar = Nothing
        End If

    End Sub

    '消費税名称　取得処理
    Public Function fncGetTaxName(intTax As Integer) As String
        Dim strTaxName As String

        strTaxName = ""

        ' Maps 0, 1 and 2 to the tax-type labels; any other value gives an empty string.
        Select Case intTax
            Case 0
                strTaxName = "外税"
            Case 1
                strTaxName = "内税"
            Case 2
                strTaxName = "非課税"
        End Select

        fncGetTaxName = strTaxName

    End Function


    '空欄は０に変換
    Public Function fncCheckNothing(objValue As Object) As String
        Dim strCHK As String
        strCHK = ""

        ' Nothing becomes "0", but an empty string comes back as "".
        If objValue Is Nothing Then
            fncCheckNothing = "0"
            Exit Function
        End If

        strCHK = Replace(objValue.ToString(), ",", "")
        ' Also strips the backslash, which Japanese fonts show as the yen sign, so "\1,200"
        ' becomes "1200".
        strCHK = Replace(strCHK, "\", "")

        fncCheckNothing = strCHK

    End Function

    Public Function fncCheck_CInt(strValue As String) As Integer

        ' A blank or all-space string gives 0 instead of a conversion error.
        If Trim(strValue) = "" Then
            Return 0
        End If

        Dim strCheck As String = strValue

        ' Removes separators so "1,234" gives 1234 and "12:30" gives 1230; any other non-digit
        ' text makes CInt throw.
        strCheck = Replace(strCheck, ",", "")
        strCheck = Replace(strCheck, "/", "")
        strCheck = Replace(strCheck, ":", "")

        Return CInt(strCheck)

    End Function

    Public Function fncCheck_CLng(strValue As String) As Long

        If Trim(strValue) = "" Then
            Return 0
        End If

        Dim strCheck As String = strValue

        ' Same clean-up as fncCheck_CInt, but the result is a Long for values beyond the Integer
        ' range.
        strCheck = Replace(strCheck, ",", "")
        strCheck = Replace(strCheck, "/", "")
        strCheck = Replace(strCheck, ":", "")

        Return CLng(strCheck)

    End Function

    Public Function fncCheckJAN_Tool(strJanValue As String, blnChk_Cancel As Boolean) As Boolean

        Dim blnCheck As Boolean = False

        Dim strERR As String = ""

        ' OrElse keeps CLng from running on an empty string; non-numeric text still throws.
        If strJanValue = "" OrElse CLng(strJanValue) = 0 Then
            strERR = "商品コードの入力がありません"
        Else

            gobj共通JAN.mlngInJAN = CLng(strJanValue)
            If gobj共通JAN.fncＪＡＮ_Chk() Then
                blnCheck = True
            Else
                strERR = "商品コードのチェックディジット エラー"
            End If

        End If

        ' blnChk_Cancel only hides the message; the function still returns False on error.
        If strERR <> "" AndAlso Not blnChk_Cancel Then
            MessageBox.Show(strERR, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return blnCheck

    End Function

    '半角サイズの右側パディング
    Public Function fncPadRightByte(ByVal strSource As String, ByVal intWidth As Integer) As String
        Dim ret As String = strSource
        ' Shift_JIS counts full-width characters as 2 bytes. For example, "日本" (4 bytes) padded to
        ' 6 gets two spaces. A longer string is returned unchanged, never cut.
        Dim intByteCount As Integer = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strSource)
        If intWidth > intByteCount Then ret = strSource & Space(intWidth - intByteCount)
        fncPadRightByte = ret
    End Function

    '    半角サイズでトリム
    Public Function fncTrimByteSize(ByVal strSource As String, ByVal intWidth As Integer) As String
        fncTrimByteSize = "" & strSource
        ' Drops one character at a time from the end until the byte count fits. For example, "日本a"
        ' at width 4 becomes "日本". If not even one character fits, the loop ends on the first
        ' character.
        For i As Integer = strSource.Length To 1 Step -1
            fncTrimByteSize = strSource.Substring(0, i)
            Dim intByteCount As Integer = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(fncTrimByteSize)
            If intByteCount <= intWidth Then Exit For
        Next
    End Function

    '全角チェック (True:2バイト含む/ False:1バイトのみ)
    Public Function fncCheck_2ByteStr(ByVal strStr As String) As Boolean

        Dim intByteCount As Integer = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strStr)

        ' Length equals the Shift_JIS byte count only when every character takes one byte.
        If strStr.Length = intByteCount Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Completes a partly typed date using the leading digits of today's date. An empty entry gives
    ''' today, and an invalid result gives an empty string.
    ''' </summary>
    Public Function fcCheckDate(ByVal strValue As String) As String

        Dim strTempDate As String
        Dim strSysDate As String
        Dim intHENKAN As Integer

        ' Removing slashes first means "3/15" becomes "315" and is handled as month and day.
        strTempDate = strValue.Replace("/", "")

        strSysDate = Format(Now, "yyyyMMdd")

        Select Case strTempDate
            Case ""
                ': 空欄の場合はシステム日付をSet
                Return Format(Now, "yyyy/MM/dd")
        End Select

        ' With today 20240315: "5" gives 20240305, "315" gives 20240315, "250101" gives 20250101,
        ' and "0240101" gives 20240101. Input longer than 8 digits leaves intHENKAN at 0, which
        ' fails the date check.
        Select Case Len(strTempDate)
            Case 1, 2

                intHENKAN = CInt(strSysDate.Substring(0, 6)) * 100 + CInt(strTempDate)

            Case 3, 4

                intHENKAN = CInt(strSysDate.Substring(0, 4)) * 10000 + CInt(strTempDate)

            Case 5, 6

                intHENKAN = CInt(strSysDate.Substring(0, 2)) * 1000000 + CInt(strTempDate)

            Case 7

                intHENKAN = CInt(strSysDate.Substring(0, 1)) * 10000000 + CInt(strTempDate)

            Case 8

                intHENKAN = CInt(strTempDate)
        End Select

        ' IsDate rejects impossible dates such as 20240230, so they come back as "".
        If IsDate(Format(intHENKAN, "####/##/##")) Then

            Return Format(intHENKAN, "####/##/##")

        Else
            Return ""
        End If


    End Function

    '四捨五入
    Public Function fncRound(decValue As Decimal, intDigit As Integer, int小数端数計算 As Integer) As Decimal

        ' Rounding is delegated to the shared object with the value, rounding type and number of
        ' decimal digits, then read back from mdecOutData.
        With gobj共通4Out5in
            .mdecInData = decValue
            .mintInType = int小数端数計算
            .mintInKETA = intDigit        '小数点より下の桁数を変数(char)
            .sub4Out5In()
        End With

        Return gobj共通4Out5in.mdecOutData
    End Function

End Module
