' テスト共通: データベースの作り直し、画面の起動、モーダル画面への応答
Imports System.IO
Imports System.Reflection
Imports Npgsql

Friend Module TestSupport

    ''' <summary>プログラムと同じ接続先（この実行フォルダの INI\初期設定.xml）。</summary>
    Friend ReadOnly Property CONNECT As String
        Get
            ' Reads the settings file again on every access. The trailing separator is trimmed
            ' because mstrPATH is joined with "\INI\初期設定.xml". If pfc共通開始 returns False it is
            ' ignored, and the fields keep their empty defaults.
            Dim objCommDB As New clsCommDB.mclsCommDB With {.mstrPATH = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)}
            objCommDB.pfc共通開始(Nothing)
            With objCommDB.Xml初期設定
                Return "Host=" & .XmlDB_Host & ";Port=" & .XmlDB_Port & ";Database=" & .XmlDB_Name & ";Username=" & .XmlDB_User & ";Password=" & .XmlDB_Password
            End With
        End Get
    End Property

    ''' <summary>スキーマと互換関数からデータベースを作り直し、続く SQL を流す。</summary>
    Friend Sub subDB初期化(ParamArray strSQL() As String)
        ' The whole reset goes out as one command text, so a failing statement anywhere aborts it.
        ' The two script paths are relative to the working directory.
        subSQL実行("DROP SCHEMA public CASCADE; CREATE SCHEMA public;" &
                   File.ReadAllText("db/schema.sql") & File.ReadAllText("db/compat.sql") & String.Join(";", strSQL))
    End Sub

    Friend Sub subSQL実行(ByVal strSQL As String)
        Using cnn As New NpgsqlConnection(CONNECT)
            cnn.Open()
            Using cmd As New NpgsqlCommand(strSQL, cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>プログラムの開始と同じく、共通オブジェクトを作ってからメイン画面を開く。subLoad は画面の Load の後に呼ぶ。</summary>
    Friend Function fnc画面起動(Optional ByVal subLoad As EventHandler = Nothing) As frmH2540HR
        ' Fresh globals are assigned before the form is constructed, so nothing from an earlier
        ' test reaches its Load.
        gobjCommDB = New clsCommDB.mclsCommDB
        mcnnMate = New Oracle.DataAccess.Client.OracleConnection
        Dim frm As New frmH2540HR
        ' Because it is added after construction, subLoad runs after the form's own Load handlers
        ' when Show raises Load.
        If subLoad IsNot Nothing Then AddHandler frm.Load, subLoad
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>次に開く typ のモーダル画面に handler で応答する（handler が閉じる）。返す Timer を Dispose すると待つのをやめる。</summary>
    Friend Function fncモーダル応答(ByVal typ As Type, ByVal handler As Action(Of Form)) As Timer
        ' Polling works because timer ticks still run inside the modal loop that ShowDialog blocks
        ' in.
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim frm As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) typ.IsInstanceOfType(f) AndAlso f.Visible)
                                 If frm IsNot Nothing Then
                                     ' The timer is disposed before handler is called, so only the
                                     ' first matching form is answered.
                                     tmr.Dispose()
                                     handler(frm)
                                 End If
                             End Sub
        tmr.Start()
        Return tmr
    End Function

    ''' <summary>act の中で出る MsgBox の本文を返す（OK で閉じる）。出なければ Nothing。</summary>
    Friend Function fncメッセージ(ByVal act As Action) As String
        Dim strMsg As String = Nothing
        ' MessageBoxForm and msgbox_text are non-public members of the Windows Forms
        ' implementation in use.
        Dim typ As Type = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic)
        ' End Using disposes the responder once act returns, so a box that never appeared leaves
        ' Nothing and nothing keeps waiting.
        Using fncモーダル応答(typ, Sub(f)
                                   strMsg = CStr(typ.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
                                   f.Close()
                               End Sub)
            act()
        End Using
        Return strMsg
    End Function

End Module
