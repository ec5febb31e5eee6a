' 検索結果の出力: ＣＳＶ（F20）・ＰＤＦ（F19）・印刷（F18）・レイアウト一覧表（F17）
Imports System.IO
Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>
''' xUnit creates a new instance for each test and calls Dispose after it, so each test's temporary
''' folders are removed when it ends.
''' </summary>
Public Class 出力Tests
    Implements IDisposable

    ''' <summary>
    ''' At 10 rows per page, 11 rows force a second page. The PDF, print and preview tests all
    ''' expect exactly 2 pages.
    ''' </summary>
    Private Const mintRows As Integer = 11      '２頁になる件数（１頁 10 件）

    '11 品番を仕入・売上付きで入れ、F12 で検索する
    Private Function fnc検索済画面() As frmH2540HR
        ' generate_series gives i = 1 to 11, so the hinbans are AB-101 to AB-111. Every item has
        ' 10 bought on 2024/04/01 and 3 sold on 2024/04/25, both inside the period set below.
        subDB初期化("INSERT INTO BUMON (KAISYA, CD, NM, TAXNO, ZKUBN) VALUES (1, 1, '衣料', 1, 1)",
                    "INSERT INTO SYOHN (KAISYA, TENPO, CD, SSDATE, HINBAN, NM, MAKER, SIIRE, BUMON, KISETU, TANTO, CLASS, REPOT, COLONO, SIZENO, DKIN, UKIN, UKINS, TEIKA)
                     SELECT 1, 1, 4900000000000 + i, 20240401, 'AB-' || (100 + i), '綿シャツ', 11, 21, 1, 1, 1, 1, 1, 0, 0, 1000, 2000, 2000, 2000 FROM generate_series(1, " & mintRows & ") i",
                    "INSERT INTO SITZM (KAISYA, TENPO, JAN, S_DATE, KUBN, KOSU, DKEI, UKEI, MAKER, SIIRE, KISETU, BUMON, HINBAN)
                     SELECT 1, 1, 4900000000000 + i, 20240401, 1, 10, 10000, 20000, 11, 21, 1, 1, 'AB-' || (100 + i) FROM generate_series(1, " & mintRows & ") i",
                    "INSERT INTO URTZM (KAISYA, TENPO, JAN, S_DATE, KUBN, KOSU, DKEI, UKEI, URKEI, MAKER, SIIRE, KISETU, BUMON, HINBAN)
                     SELECT 1, 1, 4900000000000 + i, 20240425, 1, 3, 3000, 6000, 6000, 11, 21, 1, 1, 'AB-' || (100 + i) FROM generate_series(1, " & mintRows & ") i")
        Dim frm As frmH2540HR = fnc画面起動()
        frm.txt投入期間_F.Text = "2024/04/01"
        frm.txt投入期間_T.Text = "2024/04/30"
        frm.txt指定日.Text = "2024/04/30"
        ' F12 goes through the function-key bar's own handler instead of a click. gdtbMain is the
        ' global table that the search fills.
        frm.CntFP.cntFkey_Down_Chk(12)
        Assert.Equal(mintRows, gdtbMain.Rows.Count)
        Return frm
    End Function

    '次の保存ダイアログにファイル名を入れて保存（blnCancel なら入れてキャンセル）
    Private Function fncファイル応答(ByVal strFile As String, Optional ByVal blnCancel As Boolean = False) As Timer
        ' DialogForm, owner, fileNameComboBox and the two button fields are non-public members of
        ' the Windows Forms implementation. Typing the name and clicking lets the dialog's own
        ' save handling run.
        Dim typ As Type = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic)
        Dim flg As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Return fncモーダル応答(typ, Sub(f)
                                     Dim dlg As Object = typ.GetField("owner", flg).GetValue(f)
                                     CType(GetType(FileDialog).GetField("fileNameComboBox", flg).GetValue(dlg), ComboBox).Text = strFile
                                     CType(GetType(FileDialog).GetField(If(blnCancel, "cancelButton", "openSaveButton"), flg).GetValue(dlg), Button).PerformClick()
                                 End Sub)
    End Function

    '毎回新しいフォルダのファイル（前回のＣＳＶフォルダと違うフォルダ）。テストの後で消す
    Private ReadOnly mstrDir As String = Path.Combine(Path.GetTempPath(), "出力Tests")

    Private Function fnc一時ファイル(ByVal strExt As String) As String
        ' Each call creates a GUID-named subfolder, so the chosen folder can never equal the
        ' remembered last CSV folder. That way the assertion on gstrIniCSV_WRITE_PATHLast proves
        ' it was updated.
        Return Path.Combine(Directory.CreateDirectory(Path.Combine(mstrDir, Guid.NewGuid().ToString("N"))).FullName, "出力" & strExt)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The recursive delete removes every GUID subfolder and file the test left behind.
        If Directory.Exists(mstrDir) Then Directory.Delete(mstrDir, True)
    End Sub

    Private Function fncPDF本文(ByVal strFile As String) As String
        ' Needs pdftotext on the search path. -raw keeps text in content order and "-" writes to
        ' standard output. Pages are separated by form feeds, which F19 counts.
        Using prc As Process = Process.Start(New ProcessStartInfo("pdftotext", "-raw """ & strFile & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return prc.StandardOutput.ReadToEnd()
        End Using
    End Function

    <Theory>
    <InlineData(17)>
    <InlineData(18)>
    <InlineData(19)>
    <InlineData(20)>
    Public Sub 検索前の出力は断る(ByVal intKey As Integer)
        subDB初期化()
        Dim frm As frmH2540HR = fnc画面起動()
        Try
            ' No F12 has run, so each of the four output keys must refuse with the same message.
            Assert.Equal("印刷するデータを検索してから行います。", fncメッセージ(Sub() frm.CntFP.cntFkey_Down_Chk(intKey)))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub F20_ＣＳＶに見出しと検索した行を書き前回フォルダを覚える()
        Dim frm As frmH2540HR = fnc検索済画面()
        Try
            ' The name has no extension. The read below expects .CSV to have been added on the way
            ' through the save dialog.
            Dim strFile As String = fnc一時ファイル("")
            Using fncファイル応答(strFile)
                frm.CntFP.cntFkey_Down_Chk(20)
            End Using

            Dim strLine() As String = File.ReadAllLines(strFile & ".CSV", System.Text.Encoding.GetEncoding("Shift_JIS"))
            Assert.Equal("ファーストセラー(H2540HR)", strLine(0))
            Assert.Equal(String.Join(",", frmH2540HR.HeaderText), strLine(2))
            Assert.Equal(3 + mintRows, strLine.Length)
            Dim strField() As String = strLine(3).Split(","c)
            Assert.Equal(41, strField.Length)
            ' 21 is the SIIRE value inserted above (MAKER is 11). 10 and 3 are the bought and sold
            ' counts.
            Assert.Equal({"21", "AB-101", "綿シャツ", "10", "3"}, strField.Take(5))
            Assert.Equal(Path.GetDirectoryName(strFile), gstrIniCSV_WRITE_PATHLast)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub F19_ＰＤＦに検索した行を書く()
        Dim frm As frmH2540HR = fnc検索済画面()
        Try
            Dim strFile As String = fnc一時ファイル(".pdf")
            Using fncファイル応答(strFile)
                ' Null means no message box appeared at any point during the export.
                Assert.Null(fncメッセージ(Sub() frm.CntFP.cntFkey_Down_Chk(19)))
            End Using

            Dim strText As String = fncPDF本文(strFile)
            For intI As Integer = 101 To 100 + mintRows
                Assert.Contains("AB-" & intI, strText)
            Next
            Assert.Contains("ファーストセラー", strText)
            Assert.Contains("綿シャツ", strText)
            ' Two non-blank pieces between form feeds means two pages for the 11 rows.
            Assert.Equal(2, strText.Split(ControlChars.FormFeed).Count(Function(s) s.Trim <> ""))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub F18_プリンターに検索した行を印刷する()
        Dim frm As frmH2540HR = fnc検索済画面()
        Try
            Dim strDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
            ' One second back, so a file stamped in the same second as the key press still counts.
            Dim dtmStart As Date = Now.AddSeconds(-1)
            Assert.Null(fncメッセージ(Sub() frm.CntFP.cntFkey_Down_Chk(18)))

            '印刷したファイル（cups-pdf が書き終えるまで待つ）
            Dim strText As String = ""
            ' Up to 60 tries, 500 ms apart, about 30 seconds in all. Only a file whose text
            ' contains H2540HR is taken and deleted, so other PDFs in the folder are ignored.
            For intI As Integer = 1 To 60
                For Each strFile As String In Directory.GetFiles(strDir, "*.pdf").Where(Function(s) File.GetLastWriteTime(s) >= dtmStart)
                    Dim strT As String = fncPDF本文(strFile)
                    If strT.Contains("H2540HR") Then strText = strT : File.Delete(strFile)
                Next
                If strText <> "" Then Exit For
                Threading.Thread.Sleep(500)
            Next
            'cups-pdf（ghostscript）は文字の一部を読めない字形にするので、頁ごとの見出しと行ごとの「当週」を数える
            Assert.Equal(2, Regex.Matches(strText, "H2540HR").Count)
            Assert.Equal(mintRows, Regex.Matches(strText, "当週").Count)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub F17_レイアウト一覧表を画面に出す()
        Dim frm As frmH2540HR = fnc検索済画面()
        ' Stays -1 if the preview never opens, so the final assertion fails.
        Dim intPage As Integer = -1
        Try
            ' The pages are counted by printing the preview's document again through a
            ' PreviewPrintController, which keeps one PreviewPageInfo per page. Closing the form
            ' lets ShowDialog return.
            Using fncモーダル応答(GetType(PrintPreviewDialog), Sub(f)
                                                                Dim doc As PrintDocument = CType(f, PrintPreviewDialog).Document
                                                                Dim ctl As New PreviewPrintController
                                                                doc.PrintController = ctl
                                                                doc.Print()
                                                                intPage = ctl.GetPreviewPageInfo().Length
                                                                f.Close()
                                                            End Sub)
                Assert.Null(fncメッセージ(Sub() frm.CntFP.cntFkey_Down_Chk(17)))
            End Using
            Assert.Equal(2, intPage)
        Finally
            frm.Close()
        End Try
    End Sub

    <Theory>
    <InlineData(19, ".PDF")>
    <InlineData(20, ".CSV")>
    Public Sub 保存ダイアログを取り消すと書かない(ByVal intKey As Integer, ByVal strExt As String)
        Dim frm As frmH2540HR = fnc検索済画面()
        Try
            Dim strFile As String = fnc一時ファイル(strExt)
            ' The name is typed before Cancel, so even a named but cancelled file must not be
            ' written.
            Using fncファイル応答(strFile, True)
                Assert.Null(fncメッセージ(Sub() frm.CntFP.cntFkey_Down_Chk(intKey)))
            End Using
            Assert.False(File.Exists(strFile))
            ' Status 1 is the cancel value that pfcCSV_Write_Main sets, and it is expected for the
            ' PDF key as well as the CSV key.
            Assert.Equal(1, gobjCommDB.mintCSV_Write_Status)
        Finally
            frm.Close()
        End Try
    End Sub

End Class
