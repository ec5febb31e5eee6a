' Stand-in for the company person-in-charge master class clsTANTO.mclsTANTO: loads TANTO (CD, NM) into a DataTable.
Imports Oracle.DataAccess.Client

Namespace clsTANTO

    Public Class mclsTANTO

        Public mintKAISYA As Integer            ' 会社

        Private mcnn As OracleConnection

        Public Sub New(ByVal cnn As OracleConnection)
            mcnn = cnn
        End Sub

        '----------------------------------------------------------------
        '   担当者一覧 (列 CD Int64 主キー, NM) を CD 順に入れ直す  True=正常
        '----------------------------------------------------------------
        Public Function fncSQL_DataTable_Index_Get(ByVal dtb As DataTable) As Boolean
            Using cmd As OracleCommand = mcnn.CreateCommand
                cmd.CommandText = "SELECT CD, NM FROM TANTO WHERE KAISYA = :KAISYA ORDER BY CD"
                cmd.Parameters.Add("KAISYA", CObj(mintKAISYA))
                Using rdr As OracleDataReader = cmd.ExecuteReader()
                    dtb.BeginLoadData()
                    dtb.Clear()
                    While rdr.Read()
                        dtb.LoadDataRow(New Object() {CLng(rdr("CD")), rdr("NM").ToString}, True)
                    End While
                    dtb.EndLoadData()
                End Using
            End Using
            Return True
        End Function

    End Class

End Namespace
