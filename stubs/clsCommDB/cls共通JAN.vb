' Stand-in for the company JAN class cls共通JAN.mcls共通JAN: JAN/EAN-13 and EAN-8 check-digit test.
Namespace cls共通JAN

    Public Class mcls共通JAN

        Public mlngInJAN As Long                ' JANコード

        '----------------------------------------------------------------
        '   チェックディジット確認  True=正しい
        '   右端がチェックディジット、その左から 3,1,3,… の重み (先頭の 0 は影響しない)
        '----------------------------------------------------------------
        Public Function fncＪＡＮ_Chk() As Boolean
            If mlngInJAN <= 0 OrElse mlngInJAN > 9999999999999 Then Return False

            Dim strJAN As String = CStr(mlngInJAN)
            Dim intSum As Integer = 0
            Dim intWeight As Integer = 3

            For i As Integer = strJAN.Length - 2 To 0 Step -1
                intSum += CInt(strJAN.Substring(i, 1)) * intWeight
                intWeight = 4 - intWeight
            Next

            Return (10 - intSum Mod 10) Mod 10 = CInt(strJAN.Substring(strJAN.Length - 1, 1))
        End Function

    End Class

End Namespace
