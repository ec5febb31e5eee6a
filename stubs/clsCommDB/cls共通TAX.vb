' Stand-in for the company consumption-tax class cls共通TAX.mcls共通TAX: tax-exclusive from inclusive and back.
Namespace cls共通TAX

    Public Class mcls共通TAX

        Public mdecTAXInData As Decimal         ' 税込額
        Public mdecTAXOutData As Decimal        ' 税抜額
        Public mintInType As Integer            ' 端数処理 (0=切捨て、1=四捨五入、2=切上げ)
        Public mintInKeta As Integer            ' 小数点以下の桁数 (0=円)
        Public mintTAX As Decimal               ' 税率 (%)

        '----------------------------------------------------------------
        '   税抜額 : 税込額 − 税額 (税額 = 税込額 × 税率 / (100 + 税率) を端数処理)
        '----------------------------------------------------------------
        Public Sub subTAXOut()
            Dim decTax As Decimal = mdecTAXInData * mintTAX / (100 + mintTAX)
            decTax = cls共通4Out5in.mcls共通4Out5in.fnc端数処理(decTax, mintInType, mintInKeta)
            mdecTAXOutData = mdecTAXInData - decTax
        End Sub

        '----------------------------------------------------------------
        '   税込額 : 税抜額 + 税額 (税額 = 税抜額 × 税率 / 100 を端数処理)
        '----------------------------------------------------------------
        Public Sub subTAXIN()
            Dim decTax As Decimal = mdecTAXOutData * mintTAX / 100
            decTax = cls共通4Out5in.mcls共通4Out5in.fnc端数処理(decTax, mintInType, mintInKeta)
            mdecTAXInData = mdecTAXOutData + decTax
        End Sub

    End Class

End Namespace
