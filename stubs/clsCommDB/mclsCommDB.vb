' Stand-in for the company common class clsCommDB.mclsCommDB: terminal settings file (INI\初期設定.xml),
' database connection, message texts, CSV/PDF save dialog and CSV writing, log file.
Imports System.IO
Imports System.Windows.Forms
Imports Oracle.DataAccess.Client

Namespace clsCommDB

    Public Class mclsCommDB

        Private Const C_初期設定_File As String = "\INI\初期設定.xml"
        Private Const C_LOG_DIR As String = "\LOG"

        Private Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Private serializer As New System.Xml.Serialization.XmlSerializer(GetType(Xml初期設定Data))

        Public mstrPATH As String = ""                          ' アプリケーションフォルダ (最後の\なし)
        Public mcnnMate As New OracleConnection()               ' DB接続
        Public Xml初期設定 As New Xml初期設定Data               ' 端末の初期設定
        Public gintSYS_TYPE As Integer                          ' システム種別 (1=システムフォルダ優先)
        Public mstrSYSTEM_DIR As String = ""                    ' システムフォルダ (最後の\なし)
        Public mstrMsg_1 As String = ""                         ' FncGET_MSG のメッセージ
        Public mintSYSDATE As Integer                           ' DBのシステム日付 yyyyMMdd
        Public mbln起動終了No_Log As Boolean

        Public mstrCSV_Write_Title As String = ""               ' ダイアログのタイトル
        Public mstrCSV_Write_Path As String = ""                ' 初期フォルダ → 選択されたフォルダ
        Public mstrCSV_Write_Name As String = ""                ' 初期ファイル名
        Public mstrCSV_Write_Filter As String = ""              ' フィルター
        Public mstrCSV_Write_Filter_Chk As String = ""          ' 拡張子 (".CSV" 等)
        Public mstrCSV_Write_File_Name As String = ""           ' 選択されたファイル (フルパス)
        Public mintCSV_Write_Status As Integer                  ' 0=正常、1=キャンセル、2=ファイル名なし、9=異常

        '----------------------------------------------------------------
        '   共通開始 : 初期設定ファイルを読み込む
        '----------------------------------------------------------------
        Public Function pfc共通開始(ByVal objForm As Object) As Boolean
            Dim strFile As String = mstrPATH & C_初期設定_File

            If File.Exists(strFile) = False Then
                psbログ出力("開始,初期設定ファイルがありません," & strFile)
                Return False
            End If

            Try
                Using objFs As New StreamReader(strFile, Shift_JIS)
                    Xml初期設定 = CType(serializer.Deserialize(objFs), Xml初期設定Data)
                End Using
            Catch ex As Exception
                psbログ出力ERR("clsCommDB", "開始,初期設定ファイルが読めません," & strFile, ex)
                Return False
            End Try

            With Xml初期設定
                gintSYS_TYPE = CInt(Val(.XmlSYS_TYPE))
                mstrSYSTEM_DIR = ("" & .XmlSYSTEM_DIR).TrimEnd("\"c, "/"c)
            End With

            psbログ出力("開始," & strFile)
            Return True
        End Function

        '----------------------------------------------------------------
        '   DB接続 (初期設定の接続情報)
        '----------------------------------------------------------------
        Public Function pfcDBOpen() As Boolean
            If mcnnMate.State = ConnectionState.Open Then Return True

            Try
                With Xml初期設定
                    mcnnMate.ConnectionString = "Host=" & .XmlDB_Host & ";Port=" & .XmlDB_Port &
                        ";Database=" & .XmlDB_Name & ";Username=" & .XmlDB_User & ";Password=" & .XmlDB_Password
                End With
                mcnnMate.Open()
                Return True
            Catch ex As Exception
                psbログ出力ERR("clsCommDB", "DB接続エラー", ex)
                Return False
            End Try
        End Function

        '----------------------------------------------------------------
        '   共通終了 : 初期設定ファイルを書き戻す
        '----------------------------------------------------------------
        Public Sub psb共通終了()
            Dim strFile As String = mstrPATH & C_初期設定_File

            Try
                Using objFs As New StreamWriter(strFile, False, Shift_JIS)
                    serializer.Serialize(objFs, Xml初期設定)
                End Using
            Catch ex As Exception
                psbログ出力ERR("clsCommDB", "終了,初期設定ファイルが書けません," & strFile, ex)
            End Try

            psbログ出力("終了")
        End Sub

        '----------------------------------------------------------------
        '   メッセージ取得 (mstrMsg_1 にセット)
        '----------------------------------------------------------------
        Public Function FncGET_MSG(ByVal intNo1 As Integer, ByVal intNo2 As Integer) As Boolean
            Dim strMsg As String

            Select Case intNo1
                Case 15 : strMsg = "該当する商品はありません。"
                Case 20 : strMsg = "システムエラーが発生しました。"
                Case 21 : strMsg = "キャンセルされました。"
                Case 22 : strMsg = "ファイルが選択されませんでした。"
                Case 23 : strMsg = "ＰＤＦ書出しはキャンセルされました。"
                Case 26 : strMsg = "ＣＳＶ書出しを開始します。"
                Case 27 : strMsg = "ＣＳＶ書出しが終了しました。"
                Case 28 : strMsg = "ＰＤＦ書出しを開始します。"
                Case 29 : strMsg = "ＰＤＦ書出しが終了しました。"
                Case 90 : strMsg = "画面定義ファイルが読み込めませんでした。"
                Case Else
                    Return False
            End Select

            mstrMsg_1 = strMsg
            Return True
        End Function

        '----------------------------------------------------------------
        '   書出しファイル選択 (SaveFileDialog)
        '----------------------------------------------------------------
        Public Function pfcCSV_Write_Main() As Integer
            Dim strFile As String

            mstrCSV_Write_File_Name = ""

            Try
                Using dlg As New SaveFileDialog
                    dlg.Title = mstrCSV_Write_Title
                    dlg.InitialDirectory = mstrCSV_Write_Path
                    dlg.FileName = mstrCSV_Write_Name
                    dlg.Filter = mstrCSV_Write_Filter
                    dlg.DefaultExt = mstrCSV_Write_Filter_Chk.TrimStart("."c)
                    dlg.OverwritePrompt = True

                    If dlg.ShowDialog() <> DialogResult.OK Then
                        mintCSV_Write_Status = 1                ' キャンセル
                        Return mintCSV_Write_Status
                    End If
                    strFile = Trim(dlg.FileName)
                End Using

                If strFile = "" Then
                    mintCSV_Write_Status = 2                    ' ファイル名なし
                    Return mintCSV_Write_Status
                End If

                ' 拡張子がなければ付ける
                If strFile.EndsWith(mstrCSV_Write_Filter_Chk, StringComparison.OrdinalIgnoreCase) = False Then
                    strFile &= mstrCSV_Write_Filter_Chk
                End If

                mstrCSV_Write_File_Name = strFile
                mstrCSV_Write_Path = Path.GetDirectoryName(strFile)
                mintCSV_Write_Status = 0

            Catch ex As Exception
                psbログ出力ERR("clsCommDB", "ファイル選択エラー", ex)
                mintCSV_Write_Status = 9
            End Try

            Return mintCSV_Write_Status
        End Function

        '----------------------------------------------------------------
        '   CSV 1行書込 (Shift_JIS、改行付き)
        '----------------------------------------------------------------
        Public Function pfcCSV_Write_Item(ByVal strPGMID As String, ByVal blnAppend As Boolean, ByVal strData As String) As Boolean
            Try
                Using objFs As New StreamWriter(mstrCSV_Write_File_Name, blnAppend, Shift_JIS)
                    objFs.Write(strData & vbCrLf)
                End Using
                Return True
            Catch ex As Exception
                psbログ出力ERR(strPGMID, "CSV書込エラー," & mstrCSV_Write_File_Name, ex)
                Return False
            End Try
        End Function

        '----------------------------------------------------------------
        '   ログ出力 (LOG\yyyyMMdd.log)
        '----------------------------------------------------------------
        Public Sub psbログ出力ERR(ByVal strPGMID As String, ByVal strMsg As String, ByVal ex As Exception)
            Dim strLine As String = "ERR," & strPGMID & "," & strMsg
            If ex IsNot Nothing Then strLine &= "," & ex.Message
            psbログ出力(strLine)
        End Sub

        Public Sub psbログ出力(ByVal strMsg As String)
            Try
                Dim strDir As String = mstrPATH & C_LOG_DIR
                Directory.CreateDirectory(strDir)
                Using objFs As New StreamWriter(strDir & "\" & Format(Now, "yyyyMMdd") & ".log", True, Shift_JIS)
                    objFs.Write(Format(Now, "yyyy/MM/dd HH:mm:ss") & "," & strMsg & vbCrLf)
                End Using
            Catch
                ' ログが書けなくても処理は続ける
            End Try
        End Sub

        '----------------------------------------------------------------
        '   DBのシステム日付 → mintSYSDATE
        '----------------------------------------------------------------
        Public Function pfcGetSysdate() As Boolean
            Try
                Using cmd As OracleCommand = mcnnMate.CreateCommand
                    cmd.CommandText = "SELECT TO_CHAR(CURRENT_DATE,'YYYYMMDD')"
                    mintSYSDATE = CInt(cmd.ExecuteScalar())
                End Using
                Return True
            Catch ex As Exception
                psbログ出力ERR("clsCommDB", "システム日付取得エラー", ex)
                Return False
            End Try
        End Function

    End Class

    '----------------------------------------------------------------
    '   端末の初期設定 (INI\初期設定.xml)
    '----------------------------------------------------------------
    Public Class Xml初期設定Data
        Public Xml会社 As String = ""
        Public Xml店舗 As String = ""
        Public Xml端末 As String = ""
        Public Xml担当者 As String = ""
        Public Xml担当Level As String = ""
        Public XmlCSV_WRITE_PATH As String = ""
        Public XmlCSV_WRITE_Last As String = ""
        Public XmlCSV_WRITE_PATHLast As String = ""
        Public XmlPDF_PATH As String = ""
        Public Xmlプリンター As String = ""
        Public Xml週開始曜日 As String = ""
        Public XmlImageUrl As String = ""
        Public XmlSYS_TYPE As String = ""
        Public XmlSYSTEM_DIR As String = ""
        Public XmlDB_Host As String = ""
        Public XmlDB_Port As String = ""
        Public XmlDB_Name As String = ""
        Public XmlDB_User As String = ""
        Public XmlDB_Password As String = ""
    End Class

End Namespace
