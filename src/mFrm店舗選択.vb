' Shows a dialog for picking stores grouped by group code, with two independent check flags per
' store: a selection flag and a stock flag. The constructor takes the caller's earlier choices.
' OnLoad hides the grids. OnShown reads groups and stores for the configured company and code
' range from Oracle, restores the earlier choices, links each group to its stores and binds both
' grids. Ticking a group cascades to its stores and rebuilds the store grid so it shows only
' stores of ticked groups. Confirming copies the visible flagged stores into SelectedData and
' ZaikoSelectedData and closes with OK, while exiting closes with Cancel.
Imports System.ComponentModel
Imports H8233MT.ValueObject
Imports Oracle.DataAccess.Client

Public Class mFrm店舗選択
    ''' <summary>
    ''' Inclusive store code range used in both queries; unless the caller sets them before the form
    ''' is shown, the defaults cover codes 0 to 99999.
    ''' </summary>
    Public mintTenpo_S As Integer = 0
    Public mintTenpo_E As Integer = 99999
    ''' <summary>
    ''' When this equals 11 and no earlier choices were passed in, OnShown ticks every group, which
    ''' also ticks all their stores.
    ''' </summary>
    Public mint店舗選択 As Integer
    ''' <summary>
    ''' Prefix for the title label; OnShown trims it and appends a fixed suffix.
    ''' </summary>
    Public mstr名称 As String = ""
    ''' <summary>
    ''' Row model for the store grid; it raises PropertyChanged only when a flag actually changes,
    ''' so the bound grid repaints that cell.
    ''' </summary>
    Public Class TenpoVm
        Implements INotifyPropertyChanged

        Public Property Cd As Integer
        Public Property Name As String
        Public Property GroupCd As Integer

        Private _selected As Boolean

        Public Property Selected As Boolean
            Get
                Return _selected
            End Get
            Set(value As Boolean)
                If _selected <> value Then
                    _selected = value
                    RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Selected"))
                End If
            End Set
        End Property

        Private _zaiko As Boolean

        Public Property Zaiko As Boolean
            Get
                Return _zaiko
            End Get
            Set(value As Boolean)
                If _zaiko <> value Then
                    _zaiko = value
                    RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Zaiko"))
                End If
            End Set
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    End Class

    ''' <summary>
    ''' Row model for the group grid; it holds references to the same TenpoVm objects shown in the
    ''' store grid, so changes made through a group appear in the store rows.
    ''' </summary>
    Public Class GroupVm
        Implements INotifyPropertyChanged

        Public Property Cd As Integer
        Public Property Name As String

        Private _selected As Boolean

        Public Property Selected As Boolean
            Get
                Return _selected
            End Get
            Set(value As Boolean)
                If _selected <> value Then
                    _selected = value
                    RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Selected"))
                    ' Only ticking cascades: every store of the group becomes selected and loses
                    ' its stock flag, while unticking leaves the stores' flags as they are.
                    If _selected Then
                        ' Tenpos is still unset while OnShown restores earlier choices, so this
                        ' early exit keeps those restored store flags from being overwritten.
                        If Tenpos Is Nothing Then
                            Exit Property
                        End If

                        For Each it In Tenpos
                            it.Selected = True
                            it.Zaiko = False
                        Next
                    End If
                End If
            End Set
        End Property

        Public Property Tenpos As IEnumerable(Of TenpoVm)
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    End Class

#Region "   Field   "
    Private _groupList As BindingList(Of GroupVm)
    Private _tenpoList As BindingList(Of TenpoVm)
    ''' <summary>
    ''' Results built by Selected(); they stay unset if the dialog is closed through Exited.
    ''' </summary>
    Private _selectedData As IEnumerable(Of Tenpo)
    Private _zaikoSelectedData As IEnumerable(Of Tenpo)
    ''' <summary>
    ''' Earlier choices from the caller, matched against loaded rows by code only; both must be
    ''' non-null because OnShown calls Count on them.
    ''' </summary>
    Private _inputTenpo As IEnumerable(Of Tenpo)
    Private _inputZaiko As IEnumerable(Of Tenpo)
#End Region

#Region "   Property    "
    ''' <summary>
    ''' 選択されたデータ
    ''' </summary>
    Public ReadOnly Property SelectedData As IEnumerable(Of Tenpo)
        Get
            Return _selectedData
        End Get
    End Property

    Public ReadOnly Property ZaikoSelectedData As IEnumerable(Of Tenpo)
        Get
            Return _zaikoSelectedData
        End Get
    End Property
#End Region

    Public Sub New(tenpo As IEnumerable(Of Tenpo), zaiko As IEnumerable(Of Tenpo))
        InitializeComponent()
        Me._inputTenpo = tenpo
        Me._inputZaiko = zaiko
    End Sub
#Region "   Draw    "
    Protected Overrides Sub OnLoad(e As EventArgs)
        With Me
            ' KeyPreview lets OnKeyDown receive the function keys even when a grid cell has focus.
            .KeyPreview = True
            .StartPosition = FormStartPosition.CenterScreen
            .MaximizeBox = False
            .MinimizeBox = False
            .FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
        End With

        With dgvGRUP
            .AllowUserToResizeRows = False
            .RowHeadersVisible = False
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .AutoGenerateColumns = False
        End With

        With dgvTENPO
            .AllowUserToResizeRows = False
            .RowHeadersVisible = False
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .AutoGenerateColumns = False
        End With

        ' Grids and buttons stay hidden until OnShown has bound the data.
        Call subChangeState(0)

        MyBase.OnLoad(e)
    End Sub
    Protected Overrides Sub OnShown(e As EventArgs)

        Me.lblVer.Text = "Ver " & Me.ProductVersion
        Me.Text = " "
        lblTITLE.Text = Trim(mstr名称) & "自由選択"

        Dim groupList = Me.GetGroupList()
        Dim tenpoList = Me.GetTenpoList()
        Dim init = True
        ' Any earlier choice switches off the automatic all-group tick below; both sequences empty
        ' means a first-time open.
        If _inputTenpo.Count > 0 OrElse _inputZaiko.Count > 0 Then
            init = False
            ' A group is ticked if it holds any earlier selected or stock store. For example,
            ' input store 101 in group 3 ticks group 3, and because Tenpos is not yet assigned,
            ' the group's other store 102 stays unticked.
            For Each group In groupList.Where(Function(g) _inputTenpo.Any(Function(it) it.GroupCd = g.Cd) OrElse _inputZaiko.Any(Function(iz) iz.GroupCd = g.Cd))
                group.Selected = True
            Next

            For Each tp In tenpoList.Where(Function(t) _inputTenpo.Any(Function(it) it.Cd = t.Cd))
                tp.Selected = True
            Next

            For Each tp In tenpoList.Where(Function(t) _inputZaiko.Any(Function(iz) iz.Cd = t.Cd))
                tp.Zaiko = True
            Next
        End If

        ' Tenpos must be assigned before the mode-11 tick so that this tick does cascade to the
        ' stores.
        For Each g In groupList
            g.Tenpos = tenpoList.Where(Function(t) t.GroupCd = g.Cd).ToList()

            '部門選択　30店舗未満選択するために　2019/11／27ADD START
            If init AndAlso mint店舗選択 = 11 Then
                g.Selected = True   'グループを全選択する。
            End If
            '部門選択　30店舗未満選択するために　2019/11／27ADD END
        Next

        Me._groupList = New BindingList(Of GroupVm)(groupList)
        ' Starts empty and is filled only by SetTenpoListFilter, so the store grid shows nothing
        ' until a group is ticked.
        Me._tenpoList = New BindingList(Of TenpoVm)()

        Me.dgvGRUP.DataSource = Me._groupList
        Me.dgvTENPO.DataSource = Me._tenpoList

        Me.SetTenpoListFilter()

        Call subChangeState(1)

        MyBase.OnShown(e)
    End Sub
#End Region

#Region "   Method  "
    Private Sub dgvGRUP_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGRUP.CellContentClick

        ' Clicks on the header row give a negative row index.
        If e.RowIndex < 0 Then
            Return
        End If

        If dgvGRUP.Columns(e.ColumnIndex).DataPropertyName = "Selected" Then
            ' EndEdit commits the checkbox, so the bound GroupVm setter and its cascade run before
            ' the store list is rebuilt.
            dgvGRUP.EndEdit()
            Me.SetTenpoListFilter()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the store grid from the stores of ticked groups, sorted by code. The same TenpoVm
    ''' objects are reused, so flags survive when a group is hidden and shown again, but stores of
    ''' unticked groups drop out of the list and therefore out of the confirmed result.
    ''' </summary>
    Private Sub SetTenpoListFilter()

        Me._tenpoList.Clear()
        For Each it In Me._groupList.Where(Function(g) g.Selected).SelectMany(Function(g) g.Tenpos).OrderBy(Function(m) m.Cd)
            Me._tenpoList.Add(it)
        Next
    End Sub
#End Region

#Region "   Database    "
    Private Function GetGroupList() As IList(Of GroupVm)
        ' Lists the distinct group codes among the company's stores in the code range, taking the
        ' group name from SNAME where MAIN is 30 and SUB is the group code. Stores without a group
        ' fall into group 0, and a missing name becomes a single space.
        Dim sql As String = " SELECT "
        sql &= "   NVL(T.GRUP, 0) AS Cd, "
        sql &= "   NVL(S.NM, ' ') AS Name  "
        sql &= " FROM "
        sql &= "   TENPO T  "
        sql &= "   LEFT JOIN SNAME S ON (S.KAISYA=T.KAISYA AND S.MAIN=30 AND S.SUB=T.GRUP) "
        sql &= " WHERE "
        sql &= "   T.KAISYA = " & gintIni会社
        sql &= "   AND T.CD BETWEEN " & mintTenpo_S & " AND " & mintTenpo_E
        sql &= " GROUP BY "
        sql &= "   NVL(T.GRUP, 0),NVL(S.NM, ' ') "
        sql &= " ORDER BY Cd "

        Dim result As New List(Of GroupVm)
        Dim vm As GroupVm
        Try
            Using cmd As OracleCommand = mcnnMate.CreateCommand
                cmd.CommandText = sql

                Using dr As OracleDataReader = cmd.ExecuteReader()
                    While dr.Read
                        vm = New GroupVm
                        vm.Cd = CInt(dr("Cd"))
                        vm.Name = dr("Name").ToString
                        result.Add(vm)
                    End While
                End Using
            End Using
        Catch ex As Exception
            'ログ出力
            gobjCommDB.psbログ出力ERR(gstrPGMID, sql, Nothing)
            ' On any error the SQL is logged and an empty list is returned, so the dialog opens
            ' with empty grids instead of failing.
            result.Clear()
        End Try

        Return result
    End Function

    Private Function GetTenpoList() As IList(Of TenpoVm)
        ' Loads the stores under the same company and code-range filter; NVL on GRUP gives 0, so
        ' ungrouped stores match group 0 from GetGroupList.
        Dim sql As String = " SELECT "
        sql &= "   NVL(CD, 0) AS Cd "
        sql &= "   , NVL(NM, ' ') AS Name "
        sql &= "   , NVL(GRUP, 0) AS GroupCd  "
        sql &= " FROM "
        sql &= "   TENPO  "
        sql &= " WHERE "
        sql &= "   KAISYA = " & gintIni会社
        sql &= "   AND CD BETWEEN " & mintTenpo_S & " AND " & mintTenpo_E
        sql &= " ORDER BY Cd "

        Dim result As New List(Of TenpoVm)
        Dim vm As TenpoVm
        Try
            Using cmd As OracleCommand = mcnnMate.CreateCommand
                cmd.CommandText = sql

                Using dr As OracleDataReader = cmd.ExecuteReader()
                    While dr.Read
                        vm = New TenpoVm
                        vm.Cd = CInt(dr("Cd"))
                        vm.Name = dr("Name").ToString
                        vm.GroupCd = CInt(dr("GroupCd"))
                        result.Add(vm)
                    End While
                End Using
            End Using
        Catch ex As Exception
            'ログ出力
            gobjCommDB.psbログ出力ERR(gstrPGMID, sql, Nothing)
            result.Clear()
        End Try

        Return result
    End Function
#End Region

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        ' F1 cancels, F3/F4 tick or untick all groups, F7/F8 tick or untick all visible stores,
        ' F9/F10 set or clear the stock flag of all visible stores, and F12 confirms.
        Select Case e.KeyCode
            Case Keys.F1
                Call Me.Exited()
            Case Keys.F3
                Call Me.ChangeSelectionAllGroup(True)
            Case Keys.F4
                Call Me.ChangeSelectionAllGroup(False)
            Case Keys.F7
                Call Me.ChangeSelectionAllTenpo(True)
            Case Keys.F8
                Call Me.ChangeSelectionAllTenpo(False)
            Case Keys.F9
                Call Me.ChangeSelectionAllTenpoZaiko(True)
            Case Keys.F10
                Call Me.ChangeSelectionAllTenpoZaiko(False)
            Case Keys.F12
                Call Me.Selected()
        End Select

        MyBase.OnKeyDown(e)
    End Sub


#Region "   Handle  "
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Exited()
    End Sub

    Private Sub cmdＧ全選択_Click(sender As Object, e As EventArgs) Handles cmdＧ全選択.Click
        Call Me.ChangeSelectionAllGroup(True)
    End Sub

    Private Sub cmdＧ全解除_Click(sender As Object, e As EventArgs) Handles cmdＧ全解除.Click
        Call Me.ChangeSelectionAllGroup(False)
    End Sub

    Private Sub cmd店舗全選択_Click(sender As Object, e As EventArgs) Handles cmd店舗全選択.Click
        Call Me.ChangeSelectionAllTenpo(True)
    End Sub

    Private Sub cmd店舗全解除_Click(sender As Object, e As EventArgs) Handles cmd店舗全解除.Click
        Call Me.ChangeSelectionAllTenpo(False)
    End Sub
    Private Sub cmd在庫有全選択_Click(sender As Object, e As EventArgs) Handles cmd在庫有全選択.Click
        Call Me.ChangeSelectionAllTenpoZaiko(True)
    End Sub

    Private Sub cmd在庫有全解除_Click(sender As Object, e As EventArgs) Handles cmd在庫有全解除.Click
        Call Me.ChangeSelectionAllTenpoZaiko(False)
    End Sub


#End Region

#Region "   Control Method  "
    Private Sub cmd選択_Click(sender As Object, e As EventArgs) Handles cmd選択.Click
        Call Me.Selected()
    End Sub

    ''' <summary>
    ''' Mode 0 hides the grids and some buttons; any other value shows them.
    ''' </summary>
    Private Sub subChangeState(mode As Integer)

        If mode = 0 Then
            dgvGRUP.Visible = False
            dgvTENPO.Visible = False
            cmd店舗全選択.Visible = False
            lblCancel.Visible = False
            cmd選択.Visible = False
            lblSelect.Visible = False
        Else
            dgvGRUP.Visible = True
            dgvTENPO.Visible = True
            cmd店舗全選択.Visible = True
            lblCancel.Visible = True
            cmd選択.Visible = True
            lblSelect.Visible = True
        End If

    End Sub
#End Region

    Private Sub Exited()
        ' Cancel leaves SelectedData and ZaikoSelectedData as they were before this call.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Selected()
        ' EndEdit commits a checkbox still being edited in the store grid; without it, the last
        ' click would not reach the bound row.
        Me.dgvTENPO.EndEdit()
        ' Only rows in the store grid count, so ticked stores of unticked groups are left out;
        ' each result keeps just the code and group code.
        Me._selectedData = Me._tenpoList.Where(Function(t) t.Selected).Select(Function(t) New Tenpo With {.Cd = t.Cd, .GroupCd = t.GroupCd}).ToList()
        '在庫フラグが立っているデータを
        Me._zaikoSelectedData = Me._tenpoList.Where(Function(t) t.Zaiko).Select(Function(t) New Tenpo With {.Cd = t.Cd, .GroupCd = t.GroupCd}).ToList()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ChangeSelectionAllGroup(isSelected As Boolean)
        For Each it In Me._groupList
            ' Ticking cascades to every store of each group through the GroupVm setter; unticking
            ' every group leaves the rebuilt store grid empty.
            it.Selected = isSelected
        Next
        Me.SetTenpoListFilter()
    End Sub

    Private Sub ChangeSelectionAllTenpo(isSelected As Boolean)
        ' Acts only on stores currently in the grid; stores of hidden groups keep their flags.
        For Each it In Me._tenpoList
            it.Selected = isSelected
        Next
        Me.SetTenpoListFilter()
    End Sub

    Private Sub ChangeSelectionAllTenpoZaiko(isSelected As Boolean)
        ' The stock flag is set independently of the selection flag here; apart from this, only
        ' ticking a group clears it.
        For Each it In Me._tenpoList
            it.Zaiko = isSelected
        Next
        Me.SetTenpoListFilter()
    End Sub


End Class
