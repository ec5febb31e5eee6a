' Loads company-specific master data into module-level DataTables that stay in memory for later
' lookups by code. Tax rates come straight from the TAXMF table through an Oracle reader. Staff
' names and other names are filled through gobjTanto and gobjSNAME. Each table gets a one-column
' primary key on first use, which lets fncGetNM_MyTable and modMyTool.ExcludTax find rows with
' Rows.Find.
Option Explicit On

Module modH2540HRMF_Get

    ''' <summary>
    ''' Returned by fncGetNM_MyTable when a code has no row, unlike the empty string it returns when
    ''' the table itself is Nothing.
    ''' </summary>
    Public Const C_NM_NG As String = "未登録"
    Public gdtbTANTO As DataTable
    ''' <summary>
    ''' Keyed by an Int32 CD; ExcludTax searches it directly, so LoadTaxmf must have run first.
    ''' </summary>
    Public gdtbTaxmf As DataTable

#Region "Taxmf_Get"
    'Taxmf
    Public Sub LoadTaxmf()
        Dim strSQL As String

        Dim objColu As DataColumn

        ' The schema and key are built only once; later calls load into the existing table.
        If gdtbTaxmf Is Nothing Then

            gdtbTaxmf = New DataTable
            'PK: 複数なればコレクション
            Dim arrKey(0) As DataColumn

            objColu = gdtbTaxmf.Columns.Add("CD", GetType(System.Int32))
            arrKey(0) = objColu
            ' With CD as the primary key, Load updates rows whose CD already exists instead of
            ' adding duplicates.
            gdtbTaxmf.PrimaryKey = arrKey
            gdtbTaxmf.Columns.Add("HASU", GetType(System.Int32)).DefaultValue = 0
            gdtbTaxmf.Columns.Add("RITU1", GetType(System.Decimal)).DefaultValue = 0
            gdtbTaxmf.Columns.Add("ZDATE", GetType(System.Int32)).DefaultValue = 0
            gdtbTaxmf.Columns.Add("RITU2", GetType(System.Decimal)).DefaultValue = 0

        End If

        ' NVL turns database nulls into 0 so every value fits the typed columns without DBNull.
        strSQL = " SELECT "
        strSQL &= "  NVL(CD         ,0   ) AS CD "
        strSQL &= " ,NVL(HASU       ,0   ) AS HASU "
        strSQL &= " ,NVL(RITU1      ,0   ) AS RITU1 "
        strSQL &= " ,NVL(ZDATE      ,0   ) AS ZDATE "
        strSQL &= " ,NVL(RITU2      ,0   ) AS RITU2 "

        strSQL &= " FROM TAXMF "

        strSQL &= " WHERE "
        ' The company code is joined into the SQL as a bare number, so only that company's tax
        ' rows are read.
        strSQL &= "       KAISYA  = " & gintIni会社

        Try

            Using cmdMate As Oracle.DataAccess.Client.OracleCommand = mcnnMate.CreateCommand

                With cmdMate

                    .CommandText = strSQL

                    Using drMate As Oracle.DataAccess.Client.OracleDataReader = .ExecuteReader()

                        ' Load matches reader columns to table columns by their aliased names.
                        gdtbTaxmf.Load(drMate)

                    End Using

                End With

            End Using

        Catch ex As Exception

            ' Any failure is only logged with the SQL text; no exception reaches the caller, and
            ' the table keeps whatever rows it already had.
            gobjCommDB.psbログ出力ERR(gstrPGMID, strSQL, Nothing)

        End Try

    End Sub
#End Region

#Region "Index_Get"

    'Tanto
    Public Sub subMF_Index_Get_Tanto(Optional ByRef ctrl As ComboBox = Nothing)

        Dim arrKey(0) As DataColumn
        Dim objColu As DataColumn

        If gdtbTANTO Is Nothing Then

            ' The Int64 key type means lookups must pass a value that converts to Int64.
            gdtbTANTO = New DataTable

            objColu = gdtbTANTO.Columns.Add("CD", GetType(System.Int64))
            arrKey(0) = objColu
            gdtbTANTO.PrimaryKey = arrKey
            gdtbTANTO.Columns.Add("NM", GetType(System.String))

        End If

        With gobjTanto
            ' The company must be set before the fill call, because the fill reads it from the
            ' shared object.
            .mintKAISYA = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbTANTO)
        End With

        If ctrl IsNot Nothing Then
            With ctrl
                ' Only DisplayMember is set, so the combo box shows NM and SelectedValue is the
                ' whole row view.
                .DataSource = gdtbTANTO
                .DisplayMember = "NM"
            End With
        End If

    End Sub

    'その他名
    Public Sub subMF_Index_Get_その他名(ByRef dtb As DataTable, intMainKey As Integer, Optional ByRef ctrl As ComboBox = Nothing)

        Dim arrKey(0) As DataColumn
        Dim objColu As DataColumn

        ' The kind code is fixed at 1 and the sub-number at 0; only the main key varies by caller.
        Dim cdSHUBETU As Long = 1
        Dim cdSUBNO As Long = 0

        ' dtb is ByRef, so a table created here is handed back to the caller for reuse.
        If dtb Is Nothing Then

            dtb = New DataTable

            objColu = dtb.Columns.Add("CD", GetType(System.Int32))
            arrKey(0) = objColu
            dtb.PrimaryKey = arrKey
            dtb.Columns.Add("NM", GetType(System.String))

        End If

        With gobjSNAME
            .mintKaisya = gintIni会社
            .fncMainDBTable(dtb, intMainKey, cdSHUBETU, cdSUBNO)
        End With


        If ctrl IsNot Nothing Then
            With ctrl
                .DataSource = dtb
                .DisplayMember = "NM"
            End With
        End If

    End Sub

    '名称取得
    Public Function fncGetNM_MyTable(dtb As DataTable, ByVal objCD As Object) As String

        Dim ayKey(0) As Object
        Dim drFind As DataRow
        Dim strNM As String

        strNM = C_NM_NG

        If dtb Is Nothing Then
            Return ""
        End If

        ayKey(0) = objCD
        ' The one-element key array matches the single-column key. For example, code 5 in the
        ' staff table gives that row's NM, and an absent code 999 leaves 未登録.
        drFind = dtb.Rows.Find(ayKey)

        If Not drFind Is Nothing Then
            strNM = drFind("NM").ToString
        End If

        Return strNM

    End Function
#End Region

End Module
