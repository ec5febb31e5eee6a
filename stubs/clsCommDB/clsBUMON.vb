' Stand-in for the company department-master class clsBUMON.mclsBUMON: reads one BUMON row (tax code).
Imports Oracle.DataAccess.Client

Namespace clsBUMON

    Public Class mclsBUMON

        ' 部門マスタ 1件
        Public Structure Data
            Public mintKAISYA As Integer        ' 会社
            Public mintCD As Integer            ' 部門CD
            Public mintTAXNO As Integer         ' 消費税率コード
        End Structure

        Public mudtBUMON As Data()

        Private mcnn As OracleConnection

        Public Sub New(ByVal cnn As OracleConnection)
            mcnn = cnn
        End Sub

        '----------------------------------------------------------------
        '   部門マスタ取得 (mudtBUMON(0) の会社・部門CD)  True=あり
        '----------------------------------------------------------------
        Public Function fnc部門_get() As Boolean
            Using cmd As OracleCommand = mcnn.CreateCommand
                cmd.CommandText = "SELECT COALESCE(TAXNO,0) FROM BUMON WHERE KAISYA = :KAISYA AND CD = :CD"
                cmd.Parameters.Add("KAISYA", CObj(mudtBUMON(0).mintKAISYA))
                cmd.Parameters.Add("CD", CObj(mudtBUMON(0).mintCD))
                Dim objTAXNO As Object = cmd.ExecuteScalar()
                If objTAXNO Is Nothing Then Return False
                mudtBUMON(0).mintTAXNO = CInt(objTAXNO)
            End Using
            Return True
        End Function

    End Class

End Namespace
