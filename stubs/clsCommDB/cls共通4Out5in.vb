' Stand-in for the company rounding class cls共通4Out5in.mcls共通4Out5in: rounds a Decimal to a number of decimals.
Namespace cls共通4Out5in

    Public Class mcls共通4Out5in

        Public mdecInData As Decimal            ' 入力値
        Public mintInType As Integer            ' 端数処理 (0=切捨て、1=四捨五入、2=切上げ)
        Public mintInKETA As Integer            ' 小数点以下の桁数
        Public mdecOutData As Decimal           ' 結果

        '----------------------------------------------------------------
        '   端数処理 : mdecInData → mdecOutData
        '----------------------------------------------------------------
        Public Sub sub4Out5In()
            mdecOutData = fnc端数処理(mdecInData, mintInType, mintInKETA)
        End Sub

        ' 切捨て・切上げは 0 から見た向き (負の値も絶対値で処理)
        Friend Shared Function fnc端数処理(ByVal decData As Decimal, ByVal intType As Integer, ByVal intKeta As Integer) As Decimal
            Dim decScale As Decimal = CDec(10 ^ intKeta)

            Select Case intType
                Case 0
                    Return Decimal.Truncate(decData * decScale) / decScale
                Case 2
                    Return Math.Sign(decData) * Decimal.Ceiling(Math.Abs(decData) * decScale) / decScale
                Case Else
                    Return Math.Round(decData, intKeta, MidpointRounding.AwayFromZero)
            End Select
        End Function

    End Class

End Namespace
