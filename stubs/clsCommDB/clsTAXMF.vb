' Stand-in for the company tax-master class clsTAXMF.mclsTAXMF: reads one TAXMF row (old/new rate, switch date).
Imports Oracle.DataAccess.Client

Namespace clsTAXMF

    Public Class mclsTAXMF

        ' 消費税マスタ 1件
        Public Structure Data
            Public mintZDATE As Integer         ' 新税率の適用日 yyyyMMdd (0=なし)
        End Structure

        Public mudtTAXMF As Data()
        Public mintKAISYA As Integer            ' 会社
        Public mintCD As Integer                ' 消費税率コード
        Public mdecRITU1 As Decimal             ' 旧税率 (%)
        Public mdecRITU2 As Decimal             ' 新税率 (%)

        Private mcnn As OracleConnection

        Public Sub New(ByVal cnn As OracleConnection)
            mcnn = cnn
        End Sub

        '----------------------------------------------------------------
        '   消費税マスタ取得 (mintKAISYA, mintCD)  True=あり
        '----------------------------------------------------------------
        Public Function fncTAXMF_Check() As Boolean
            Using cmd As OracleCommand = mcnn.CreateCommand
                cmd.CommandText = "SELECT COALESCE(RITU1,0) AS RITU1, COALESCE(ZDATE,0) AS ZDATE, COALESCE(RITU2,0) AS RITU2" &
                                  " FROM TAXMF WHERE KAISYA = :KAISYA AND CD = :CD"
                cmd.Parameters.Add("KAISYA", CObj(mintKAISYA))
                cmd.Parameters.Add("CD", CObj(mintCD))
                Using rdr As OracleDataReader = cmd.ExecuteReader()
                    If rdr.Read() = False Then Return False
                    mdecRITU1 = CDec(rdr("RITU1"))
                    mdecRITU2 = CDec(rdr("RITU2"))
                    mudtTAXMF(0).mintZDATE = CInt(rdr("ZDATE"))
                End Using
            End Using
            Return True
        End Function

    End Class

End Namespace
