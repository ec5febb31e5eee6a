' Stand-in for the company's master lookup form frmMASTER_GET.mfrmMASTER_GET: lists the codes and names
' of master mintInMaster (14 = person master TANTO) for company mintInKaisya within the enabled
' ranges; a picked row returns mlngOutCD/mstrOutNM with mblnOutFlag True. One instance is reused.
Imports System.Drawing
Imports System.Windows.Forms

Namespace frmMASTER_GET

    Public Class mfrmMASTER_GET
        Inherits Form

        Public mintInMaster As Integer          ' // 検索するマスター№
        Public mintInKaisya As Integer          ' // 会社
        Public mblnInCond1_Flag As Boolean      ' // 条件１（範囲）
        Public mstrInCond1_Name As String = ""
        Public mlngInCond1_From As Long
        Public mlngInCond1_To As Long
        Public mblnInCond2_Flag As Boolean      ' // 条件２（個別）
        Public mstrInCond2_Name As String = ""
        Public mlngInCond2_From As Long
        Public mlngInCond2_To As Long

        Public mblnOutFlag As Boolean           ' // True:選択された
        Public mlngOutCD As Long
        Public mstrOutNM As String = ""

        Private ReadOnly mobjCommDB As clsCommDB.mclsCommDB
        Private ReadOnly lblTitle As New Label
        Private ReadOnly lblCond As New Label
        Private WithEvents lvwList As New ListView
        Private WithEvents btnOK As New Button
        Private WithEvents btnCancel As New Button

        Public Sub New(ByVal objCommDB As clsCommDB.mclsCommDB)
            mobjCommDB = objCommDB

            StartPosition = FormStartPosition.CenterScreen
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            KeyPreview = True
            Size = New Size(420, 475)
            Font = New Font("ＭＳ ゴシック", 11.25!)

            lblTitle.Dock = DockStyle.Top
            lblTitle.Height = 32
            lblTitle.TextAlign = ContentAlignment.MiddleCenter
            lblTitle.Font = New Font("ＭＳ ゴシック", 14.25!, FontStyle.Bold)
            lblCond.Dock = DockStyle.Top
            lblCond.Height = 24

            lvwList.Dock = DockStyle.Fill
            lvwList.View = View.Details
            lvwList.FullRowSelect = True
            lvwList.MultiSelect = False
            lvwList.HideSelection = False
            lvwList.Columns.Add("コード", 100, HorizontalAlignment.Right)
            lvwList.Columns.Add("名称", 270)

            Dim pnlFoot As New Panel With {.Dock = DockStyle.Bottom, .Height = 44}
            btnOK.Text = "選択"
            btnOK.SetBounds(200, 6, 96, 32)
            btnCancel.Text = "戻る"
            btnCancel.SetBounds(304, 6, 96, 32)
            pnlFoot.Controls.Add(btnOK)
            pnlFoot.Controls.Add(btnCancel)

            Controls.Add(lvwList)
            Controls.Add(lblCond)
            Controls.Add(lblTitle)
            Controls.Add(pnlFoot)
        End Sub

        ' // 開く度に一覧を作り直す
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible Then sub一覧表示()
        End Sub

        Private Sub sub一覧表示()
            Dim strTable As String = ""
            Dim strName As String = ""

            mblnOutFlag = False
            mlngOutCD = 0
            mstrOutNM = ""
            lvwList.Items.Clear()

            Select Case mintInMaster
                Case 14
                    strTable = "TANTO"
                    strName = "担当者"
            End Select
            Text = strName & "検索"
            lblTitle.Text = strName & "検索"

            lblCond.Text = ""
            If mblnInCond1_Flag Then lblCond.Text = mstrInCond1_Name & " " & mlngInCond1_From & "～" & mlngInCond1_To & "  "
            If mblnInCond2_Flag Then lblCond.Text &= mstrInCond2_Name & " " & mlngInCond2_From & "～" & mlngInCond2_To
            lblCond.Visible = mblnInCond1_Flag OrElse mblnInCond2_Flag

            If strTable = "" Then Exit Sub

            Using cmd As Oracle.DataAccess.Client.OracleCommand = mobjCommDB.mcnnMate.CreateCommand()
                cmd.CommandText = "SELECT CD, NM FROM " & strTable & " WHERE KAISYA = :KAISYA"
                cmd.Parameters.Add("KAISYA", mintInKaisya)
                If mblnInCond1_Flag Then
                    cmd.CommandText &= " AND CD BETWEEN :CD1_F AND :CD1_T"
                    cmd.Parameters.Add("CD1_F", mlngInCond1_From)
                    cmd.Parameters.Add("CD1_T", mlngInCond1_To)
                End If
                If mblnInCond2_Flag Then
                    cmd.CommandText &= " AND CD BETWEEN :CD2_F AND :CD2_T"
                    cmd.Parameters.Add("CD2_F", mlngInCond2_From)
                    cmd.Parameters.Add("CD2_T", mlngInCond2_To)
                End If
                cmd.CommandText &= " ORDER BY CD"
                Using rdr As Oracle.DataAccess.Client.OracleDataReader = cmd.ExecuteReader()
                    While rdr.Read()
                        Dim itm As New ListViewItem(CLng(rdr(0)).ToString())
                        itm.SubItems.Add(If(IsDBNull(rdr(1)), "", CStr(rdr(1))))
                        itm.Tag = CLng(rdr(0))
                        lvwList.Items.Add(itm)
                    End While
                End Using
            End Using

            If lvwList.Items.Count > 0 Then
                lvwList.Items(0).Selected = True
                lvwList.Items(0).Focused = True
            End If
            lvwList.Select()
        End Sub

        Private Sub sub選択()
            If lvwList.SelectedItems.Count = 0 Then Exit Sub
            mlngOutCD = CLng(lvwList.SelectedItems(0).Tag)
            mstrOutNM = lvwList.SelectedItems(0).SubItems(1).Text
            mblnOutFlag = True
            Close()
        End Sub

        Private Sub lvwList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvwList.DoubleClick
            sub選択()
        End Sub

        Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
            sub選択()
        End Sub

        Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
            Close()
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Select Case e.KeyCode
                Case Keys.Enter
                    If ActiveControl Is lvwList Then
                        e.Handled = True
                        sub選択()
                    End If
                Case Keys.Escape
                    Close()
            End Select
        End Sub

    End Class

End Namespace
