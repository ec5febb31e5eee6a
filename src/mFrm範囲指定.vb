' Shows a dialog where the user enters a From and a To number, both limited to the bounds carried
' by an mFrm範囲指定Setting, and closes with OK only when both are valid and From does not exceed To.
' The constructor gives both text boxes the setting's bounds and shows the caller's starting
' values. F1, F10 and F12, or the matching buttons, lead to Exited, Cleared and Selected. Callers
' read FromValue and ToValue after the dialog closes; after Cancel these hold the constructor
' values or the defaults set by the last clear.
Imports System.ComponentModel

Public Class mFrm範囲指定

    Private Shared ReadOnly TextNgMessage As String = "入力が正しくありません"
    Private Shared ReadOnly RangeNgMessage As String = "範囲が正しくありません"

    ''' <summary>
    ''' Kept so that Cleared can restore the default bounds later.
    ''' </summary>
    Private setting As mFrm範囲指定Setting
    Private _fromValue As Long
    Private _toValue As Long

    ''' <summary>
    ''' The private setter keeps the field and the text box in step, while Selected writes the
    ''' fields directly because the boxes already show the accepted text.
    ''' </summary>
    Public Property FromValue As Long
        Get
            Return _fromValue
        End Get
        Private Set(value As Long)
            _fromValue = value
            txtFrom.Text = value.ToString()
        End Set
    End Property

    Public Property ToValue As Long
        Get
            Return _toValue
        End Get
        Private Set(value As Long)
            _toValue = value
            txtTo.Text = value.ToString()
        End Set
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="setting">初期設定 </param>
    Public Sub New(setting As mFrm範囲指定Setting, fromValue As Long, toValue As Long)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        With Me
            ' Lets OnKeyDown see function keys and Enter before the focused text box does.
            .KeyPreview = True
            .StartPosition = FormStartPosition.CenterScreen
            .MaximizeBox = False
            .MinimizeBox = False
            .FormBorderStyle = FormBorderStyle.Fixed3D
        End With
        Me.Text = " "

        Me.setting = setting
        lblTITLE.Text = setting.Title.Trim() & "範囲指定"
        lblComment.Text = setting.Comment.Trim()

        With txtFrom
            ' Length of the longer bound as text, sign included, so bounds of -100 and 50 give
            ' lengths 4 and 2 and allow 4 characters.
            Dim maxLength As Integer = Math.Max(setting.DefaultFromValue.ToString().Length,
                                                setting.DefaultToValue.ToString().Length)
            .NnsMaxValue = setting.DefaultToValue
            .NnsMinValue = setting.DefaultFromValue
            .MaxLength = maxLength
            ' Turned on only when the lower bound is negative.
            .Nnsﾏｲﾅｽ = (setting.DefaultFromValue < 0)
        End With
        With txtTo
            Dim maxLength As Integer = Math.Max(setting.DefaultFromValue.ToString().Length,
                                                setting.DefaultToValue.ToString().Length)
            .NnsMaxValue = setting.DefaultToValue
            .NnsMinValue = setting.DefaultFromValue
            .MaxLength = maxLength
            .Nnsﾏｲﾅｽ = (setting.DefaultFromValue < 0)
        End With

        ' Set after the bounds; starting values outside them are shown as given and are only
        ' rejected once validated.
        Me.FromValue = fromValue
        Me.ToValue = toValue
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' Clears any cancel request made before this point, so the form closes even while a box
        ' holds invalid input.
        e.Cancel = False
        MyBase.OnFormClosing(e)
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        Select Case e.KeyCode
            Case Keys.F1 ' 戻る
                Exited()

            Case Keys.F10 ' クリア
                Cleared()

            Case Keys.F12 ' 決定
                Selected()

            Case Keys.Enter
                ' Moving focus to the next control raises Validating on the box being left.
                SelectNextControl(ActiveControl, True, True, True, True)
        End Select
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Exited()
    End Sub

    Private Sub cmdクリア_Click(sender As Object, e As EventArgs) Handles cmdクリア.Click
        Cleared()
    End Sub

    Private Sub cmd選択_Click(sender As Object, e As EventArgs) Handles cmd選択.Click
        Selected()
    End Sub

    Private Sub text_Validating(sender As Object, e As CancelEventArgs) Handles txtFrom.Validating, txtTo.Validating
        Dim target As NnsTextBox.NnsTextBox = CType(sender, NnsTextBox.NnsTextBox)

        If Not IsValid(target) Then
            ShowErrorMessage(TextNgMessage)
            ' Cancelling keeps focus in the box until its text passes IsValid.
            e.Cancel = True
        End If
    End Sub

    Private Sub Exited()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Restores the setting's full range, the widest range the boxes accept.
    ''' </summary>
    Private Sub Cleared()
        Me.FromValue = setting.DefaultFromValue
        Me.ToValue = setting.DefaultToValue

        With txtFrom
            .Focus()
            .SelectAll()
        End With
    End Sub

    Private Sub Selected()
        ' Checks From before To and stops at the first failure, focusing that box.
        For Each target As NnsTextBox.NnsTextBox In New NnsTextBox.NnsTextBox() _
                {txtFrom, txtTo}
            If Not IsValid(target) Then
                ShowErrorMessage(TextNgMessage)
                target.Focus()
                target.SelectAll()
                Return
            End If
        Next

        ' CLng cannot fail here because IsValid already parsed both texts.
        Dim fromValue As Long = CLng(txtFrom.Text)
        Dim toValue As Long = CLng(txtTo.Text)
        ' From 50 with To 10 fails here, and focus returns to From.
        If fromValue > toValue Then
            ShowErrorMessage(RangeNgMessage)
            txtFrom.Focus()
            txtFrom.SelectAll()
            Return
        End If

        _fromValue = fromValue
        _toValue = toValue

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Function IsValid(target As NnsTextBox.NnsTextBox) As Boolean
        ' Side effect: a blank box is rewritten to "0", so it then passes only if 0 lies within
        ' the bounds; with bounds 1 to 9 it fails.
        If String.IsNullOrWhiteSpace(target.Text) Then
            target.Text = "0"
        End If

        Dim value As Long

        If Long.TryParse(target.Text, value) AndAlso
            (value >= target.NnsMinValue) AndAlso (value <= target.NnsMaxValue) Then
            Return True
        End If

        Return False
    End Function

    Private Sub ShowErrorMessage(message As String)
        MessageBox.Show(message)
    End Sub

End Class

Public Class mFrm範囲指定Setting

    Public ReadOnly Property Title As String
        Get
            Return _title
        End Get
    End Property
    Private _title As String

    Public ReadOnly Property DefaultFromValue As Long
        Get
            Return _defaultFromValue
        End Get
    End Property
    Private _defaultFromValue As Long

    Public ReadOnly Property DefaultToValue As Long
        Get
            Return _defaultToValue
        End Get
    End Property
    Private _defaultToValue As Long

    Public ReadOnly Property Comment As String
        Get
            Return _comment
        End Get
    End Property
    Private _comment As String

    ''' <summary>
    ''' The default bounds are the Integer range, stored as Long.
    ''' </summary>
    Public Sub New(Optional title As String = "",
                   Optional defaultFromValue As Long = Integer.MinValue,
                   Optional defaultToValue As Long = Integer.MaxValue,
                   Optional comment As String = "")

        _title = title
        _defaultFromValue = defaultFromValue
        _defaultToValue = defaultToValue
        _comment = comment
    End Sub

End Class
