' Stand-in for the company's function-key panel cntFkeyPanel.cntFkeyPanel: a message line, a progress
' bar and 12 key buttons showing keys 1-12, or keys 13-24 while the form shows the second row
' (cntsubFP_Disp(2) on Shift); keys and clicks follow the row shown.
Imports System.Drawing
Imports System.Windows.Forms

Namespace cntFkeyPanel

    Public Class cntFkeyPanel
        Inherits UserControl

        Public Event cntFkey_Down(ByVal e As Integer)
        Public Event cntFkey_Mouse(ByVal e As Boolean, ByVal intI As Integer)

        ' // ファンクション番号 1-12:１段目 13-24:２段目（Shift）
        Public mcntFPintF_FUNC(24) As Boolean
        Public mcntFPstrL_NAME(24) As String
        Public mcntFPstrB_NAME(24) As String
        Public mcntFPcolBColor(24) As Color
        Public mcntFPcolFColor(24) As Color
        Public mcntFPstrMsg As String = ""
        Public mcntFPintPbar(1) As Integer      ' // (0):最大 (1):現在
        Public btn12 As Button                  ' // Ｆ１２ボタン

        Private ReadOnly mbtnKey(12) As btnFkey
        Private mintOffset As Integer            ' // 表示中の段 0:１段目 12:２段目
        Private ReadOnly lblMsg As New Label
        Private ReadOnly pbrBar As New ProgressBar

        Public Sub New()
            Size = New Size(1012, 100)
            Font = New Font("ＭＳ ゴシック", 9.75!)

            lblMsg.BorderStyle = BorderStyle.Fixed3D
            lblMsg.TextAlign = ContentAlignment.MiddleLeft
            lblMsg.Font = New Font("ＭＳ ゴシック", 11.25!)
            lblMsg.SetBounds(6, 6, 700, 26)
            pbrBar.SetBounds(712, 6, 296, 26)
            Controls.Add(lblMsg)
            Controls.Add(pbrBar)

            For i As Integer = 1 To 12
                mbtnKey(i) = New btnFkey(Me, i)
                mbtnKey(i).TabStop = False
                mbtnKey(i).SetBounds(6 + (i - 1) * 82 + ((i - 1) \ 4) * 12, 38, 78, 56)
                Controls.Add(mbtnKey(i))
            Next
            btn12 = mbtnKey(12)

            mcntFP_Init()
        End Sub

        ' // 全キー設定の初期化
        Public Sub mcntFP_Init()
            For i As Integer = 0 To 24
                mcntFPintF_FUNC(i) = False
                mcntFPstrL_NAME(i) = ""
                mcntFPstrB_NAME(i) = ""
                mcntFPcolBColor(i) = Color.Empty
                mcntFPcolFColor(i) = Color.Empty
            Next
            mcntFPstrMsg = ""
            mcntFPintPbar(0) = 0
            mcntFPintPbar(1) = 0
            cntsubFP_Disp(1)
            cntsubFP_Disp(5)
            cntsubFP_Disp(6)
        End Sub

        ' // 1:１段目表示 2:２段目表示 5:メッセージ表示 6:プログレスバー表示
        Public Sub cntsubFP_Disp(ByVal intMode As Integer)
            Select Case intMode
                Case 1, 2
                    mintOffset = (intMode - 1) * 12
                    For i As Integer = 1 To 12
                        Dim k As Integer = i + mintOffset
                        With mbtnKey(i)
                            .Text = mcntFPstrL_NAME(k) & vbCrLf & mcntFPstrB_NAME(k)
                            .BackColor = If(mcntFPcolBColor(k).IsEmpty, SystemColors.Control, mcntFPcolBColor(k))
                            .ForeColor = If(mcntFPcolFColor(k).IsEmpty, SystemColors.ControlText, mcntFPcolFColor(k))
                            .Enabled = mcntFPintF_FUNC(k)
                        End With
                    Next
                Case 5
                    lblMsg.Text = mcntFPstrMsg
                    lblMsg.Refresh()
                Case 6
                    If mcntFPintPbar(0) <= 0 Then
                        pbrBar.Value = 0
                    Else
                        pbrBar.Maximum = mcntFPintPbar(0)
                        pbrBar.Value = Math.Max(0, Math.Min(mcntFPintPbar(1), mcntFPintPbar(0)))
                    End If
                    pbrBar.Refresh()
            End Select
        End Sub

        ' // キー入力（n = 1..24）：２段目表示中は F1..F12 を 13..24 とする
        Public Sub cntFkey_Down_Chk(ByVal intKey As Integer)
            If intKey <= 12 Then intKey += mintOffset
            If intKey >= 1 AndAlso intKey <= 24 AndAlso mcntFPintF_FUNC(intKey) Then
                RaiseEvent cntFkey_Down(intKey)
            End If
        End Sub

        Private Sub subMouse(ByVal blnDown As Boolean, ByVal intBtn As Integer)
            RaiseEvent cntFkey_Mouse(blnDown, intBtn + mintOffset)
        End Sub

        Private Sub subClick(ByVal intBtn As Integer)
            Dim k As Integer = intBtn + mintOffset
            If mcntFPintF_FUNC(k) Then RaiseEvent cntFkey_Down(k)
        End Sub

        ' // キーボタン：押した時（フォーカス移動より前）に Mouse(True)、離した時に Mouse(False)
        Private Class btnFkey
            Inherits Button

            Private ReadOnly mobjPanel As cntFkeyPanel
            Private ReadOnly mintBtn As Integer

            Public Sub New(ByVal objPanel As cntFkeyPanel, ByVal intBtn As Integer)
                mobjPanel = objPanel
                mintBtn = intBtn
            End Sub

            Protected Overrides Sub WndProc(ByRef m As Message)
                If m.Msg = &H201 AndAlso Enabled Then mobjPanel.subMouse(True, mintBtn) ' WM_LBUTTONDOWN
                MyBase.WndProc(m)
            End Sub

            Protected Overrides Sub OnClick(ByVal e As EventArgs)
                MyBase.OnClick(e)
                mobjPanel.subClick(mintBtn)
            End Sub

            Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
                MyBase.OnMouseUp(e)
                If e.Button = MouseButtons.Left Then mobjPanel.subMouse(False, mintBtn)
            End Sub
        End Class

    End Class

End Namespace
