' Stand-in for the common part of the company's code pickers (メーカー・仕入先・季節・部門選択): lists the
' codes and names of one master within the caller's code range with ticks (全選択/全解除), 選択 keeps
' the ticks (mblnOutFlag True), 戻る leaves them as they were. Each picker class inherits this form and
' keeps its own field names; ticks carry over between openings of the same instance.
Imports System.Drawing
Imports System.Windows.Forms

Namespace frm選択共通

    Public MustInherit Class mfrm選択共通
        Inherits Form

        ' // 一覧の１件（メーカー・仕入先・季節）
        Public Structure udt選択
            Public blnSEL As Boolean
            Public intCd As Integer
            Public strNM As String
        End Structure

        Public gobjcommDB As clsCommDB.mclsCommDB
        Public mstr名称 As String = ""
        Public mintGroup_S As Integer           ' // マスターにグループ列が無いので使わない
        Public mintGroup_E As Integer
        Public mblnOutFlag As Boolean           ' // True:選択 False:戻る

        Private ReadOnly mstrTable As String
        Private mintCD() As Integer = {}
        Private mstrNM() As String = {}

        Private ReadOnly lblTitle As New Label
        Private ReadOnly clbList As New CheckedListBox
        Private WithEvents btnAll As New Button
        Private WithEvents btnClear As New Button
        Private WithEvents btnOK As New Button
        Private WithEvents btnCancel As New Button

        ' // 呼び出し側の値：範囲と前回の選択コード（*_SET の 0..*_Max-1）
        Protected MustOverride Function fnc前回選択(ByRef intS As Integer, ByRef intE As Integer) As List(Of Integer)
        ' // 一覧を呼び出し側の *_SET / *_Max へ
        Protected MustOverride Sub sub選択設定(ByVal intCd() As Integer, ByVal strNM() As String, ByVal blnSEL() As Boolean)

        Protected Sub New(ByVal strTable As String)
            mstrTable = strTable

            StartPosition = FormStartPosition.CenterScreen
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            Size = New Size(440, 520)
            Font = New Font("ＭＳ ゴシック", 11.25!)

            lblTitle.Dock = DockStyle.Top
            lblTitle.Height = 32
            lblTitle.TextAlign = ContentAlignment.MiddleCenter
            lblTitle.Font = New Font("ＭＳ ゴシック", 14.25!, FontStyle.Bold)
            clbList.Dock = DockStyle.Fill
            clbList.CheckOnClick = True
            clbList.IntegralHeight = False

            Dim pnlFoot As New Panel With {.Dock = DockStyle.Bottom, .Height = 44}
            btnAll.Text = "全選択"
            btnClear.Text = "全解除"
            btnOK.Text = "選択"
            btnCancel.Text = "戻る"
            Dim btn() As Button = {btnAll, btnClear, btnOK, btnCancel}
            For i As Integer = 0 To 3
                btn(i).SetBounds(8 + i * 104, 6, 96, 32)
                pnlFoot.Controls.Add(btn(i))
            Next
            AcceptButton = btnOK
            CancelButton = btnCancel

            Controls.Add(clbList)
            Controls.Add(lblTitle)
            Controls.Add(pnlFoot)
        End Sub

        ' // 開く度に一覧を作り直す（前回の選択は引き継ぐ）
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible Then sub一覧表示()
        End Sub

        Private Sub sub一覧表示()
            Dim intS, intE As Integer
            Dim lstSEL As List(Of Integer) = fnc前回選択(intS, intE)
            Dim lstCD As New List(Of Integer)
            Dim lstNM As New List(Of String)

            mblnOutFlag = False
            Text = mstr名称.Trim() & "選択"
            lblTitle.Text = Text

            Using cmd As Oracle.DataAccess.Client.OracleCommand = gobjcommDB.mcnnMate.CreateCommand()
                cmd.CommandText = "SELECT CD, NM FROM " & mstrTable &
                                  " WHERE KAISYA = :KAISYA AND CD BETWEEN :CD_S AND :CD_E ORDER BY CD"
                cmd.Parameters.Add("KAISYA", CInt(Val(gobjcommDB.Xml初期設定.Xml会社)))
                cmd.Parameters.Add("CD_S", intS)
                cmd.Parameters.Add("CD_E", intE)
                Using rdr As Oracle.DataAccess.Client.OracleDataReader = cmd.ExecuteReader()
                    While rdr.Read()
                        lstCD.Add(CInt(rdr(0)))
                        lstNM.Add(If(IsDBNull(rdr(1)), "", CStr(rdr(1))))
                    End While
                End Using
            End Using

            mintCD = lstCD.ToArray()
            mstrNM = lstNM.ToArray()
            Dim blnSEL(mintCD.Length - 1) As Boolean
            clbList.Items.Clear()
            For i As Integer = 0 To mintCD.Length - 1
                blnSEL(i) = lstSEL.Contains(mintCD(i))
                clbList.Items.Add(String.Format("{0,9}  {1}", mintCD(i), mstrNM(i)), blnSEL(i))
            Next
            sub選択設定(mintCD, mstrNM, blnSEL)
            clbList.Select()
        End Sub

        Private Sub btnAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAll.Click, btnClear.Click
            For i As Integer = 0 To clbList.Items.Count - 1
                clbList.SetItemChecked(i, sender Is btnAll)
            Next
        End Sub

        Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
            Dim blnSEL(mintCD.Length - 1) As Boolean
            For i As Integer = 0 To mintCD.Length - 1
                blnSEL(i) = clbList.GetItemChecked(i)
            Next
            sub選択設定(mintCD, mstrNM, blnSEL)
            mblnOutFlag = True
            Close()
        End Sub

        Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
            Close()
        End Sub

        ' // メーカー・仕入先・季節用：前回の選択コード
        Protected Shared Function fnc選択コード(ByVal udtSET() As udt選択, ByVal intMax As Integer) As List(Of Integer)
            Dim lst As New List(Of Integer)
            For i As Integer = 0 To Math.Min(intMax, udtSET.Length) - 1
                If udtSET(i).blnSEL Then lst.Add(udtSET(i).intCd)
            Next
            Return lst
        End Function

        ' // メーカー・仕入先・季節用：一覧から *_SET を作る
        Protected Shared Function fnc選択作成(ByVal intCd() As Integer, ByVal strNM() As String, ByVal blnSEL() As Boolean) As udt選択()
            Dim udtSET(intCd.Length - 1) As udt選択
            For i As Integer = 0 To intCd.Length - 1
                udtSET(i).blnSEL = blnSEL(i)
                udtSET(i).intCd = intCd(i)
                udtSET(i).strNM = strNM(i)
            Next
            Return udtSET
        End Function

    End Class

End Namespace
