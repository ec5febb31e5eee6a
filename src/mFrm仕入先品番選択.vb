' Runs a modal dialog where the user builds a list of supplier-code and part-number pairs. The
' constructor copies the given pairs into a keyed DataTable bound to the grid. Enter in the
' part-number box calls Append, which adds a pair only after an Oracle query finds it in the
' product master. F10 or the delete button removes rows whose SELECTED column is 1. F12 or the
' select button stores every remaining row in SelectedData and closes with OK, while F1 or exit
' closes with Cancel.
Imports System.ComponentModel


Public Class mFrm仕入先品番選択
    Private Shared ReadOnly TextNgMessage As String = "入力が正しくありません"
    Private Shared ReadOnly RangeNgMessage As String = "範囲が正しくありません"

    'ADO関連
    Private _dataSource As DataTable
    ''' <summary>
    ''' Stays Nothing until Selected runs, so a Cancel close leaves SelectedData as Nothing.
    ''' </summary>
    Private _selectedData As IEnumerable(Of SiireHinban)

    ''' <summary>
    ''' 選択結果データを取得します
    ''' </summary>
    Public ReadOnly Property SelectedData As IEnumerable(Of SiireHinban)
        Get
            Return Me._selectedData
        End Get
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal data As IEnumerable(Of SiireHinban))
        InitializeComponent()

        With Me
            ' KeyPreview lets OnKeyDown see function keys and Enter before the focused control
            ' handles them.
            .KeyPreview = True
            .StartPosition = FormStartPosition.CenterScreen
            .MaximizeBox = False
            .MinimizeBox = False
            .FormBorderStyle = FormBorderStyle.Fixed3D
            .Text = " "
        End With

        Me.lblTITLE.Text = "品番指定"

        txtSiire.Clear()
        txtHinban.Clear()
        ' The table is keyed on supplier plus part number, so duplicate pairs in data make
        ' Rows.Add throw a ConstraintException.
        Me._dataSource = CreateDataTable()

        For Each d As SiireHinban In data
            Dim row As DataRow = _dataSource.NewRow()
            row("SIIRE") = d.Siire
            row("HINBAN") = d.Hinban
            _dataSource.Rows.Add(row)
        Next

        dgvHinban.DataSource = Me._dataSource
    End Sub

    ''' <summary>
    ''' 品番検索結果を格納するデータテーブルオブジェクトを生成します
    ''' </summary>
    Private Function CreateDataTable() As DataTable
        Dim table As New DataTable()
        ' The composite primary key lets Append look a pair up with Rows.Find and keeps each pair
        ' unique in the grid.
        Dim col0 As DataColumn = table.Columns.Add("SIIRE", GetType(Int32))
        col0.DefaultValue = 0
        Dim col1 As DataColumn = table.Columns.Add("HINBAN", GetType(String))
        col1.DefaultValue = String.Empty
        table.PrimaryKey = New DataColumn() {col0, col1}

        ' SELECTED is outside the key and defaults to 0; a grid edit setting it to 1 marks the row
        ' for Delete.
        Dim col2 As DataColumn = table.Columns.Add("SELECTED", GetType(Int32))
        col2.DefaultValue = 0

        Return table
    End Function

    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

    End Sub

    ''' <summary>
    ''' フォーム表示処理
    ''' </summary>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

    End Sub

    ''' <summary>
    ''' フォーム閉じる際の処理
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' Clears any cancellation already set, for example by a failed Validating, so the dialog
        ' still closes while a box holds bad input.
        e.Cancel = False
        MyBase.OnFormClosing(e)

    End Sub

    ''' <summary>
    ''' KeyDown（ファンクションキー対応）
    ''' </summary>
    Protected Overrides Sub OnKeyDown(e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)

        'ファンクションキー処理
        Select Case e.KeyCode
            Case Keys.F1
                Call Exited()
            Case Keys.F10
                Call Delete()
            Case Keys.F12
                Call Selected()
            Case Keys.Enter
                ' Enter in the part-number box first moves focus back to the supplier box, then
                ' adds the pair from both boxes' current text.
                If ActiveControl IsNot Nothing AndAlso txtHinban.Equals(Me.ActiveControl) Then
                    txtSiire.Focus()
                    Append()
                Else
                    ' In any other control, Enter works like Tab and moves forward, wrapping past
                    ' the last control.
                    Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' 戻るボタン押下時の処理
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Call Exited()
    End Sub

    ''' <summary>
    ''' 削除ボタン押下時の処理
    ''' </summary>
    Private Sub cmd削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd削除.Click
        Call Delete()
    End Sub

    ''' <summary>
    ''' 決定ボタン押下時の処理
    ''' </summary>
    Private Sub cmd選択_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd選択.Click
        Call Selected()
    End Sub

    ''' <summary>
    ''' Validating処理（テキスト内容検査）
    ''' </summary>
    Private Sub txtSiire_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtSiire.Validating
        Dim target As NnsTextBox.NnsTextBox = CType(sender, NnsTextBox.NnsTextBox)
        If Not Me.IsValid(target) Then
            ShowErrorMessage(TextNgMessage)
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' 入力されたデータをグリッドに追加します
    ''' </summary>
    Private Sub Append()
        Dim code As Int32
        ' The TryParse result is ignored, so non-numeric text leaves code at 0.
        Int32.TryParse(txtSiire.Text, code)
        Dim hinban As String = txtHinban.Text.Trim()
        If String.IsNullOrEmpty(hinban) Then
            Return
        End If

        ' Example: supplier "120" and part " AB-1 " are looked up as (120, "AB-1"). If that pair
        ' is already in the grid, nothing happens, with no query and no message.
        Dim row As DataRow = _dataSource.Rows.Find(New Object() {code, hinban})
        If row Is Nothing Then
            If ExistsSyohn(code, hinban) Then
                Dim newRow As DataRow = _dataSource.NewRow()
                newRow("SIIRE") = code
                newRow("HINBAN") = hinban
                _dataSource.Rows.Add(newRow)
            Else
                'メッセージ：該当する商品はありません
                With gobjCommDB
                    ' The not-found message comes from the common message store and is shown only
                    ' when it is read successfully.
                    If .FncGET_MSG(15, 15) = True Then
                        MsgBox(.mstrMsg_1)
                    End If
                End With
                Return
            End If
        End If
    End Sub

    ''' <summary>
    ''' 商品マスタに存在するかを確認します
    ''' </summary>
    Private Function ExistsSyohn(ByVal siire As Integer, ByVal hinban As String) As Boolean
        Dim strSQL As String
        Dim result As Boolean

        ' Bind variables are matched by name, and deldate=0 limits the match to rows that are not
        ' deleted. The result is True when at least one row comes back.
        strSQL = "select 1 from syohn where kaisya=:kaisya and siire=:siire and hinban=:hinban and deldate=0"

        Try
            Using myCMD As Oracle.DataAccess.Client.OracleCommand = mcnnMate.CreateCommand
                myCMD.CommandText = strSQL
                myCMD.BindByName = True
                myCMD.Parameters.Add("kaisya", CObj(gintIni会社))
                myCMD.Parameters.Add("siire", CObj(siire))
                myCMD.Parameters.Add("hinban", CObj(hinban))
                Using myReader As Oracle.DataAccess.Client.OracleDataReader = myCMD.ExecuteReader()

                    result = myReader.Read()

                End Using
            End Using

        Catch ex As Exception
            ' Any failure is logged with the SQL text and result stays False, so Append treats it
            ' as not found.
            gobjCommDB.psbログ出力ERR(gstrPGMID, strSQL, Nothing)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' 戻る処理
    ''' </summary>
    Private Sub Exited()
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' 削除処理
    ''' </summary>
    Private Sub Delete()
        ' EndEdit commits a pending grid edit so the last change to SELECTED is seen below.
        Me.dgvHinban.EndEdit()

        ' The rows are copied to a list first, because removing rows while enumerating the table
        ' itself would break the enumeration.
        Dim remove As List(Of DataRow) = _
            _dataSource.AsEnumerable().Where(Function(r) CInt(r("SELECTED")) = 1).ToList()

        For Each row As DataRow In remove
            _dataSource.Rows.Remove(row)
        Next

        txtSiire.Focus()
        txtSiire.SelectAll()
    End Sub

    ''' <summary>
    ''' 決定処理
    ''' </summary>
    Private Sub Selected()
        Me.dgvHinban.EndEdit()

        ' Every row in the grid becomes part of the result, whatever its SELECTED value, in table
        ' order.
        Me._selectedData = _dataSource.AsEnumerable().Select(Function(r) New SiireHinban(CInt(r("SIIRE")), r("HINBAN").ToString())).ToList()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <param name="target">入力チェック対象のテキストボックス</param>
    Private Function IsValid(target As NnsTextBox.NnsTextBox) As Boolean
        ' A blank box is rewritten to "0" and then range-checked like any other number.
        If String.IsNullOrWhiteSpace(target.Text) Then
            target.Text = "0"
        End If

        Dim num As Int64
        If Int64.TryParse(target.Text, num) Then
            ' Both bounds are inclusive. With a range of 1 to 9999, "0" and "abc" fail, while "1"
            ' and "9999" pass.
            If num < target.NnsMinValue Then
                Return False
            End If
            If num > target.NnsMaxValue Then
                Return False
            End If

            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' エラーメッセージ表示
    ''' </summary>
    ''' <param name="message">エラーメッセージ</param>
    Private Sub ShowErrorMessage(ByVal message As String)
        MessageBox.Show(message)
    End Sub

End Class
