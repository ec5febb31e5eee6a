''' <summary>
''' 設定画面（F16）。画面定義ファイル（INI\H2540HR_ファーストセラー.xml）のプリンターを
''' インストール済みプリンターから選び、OKで保存する。次回起動時から有効。
''' </summary>
Public Class frmH2540HR_設定
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts with a backslash, so it can be appended straight to a folder path with no separator.
    ''' </summary>
    Private Const mstr画面定義_File As String = "\INI\H2540HR_ファーストセラー.xml"
    ''' <summary>
    ''' The file is read and rewritten in this same encoding, so its text keeps its encoding across
    ''' a save.
    ''' </summary>
    Private ReadOnly Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    ''' <summary>
    ''' One serializer serves both Load and OK, so the file is written in the same XmlData shape it
    ''' was read in.
    ''' </summary>
    Private ReadOnly serializer As New System.Xml.Serialization.XmlSerializer(GetType(frmH2540HR.XmlData))
    ''' <summary>
    ''' Chosen once in Load and reused by OK, so the save goes back to the file that was read.
    ''' </summary>
    Private mstrXml画面定義_File As String
    ''' <summary>
    ''' The whole definition is kept so that OK rewrites every other setting as loaded and changes
    ''' only the printer.
    ''' </summary>
    Private mXml画面定義 As frmH2540HR.XmlData

    Friend WithEvents cboPrinter As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(100, 20), .Width = 300}
    ''' <summary>
    ''' The form's DialogResult is taken from this button before btnOK_Click runs, so a modal dialog
    ''' closes with OK once the handler returns.
    ''' </summary>
    Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(220, 60), .DialogResult = DialogResult.OK}
    Friend WithEvents btnCancel As New Button With {.Text = "キャンセル", .Location = New Point(310, 60), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = gHeaderTitle & " 設定"
        Me.ClientSize = New Size(420, 100)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Controls.AddRange(New Control() {New Label With {.Text = "プリンター:", .Location = New Point(12, 23), .AutoSize = True}, cboPrinter, btnOK, btnCancel})
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
    End Sub

    Private Sub frmH2540HR_設定_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' 画面定義ファイルの場所はメイン画面と同じ（システム区分1ならシステムフォルダを優先）
        mstrXml画面定義_File = gstrAPL_PATH & mstr画面定義_File
        ' The system folder wins only when the system type is 1 and the file exists there;
        ' otherwise the application folder path is used whether or not the file exists.
        If gobjCommDB.gintSYS_TYPE = 1 AndAlso System.IO.File.Exists(gobjCommDB.mstrSYSTEM_DIR & mstr画面定義_File) Then
            mstrXml画面定義_File = gobjCommDB.mstrSYSTEM_DIR & mstr画面定義_File
        End If
        ' If the chosen path has no file, the reader's constructor throws and the rest of Load
        ' does not run.
        Using objFs As New System.IO.StreamReader(mstrXml画面定義_File, Shift_JIS)
            mXml画面定義 = serializer.Deserialize(objFs)
        End Using

        For Each strPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            cboPrinter.Items.Add(strPrinter)
        Next
        ' If the value given is not one of the list items, no item is selected, and OK then saves
        ' nothing.
        cboPrinter.SelectedItem = fncCheckPrinter(mXml画面定義.Xmlプリンター.Trim)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' With no printer selected, the file is left as it was.
        If cboPrinter.SelectedItem Is Nothing Then Exit Sub
        mXml画面定義.Xmlプリンター = cboPrinter.SelectedItem
        ' False overwrites the whole file rather than appending.
        Using objFs As New System.IO.StreamWriter(mstrXml画面定義_File, False, Shift_JIS)
            serializer.Serialize(objFs, mXml画面定義)
        End Using
    End Sub

End Class
