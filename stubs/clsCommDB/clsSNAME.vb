' Stand-in for the company name-master class clsSNAME.mclsSNAME: loads the SNAME names of one MAIN into a DataTable.
Imports Oracle.DataAccess.Client

Namespace clsSNAME

    Public Class mclsSNAME

        Public mintKaisya As Integer            ' 会社

        Private mcnn As OracleConnection

        Public Sub New(ByVal cnn As OracleConnection)
            mcnn = cnn
        End Sub

        '----------------------------------------------------------------
        '   名称一覧 (列 CD Int32 主キー ← SUB, NM) を SUB 順に入れ直す  True=正常
        '   SUB が cdSUBNO 以下の行は除く。cdSHUBETU (種別) は SNAME に列がないので使わない
        '----------------------------------------------------------------
        Public Function fncMainDBTable(ByVal dtb As DataTable, ByVal intMainKey As Integer, ByVal cdSHUBETU As Long, ByVal cdSUBNO As Long) As Boolean
            Using cmd As OracleCommand = mcnn.CreateCommand
                cmd.CommandText = "SELECT SUB, NM FROM SNAME WHERE KAISYA = :KAISYA AND MAIN = :MAIN AND SUB > :SUBNO ORDER BY SUB"
                cmd.Parameters.Add("KAISYA", CObj(mintKaisya))
                cmd.Parameters.Add("MAIN", CObj(intMainKey))
                cmd.Parameters.Add("SUBNO", CObj(CInt(cdSUBNO)))
                Using rdr As OracleDataReader = cmd.ExecuteReader()
                    dtb.BeginLoadData()
                    dtb.Clear()
                    While rdr.Read()
                        dtb.LoadDataRow(New Object() {CInt(rdr("SUB")), rdr("NM").ToString}, True)
                    End While
                    dtb.EndLoadData()
                End Using
            End Using
            Return True
        End Function

    End Class

End Namespace
