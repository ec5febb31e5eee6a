' Stand-in for the company's input box NnsTextBox.NnsTextBox: a TextBox that lets through only the
' keys its mode allows, caps the input in Shift_JIS bytes, fills the default, checks the range or the
' date and applies the format when left, and moves on with Enter.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Windows.Forms

Namespace NnsTextBox

    Public Class NnsTextBox
        Inherits TextBox

        ' // 入力文字種
        Public Enum CHAR_MODE
            IME_DISABLE
            Unrestricted
            Hankaku
        End Enum

        ' // 入力モード
        Public Enum USE_MODE
            NUMBER_ONLY
            DATE_ONLY
            Number
            Only
        End Enum

        ' // 全ボックス共通：False の間は終了チェックをしない
        Public Shared NnsExitCheckSh As Boolean = True

        Private Shared ReadOnly mencSJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Public Property NnsCharMode As CHAR_MODE = CHAR_MODE.Unrestricted
        Public Property NnsDecimal As Integer
        Public Property NnsDefault As String = ""
        Public Property NnsErrValue As Boolean
        Public Property NnsExitCheck As Boolean
        Public Property NnsFormat As String = ""
        Public Property NnsMaxByte As Integer = 32767
        Public Property NnsMaxValue As Decimal
        Public Property NnsMinValue As Decimal
        Public Property NnsMode As USE_MODE = USE_MODE.Only
        Public Property NnsMsg As String = ""
        Public Property NnsNextFocus As Boolean
        Public Property NnsOnlyChar As String = ""
        Public Property NnsSelAll As Boolean
        Public Property Nnsﾏｲﾅｽ As Boolean

        ' // 入力文字の制限（モード・バイト数）
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Exit Sub

            Dim strNew As String = Text.Remove(SelectionStart, SelectionLength).Insert(SelectionStart, e.KeyChar)
            If Not fnc文字OK(e.KeyChar) OrElse mencSJIS.GetByteCount(strNew) > NnsMaxByte Then
                e.Handled = True
            End If
        End Sub

        Private Function fnc文字OK(ByVal c As Char) As Boolean
            If NnsOnlyChar <> "" AndAlso NnsOnlyChar.IndexOf(c) >= 0 Then Return True
            Dim blnNum As Boolean = (c >= "0"c AndAlso c <= "9"c)
            Select Case NnsMode
                Case USE_MODE.NUMBER_ONLY, USE_MODE.Number
                    Return blnNum OrElse (c = "-"c AndAlso Nnsﾏｲﾅｽ AndAlso SelectionStart = 0 _
                                          AndAlso Text.Remove(0, SelectionLength).IndexOf("-"c) < 0)
                Case USE_MODE.DATE_ONLY
                    Return blnNum OrElse c = "/"c
                Case Else
                    Return NnsOnlyChar = ""
            End Select
        End Function

        ' // 入った時に全選択
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If NnsSelAll Then
                SelectAll()
                If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf SelectAll))
            End If
        End Sub

        ' // Enter で次の項目へ
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse e.KeyCode <> Keys.Enter OrElse Not NnsNextFocus Then Exit Sub
            e.Handled = True
            e.SuppressKeyPress = True
            Dim frm As Form = FindForm()
            If frm IsNot Nothing Then frm.SelectNextControl(Me, True, True, True, True)
        End Sub

        ' // 抜ける時：既定値・終了チェック・書式
        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            If Text.Trim() = "" AndAlso NnsDefault <> "" Then Text = NnsDefault

            If NnsExitCheck AndAlso NnsExitCheckSh AndAlso Not fnc値OK() Then
                NnsErrValue = True
                MsgBox(NnsMsg, MsgBoxStyle.Exclamation)
                e.Cancel = True
                BeginInvoke(New MethodInvoker(AddressOf sub再入力))
            Else
                NnsErrValue = False
                sub書式()
            End If
            MyBase.OnValidating(e)
        End Sub

        ' // メッセージの後、この項目で入力し直す
        Private Sub sub再入力()
            Focus()
            SelectAll()
        End Sub

        Private Function fnc値OK() As Boolean
            Dim strText As String = Text.Trim()
            If strText = "" Then Return True
            Select Case NnsMode
                Case USE_MODE.DATE_ONLY
                    Dim strYMD As String = fnc日付(strText)
                    If strYMD Is Nothing Then Return False
                    Dim decYMD As Decimal = CDec(strYMD)
                    If decYMD < NnsMinValue OrElse decYMD > NnsMaxValue Then Return False
                    Dim dtm As Date
                    Return decYMD = 0 OrElse Date.TryParseExact(strYMD, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, dtm)
                Case USE_MODE.NUMBER_ONLY, USE_MODE.Number
                    Dim decValue As Decimal
                    If Not Decimal.TryParse(strText, NumberStyles.Number, CultureInfo.InvariantCulture, decValue) Then Return False
                    Return decValue >= NnsMinValue AndAlso decValue <= NnsMaxValue
                Case Else
                    Return True
            End Select
        End Function

        Private Sub sub書式()
            Dim strText As String = Text.Trim()
            If NnsFormat = "" OrElse strText = "" Then Exit Sub
            Select Case NnsMode
                Case USE_MODE.DATE_ONLY
                    Dim strYMD As String = fnc日付(strText)
                    If strYMD IsNot Nothing Then Text = CDec(strYMD).ToString(NnsFormat, CultureInfo.InvariantCulture)
                Case USE_MODE.NUMBER_ONLY, USE_MODE.Number
                    Dim decValue As Decimal
                    If Decimal.TryParse(strText, NumberStyles.Number, CultureInfo.InvariantCulture, decValue) Then
                        Text = decValue.ToString(NnsFormat, CultureInfo.InvariantCulture)
                    End If
            End Select
        End Sub

        ' // "20240115" / "2024/01/15" / "2024/1/5" → "20240115"（日付の形でなければ Nothing）
        Private Shared Function fnc日付(ByVal strText As String) As String
            If strText.IndexOf("/"c) >= 0 Then
                Dim strPart() As String = strText.Split("/"c)
                If strPart.Length <> 3 OrElse strPart(0).Length > 4 OrElse strPart(1).Length > 2 OrElse strPart(2).Length > 2 Then Return Nothing
                strText = strPart(0).PadLeft(4, "0"c) & strPart(1).PadLeft(2, "0"c) & strPart(2).PadLeft(2, "0"c)
            End If
            If strText.Length <> 8 Then Return Nothing
            For Each c As Char In strText
                If c < "0"c OrElse c > "9"c Then Return Nothing
            Next
            Return strText
        End Function

    End Class

End Namespace
