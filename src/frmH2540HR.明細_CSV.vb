' Lets the user pick search conditions, re-sort the detail grid by clicking its column headers,
' export the grid's table to CSV, fill the head panel and preview a product image for the selected
' row. Selection dialogs write into the shared gudt検索条件, and the count labels are refreshed from
' it afterwards. Sorting replaces gdtbMain with a re-ordered copy and rebinds mrsMEISAI to it, so
' a later CSV export writes rows in the order last shown. The export runs in a fixed order: choose
' the file through gobjCommDB, write the title line, then the field headings, then one line per
' row, stopping at the first write that fails.
Imports GrapeCity.Win.MultiRow

Partial Public Class frmH2540HR
    Inherits System.Windows.Forms.Form

#Region "ボタンクリックイベント"


    ''' <summary>
    ''' One handler serves all eight selection buttons. Each case opens its selection dialog,
    ''' refreshes the matching count label from gudt検索条件 and moves focus to the next control in tab
    ''' order.
    ''' </summary>
    Private Sub btn選択_Click(sender As Object, e As EventArgs) Handles btn選択_店舗.Click, btn選択_レポート.Click,
        btn選択_品番.Click, btn選択_部門.Click, btn選択_クラス.Click, btn選択_仕入先.Click, btn選択_メーカー.Click, btn選択_シーズン.Click

        ' Each button's Tag must hold its enumBtnIndex value; a Tag that matches no Case does
        ' nothing.
        Select Case CInt(DirectCast(sender, Control).Tag)
            Case enumBtnIndex.btnC_店舗
                '   case 1返り値なし

                '店舗選択画面
                Call Sub店舗自由選択()
                '選択件数ラベル表示を更新
                With lbl選択件数_店舗
                    ' Shows two counts: the lstTenpo count, then the lstZaikoTenpo count in
                    ' brackets, each taken as 0 when its list is Nothing. With 3 stores and 2
                    ' stock stores the label reads "3件(2)", because the custom format "(0)" keeps
                    ' the brackets as literals.
                    .Text = If(gudt検索条件.lstTenpo Is Nothing, "0", gudt検索条件.lstTenpo.Count.ToString()) & "件" & If(gudt検索条件.lstZaikoTenpo Is Nothing, "(0)", gudt検索条件.lstZaikoTenpo.Count.ToString("(0)"))
                End With
                '順番変更
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            ' Unlike the store and part-number cases, the count here comes from the integer
            ' intmaker_Sel rather than from a list's Count.
            Case enumBtnIndex.btnC_メーカー
                '   case 8返り値なし
                'メーカー選択画面
                Call Subメーカー自由選択()
                '選択件数表示を更新
                lbl選択件数_メーカー.Text = gudt検索条件.intmaker_Sel.ToString & "件"
                '順番変更
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            Case enumBtnIndex.btnC_仕入先
                '   case 7　返り値なし
                '仕入先選択画面
                Call Sub仕入先自由選択()
                '選択件数表示を更新
                lbl選択件数_仕入先.Text = gudt検索条件.intSiire_Sel & "件"
                '順番変更
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            Case enumBtnIndex.btnC_クラス
                '   case 12返り値なし
                'クラス選択画面
                Call Subクラス自由選択()
                '選択件数表示を更新
                lbl選択件数_クラス.Text = gudt検索条件.intClass_Sel & "件"

                '順番変更
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            Case enumBtnIndex.btnCレポート
                '   case 14返り値なし

                Call Subレポート自由選択()
                '選択件数表示を更新
                lbl選択件数_レポート.Text = gudt検索条件.intReport_Sel & "件"

                '順番変更
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

            ' The シーズン button is dispatched by the btnC_季節 value, so its Tag must carry that
            ' value.
            Case enumBtnIndex.btnC_季節
                '   Case 19 返り値なし
                'シーズン選択画面
                Call Sub季節自由選択()
                '選択件数表示を更新
                lbl選択件数_シーズン.Text = gudt検索条件.intKisetu_Sel & "件"
                '順番変更
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            Case enumBtnIndex.btnC_部門
                '   Case 6, 返り値なし

                '部門選択画面
                Call Sub部門自由選択()
                '選択件数表示を更新
                lbl選択件数_部門.Text = gudt検索条件.intBumon_Sel & "件"
                '順番変更
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            ' A Nothing lstSiireHinban is shown as "0件" rather than raising an error.
            Case enumBtnIndex.btnC_品番
                '   Case 16, 返り値なし

                '品番選択画面
                Call Sub品番自由選択()
                '選択件数表示を更新
                lbl選択件数_品番.Text = If(gudt検索条件.lstSiireHinban Is Nothing, "0", gudt検索条件.lstSiireHinban.Count.ToString()) & "件"
                '順番変更
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End Select

    End Sub

    '売上数
    Private Sub btn選択_売上数_Click(sender As Object, e As EventArgs) Handles btn選択_売上数.Click
        ' 編集画面をインスタンス化。ユーザー設定画面を指定
        Dim frmSet As mFrm範囲指定Setting = New mFrm範囲指定Setting(gudt項目Data(enumIndex.int売上数).mstrName, gudt項目Data(enumIndex.int売上数).mlngInitFrom, gudt項目Data(enumIndex.int売上数).mlngInitTo, gudt項目Data(enumIndex.int売上数).mstrMemo1)
        ' 範囲指定画面をインスタンス化
        Dim frmChk As mFrm範囲指定 = New mFrm範囲指定(frmSet, gudt検索条件.lngUriKosu_F, gudt検索条件.lngUriKosu_T)

        ' フォーム表示(モーダル)
        If frmChk.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' 選択された数値を保持
            gudt検索条件.lngUriKosu_F = frmChk.FromValue
            ' The dialog's returned range replaces the stored one only when it closes with OK.
            gudt検索条件.lngUriKosu_T = frmChk.ToValue

            ' The flag stays 0 while the range equals the item's initial From/To, which marks the
            ' filter as unset. With an initial range of 0 to 999, keeping 0 to 999 gives 0 and
            ' choosing 5 to 999 gives 1.
            If gudt項目Data(enumIndex.int売上数).mlngInitFrom = gudt検索条件.lngUriKosu_F AndAlso gudt項目Data(enumIndex.int売上数).mlngInitTo = gudt検索条件.lngUriKosu_T Then
                gudt検索条件.intUriKosu_Sel = 0
            Else
                gudt検索条件.intUriKosu_Sel = 1
            End If

        End If
        ' Runs on cancel as well, so the label then reflects the flag left by an earlier setting.
        lbl選択件数_売上数.Text = If(gudt検索条件.intUriKosu_Sel = 0, "未設定", "設定済")
        ' Focus goes to function-panel button 12 rather than to the next control, unlike the other
        ' selection buttons.
        CntFP.btn12.Focus()
    End Sub

#End Region

#Region "表示項目並び替え"
    ''' <summary>
    ''' Clicking a column header toggles that column between ascending and descending order and
    ''' rebuilds the grid's table in the new order.
    ''' </summary>
    Private Sub mrsMEISAI_CellClick(sender As Object, e As CellEventArgs) Handles mrsMEISAI.CellClick
        ' Clicks outside the header row, or on a grid with no rows, are ignored.
        If e.Scope = CellScope.ColumnHeader AndAlso mrsMEISAI.RowCount > 0 Then
            Dim columnHeaderCell As ColumnHeaderCell
            ' TryCast yields Nothing for a header cell of another type, and that branch does
            ' nothing.
            columnHeaderCell = TryCast(mrsMEISAI.ColumnHeaders(0).Cells(e.CellIndex), ColumnHeaderCell)
            If columnHeaderCell Is Nothing Then
            Else
                ' dv is the current table's default view, used only to read rows in sorted order.
                ' dt is an empty table with the same columns, which receives them.
                Dim dv As DataView = gdtbMain.DefaultView
                Dim dt As DataTable = gdtbMain.Clone

                Dim sort As String = ""
                Dim ASCDESC As String = ""

                ' An empty SortCellName marks a header that cannot be sorted.
                sort = columnHeaderCell.SortCellName
                If sort = "" Then
                    Exit Sub
                End If

                ' The cell name "CLAS" is mapped to the column name "CLASS" for the sort
                ' expression. The direction is still stored under the cell's own name.
                If sort = "CLAS" Then sort = "CLASS"

                sort = " " & sort & " "

                ' mMEISAI_Order keeps the last direction for each header. "ASC" flips to "DESC",
                ' and any other stored value becomes "ASC", so a header that has not been sorted
                ' before sorts ascending.
                ASCDESC = mMEISAI_Order(columnHeaderCell.SortCellName)
                If ASCDESC = "ASC" Then
                    ASCDESC = "DESC"
                Else
                    ASCDESC = "ASC"
                End If

                mMEISAI_Order(columnHeaderCell.SortCellName) = ASCDESC

                ASCDESC = " " & ASCDESC & " "

                ' Every header is reset to the normal colour before the clicked one is highlighted
                ' in Peru below.
                For Each cel In mrsMEISAI.ColumnHeaders(0).Cells
                    cel.Style.BackColor = mcolHeaderBackColor
                Next

                ' The grid is unbound and emptied before the table behind it is replaced.
                mrsMEISAI.DataSource = Nothing
                If (0 < mrsMEISAI.RowCount) Then mrsMEISAI.RowCount = 0

                ' Builds an expression such as " HINBAN  DESC ". The extra spaces are harmless in
                ' a DataView sort string.
                dv.Sort = sort & ASCDESC

                ' Walking the view returns rows in sorted order. ImportRow copies each one, so dt
                ' holds the rows physically in that order.
                For Each drv As System.Data.DataRowView In dv
                    dt.ImportRow(drv.Row)
                Next
                ' The old table is emptied and gdtbMain then points at the sorted copy. The export
                ' loop reads gdtbMain.Rows, so it follows the order now shown.
                gdtbMain.Clear()
                gdtbMain = dt

                mrsMEISAI.ColumnHeaders(0).Cells(e.CellIndex).Style.BackColor = Color.Peru
                mrsMEISAI.DataSource = gdtbMain
                mrsMEISAI.Refresh()
            End If
        End If
    End Sub
#End Region

#Region "表示レイアウト"
    ''' <summary>
    ''' Field headings for the CSV, joined by commas. They pair by position with the 41 fields that
    ''' fncCSV_Write_Item writes, so adding or moving a heading needs the same change to the field
    ''' order there. The four 週 groups line up with the WEEK0 to WEEK3 fields.
    ''' </summary>
    Public ReadOnly Shared HeaderText As New List(Of String) From {
        "仕入先",
        "品番",
        "商品名 カラー サイズ",
        "導入数",
        "売上数",         '全体
        "現在庫",
        "消化率",
        "週",             '1か月目開始
        "売上数",
        "在庫数",
        "在庫日数",
        "消化率",
        "週",             '2か月目開始
        "売上数",
        "在庫数",
        "在庫日数",
        "消化率",
        "週",             '3ヶ月目
        "売上数",
        "在庫数",
        "在庫日数",
        "消化率",
        "週",             '4ヶ月目
        "売上数",
        "在庫数",
        "在庫日数",
        "消化率",
        "投入日",         '追加項目
        "経過日数",
        "売変日",
        "現単価",
        "当初売単価",
        "原単価",
        "売上金額",
        "粗利益",
        "バイヤー",       '以降商品マスターから取得
        "素材・柄",
        "部門",           '追加
        "シーズン",
        "クラス",
        "ﾚﾎﾟｰﾄｺｰﾄﾞ"
    }
#End Region

#Region "ＣＳＶ処理"
    ''' <summary>
    ''' Runs the whole CSV export: shows the start message, sets up and runs the file dialog through
    ''' gobjCommDB, then writes the file or reports why nothing was written.
    ''' </summary>
    Private Sub subＣＳＶ書出処理()
        Dim strFilePath As String
        Dim intResult As Integer
        Dim strMsg As String

        With gobjCommDB
            ' Message 26 is loaded and shown on the function panel before the file dialog opens.
            If .FncGET_MSG(26, 26) = True Then       '確認
                CntFP.mcntFPstrMsg = .mstrMsg_1
            End If
        End With

        CntFP.cntsubFP_Disp(5)

        ' Full-width and half-width spaces are stripped from gHeaderTitle for the dialog title and
        ' the default file name. A title "A B" gives "AB", then "_", the program ID and ".csv".
        gobjCommDB.mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "ＣＳＶ書出し"
        ' A setting of 1 opens the dialog in the folder used last. Any other value opens the
        ' configured folder.
        If gintIniCSV_WRITE_Last = 1 Then
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATHLast
        Else
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATH
        End If
        gobjCommDB.mstrCSV_Write_Name = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "_" & gstrPGMID & ".csv"
        gobjCommDB.mstrCSV_Write_Filter = "CSVファイル(*.csv)|*.CSV"
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".CSV"
        gobjCommDB.pfcCSV_Write_Main()

        strFilePath = gobjCommDB.mstrCSV_Write_File_Name
        ' The chosen file and the status are read from gobjCommDB after the dialog has run. Status
        ' 0 goes on to write. Statuses 1 and 2 and any other value show messages 21, 22 and 20.
        intResult = gobjCommDB.mintCSV_Write_Status
        If intResult = 0 Then
            ' Each stage runs only if the one before returned True. A failing stage shows its own
            ' message box, so no completion message appears and the last-used path is not updated.
            If fncCSV_Write_Head() = True Then           'ヘッダー部分書込
                If fncCSV_Write_Item() = True Then       '明細部
                    'CSVファイル出力終了
                    With gobjCommDB
                        If .FncGET_MSG(27, 27) = True Then       '確認
                            CntFP.mcntFPstrMsg = .mstrMsg_1
                        End If
                    End With

                    ' Only a complete write shows message 27 and stores the current folder as the
                    ' last-used path.
                    CntFP.cntsubFP_Disp(5)

                    '今回のパスを保持
                    gstrIniCSV_WRITE_PATHLast = gobjCommDB.mstrCSV_Write_Path

                End If
            End If
        ElseIf intResult = 1 Then
            With gobjCommDB
                If .FncGET_MSG(21, 21) = True Then       'キャンセルされました。
                    CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            CntFP.cntsubFP_Disp(5)
        ElseIf intResult = 2 Then
            With gobjCommDB
                If .FncGET_MSG(22, 22) = True Then       'ファイルが選択されませんでした。
                    CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            CntFP.cntsubFP_Disp(5)
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then       'システムエラーが発生しました。
                    CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            CntFP.cntsubFP_Disp(5)
        End If

    End Sub

    ' 	CSVタイトル書込
    Private Function fncCSV_Write_Head() As Boolean

        Dim strOutPut As String = ""

        ' The first line is the title with spaces stripped and the program ID in brackets. It ends
        ' with its own vbCrLf, which the later lines do not add.
        strOutPut = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "(" & gstrPGMID & ")" & vbCrLf

        'ヘッダー部書込
        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, False, strOutPut) = True Then
            ' Returns True only when both the title line and the field-heading line were written.
            If fncCSV_Write_Title() = True Then     'フィールドタイトル
                fncCSV_Write_Head = True
            Else
                fncCSV_Write_Head = False
            End If
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then       'システムエラーが発生しました。
                    MsgBox(.mstrMsg_1)
                End If
            End With
            fncCSV_Write_Head = False
        End If

    End Function

    '	CSVフィールドタイトル書き込み 
    Private Function fncCSV_Write_Title() As Boolean

        Dim strOutPut As String = ""

        ' The headings are joined with commas and no quoting.
        strOutPut = String.Join(",", HeaderText)

        'ヘッダー部書込
        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strOutPut) = True Then
            fncCSV_Write_Title = True
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then       'システムエラーが発生しました。
                    MsgBox(.mstrMsg_1)
                End If
            End With
            fncCSV_Write_Title = False
        End If

    End Function

    '	CSV明細部書込
    Private Function fncCSV_Write_Item() As Boolean

        Dim rowItem As DataRow
        Dim strOutPut As String
        Dim intCntItem As Integer
        Dim intFieldCnt As Integer

        intFieldCnt = gdtbMain.Columns.Count

        intCntItem = 0

        ' Slot 0 of the progress bar holds the total row count and slot 1 the rows done so far.
        ' Display mode 6 redraws it for each row, so with 200 rows it shows 3 of 200 after the
        ' third row.
        CntFP.mcntFPintPbar(0) = gdtbMain.Rows.Count
        CntFP.mcntFPintPbar(1) = intCntItem

        ' Starts as True and becomes False only when a write fails, so an empty table writes no
        ' lines and still returns True.
        fncCSV_Write_Item = True

        For Each rowItem In gdtbMain.Rows

            intCntItem = intCntItem + 1
            CntFP.mcntFPintPbar(1) = intCntItem
            CntFP.cntsubFP_Disp(6)

            strOutPut = ""


            ' Each field follows the same rule: DBNull leaves the slot empty between commas,
            ' otherwise the value's ToString is appended as it is, without quoting.
            If IsDBNull(rowItem!SIIRE) Then
            Else
                strOutPut = strOutPut & rowItem!SIIRE.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!HINBAN) Then
            Else
                strOutPut = strOutPut & rowItem!HINBAN.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!JAN_NM) Then
            Else
                strOutPut = strOutPut & rowItem!JAN_NM.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!SIIRE_KOSU) Then
            Else
                strOutPut = strOutPut & rowItem!SIIRE_KOSU.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!URIAGE_KOSU) Then
            Else
                strOutPut = strOutPut & rowItem!URIAGE_KOSU.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!ZAIKO_KOSU) Then
            Else
                strOutPut = strOutPut & rowItem!ZAIKO_KOSU.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!SYOKARITU) Then
            Else
                ' Rates are written as stored with one decimal place and a "%" sign, not
                ' multiplied by 100. A stored 12.34 becomes "12.3%".
                strOutPut = strOutPut & Format(rowItem!SYOKARITU, "0.0") & "%"
            End If

            'Week0

            strOutPut = strOutPut & ","

            ' Each week block writes five fields in the same order: the week, its sales, its
            ' stock, its stock days and its sell-through rate. This repeats for WEEK0 to WEEK3.
            If IsDBNull(rowItem!WEEK0) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK0.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK0_URIAGE) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK0_URIAGE.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK0_ZAIKO) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK0_ZAIKO.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK0_ZAIKO_NISSU) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK0_ZAIKO_NISSU.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK0_SYOKARITU) Then
            Else
                strOutPut = strOutPut & Format(rowItem!WEEK0_SYOKARITU, "0.0") & "%"
            End If

            'Week1

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK1) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK1.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK1_URIAGE) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK1_URIAGE.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK1_ZAIKO) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK1_ZAIKO.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK1_ZAIKO_NISSU) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK1_ZAIKO_NISSU.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK1_SYOKARITU) Then
            Else
                strOutPut = strOutPut & Format(rowItem!WEEK1_SYOKARITU, "0.0") & "%"
            End If


            'Week2

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK2) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK2.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK2_URIAGE) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK2_URIAGE.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK2_ZAIKO) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK2_ZAIKO.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK2_ZAIKO_NISSU) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK2_ZAIKO_NISSU.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK2_SYOKARITU) Then
            Else
                strOutPut = strOutPut & Format(rowItem!WEEK2_SYOKARITU, "0.0") & "%"
            End If


            'Week3

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK3) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK3.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK3_URIAGE) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK3_URIAGE.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK3_ZAIKO) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK3_ZAIKO.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK3_ZAIKO_NISSU) Then
            Else
                strOutPut = strOutPut & rowItem!WEEK3_ZAIKO_NISSU.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!WEEK3_SYOKARITU) Then
            Else
                strOutPut = strOutPut & Format(rowItem!WEEK3_SYOKARITU, "0.0") & "%"
            End If

            ' -----------------------------------------------------------------------
            '　@現在以降
            ' -----------------------------------------------------------------------

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!TONYUBI) Then
            Else
                ' Dates are written as yyyy/MM/dd. The elapsed days and prices that follow are
                ' written as plain ToString.
                strOutPut = strOutPut & Format(rowItem!TONYUBI, "yyyy/MM/dd")
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!ZAIRYU_NISSU) Then
            Else
                strOutPut = strOutPut & rowItem!ZAIRYU_NISSU.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!BAIHENBI) Then
            Else
                strOutPut = strOutPut & Format(rowItem!BAIHENBI, "yyyy/MM/dd")
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!BAIHEN_UKIN) Then
            Else
                strOutPut = strOutPut & rowItem!BAIHEN_UKIN.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!TOSYO_UKIN) Then
            Else
                strOutPut = strOutPut & rowItem!TOSYO_UKIN.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!DKIN) Then
            Else
                strOutPut = strOutPut & rowItem!DKIN.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!URIAGE_KINGAKU) Then
            Else
                strOutPut = strOutPut & rowItem!URIAGE_KINGAKU.ToString
            End If

            strOutPut = strOutPut & ","

            If IsDBNull(rowItem!ARARIEKI) Then
            Else
                strOutPut = strOutPut & rowItem!ARARIEKI.ToString
            End If

            ' The last six fields go through RowItemToString, which applies the same
            ' DBNull-to-empty rule as the checks above.
            strOutPut = strOutPut & "," & RowItemToString(rowItem!TANTO)
            strOutPut = strOutPut & "," & RowItemToString(rowItem!MAKER)
            strOutPut = strOutPut & "," & RowItemToString(rowItem!BUMON)
            strOutPut = strOutPut & "," & RowItemToString(rowItem!KISETU)
            strOutPut = strOutPut & "," & RowItemToString(rowItem!CLASS)
            strOutPut = strOutPut & "," & RowItemToString(rowItem!REPORT)

            '明細部書込
            If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strOutPut) = True Then
            Else
                With gobjCommDB
                    If .FncGET_MSG(20, 20) = True Then       'システムエラーが発生しました。
                        MsgBox(.mstrMsg_1)
                    End If
                End With
                fncCSV_Write_Item = False
                Exit Function
            End If

        Next

    End Function

    ''' <summary>
    ''' Returns an empty string for DBNull and the value's ToString otherwise.
    ''' </summary>
    Private Function RowItemToString(obj As Object) As String
        If IsDBNull(obj) Then
            Return String.Empty
        Else
            Return obj.ToString()
        End If
    End Function

#End Region

#Region "ヘッドパネル表示会社名と日付等"
    '**************************************************
    'ヘッドパネル初期化処理
    '**************************************************
    Private Sub subInit_HeadPanel()

        ' Fills head-panel slots 0 to 9, plus slot 11 when a printer is set. Slot 10 is not set
        ' here. The "####0" format gives plain digits with no separators, so 0 shows as "0" and
        ' 123 as "123".
        With Me.CntHP
            .mcntHP_Init()
            .mcntHP_NAME(0) = gHeaderTitle
            .mcntHP_NAME(1) = gstrPGMID
            .mcntHP_NAME(2) = gstrVER
            .mcntHP_NAME(3) = "店舗番号:"
            .mcntHP_NAME(4) = Format(gintIni店舗, "####0")
            .mcntHP_NAME(5) = "端末番号:"
            .mcntHP_NAME(6) = Format(gintIni端末, "####0")
            .mcntHP_NAME(7) = "担当者:"
            .mcntHP_NAME(8) = Format(glngIni担当者, "####0")
            .mcntHP_NAME(9) = gFnc担当名称取得(glngIni担当者)
            ' The printer name from the screen definition is shown only when it is not blank after
            ' trimming.
            If Len(mXml画面定義.Xmlプリンター.Trim) > 0 Then
                .mcntHP_NAME(11) = mXml画面定義.Xmlプリンター
            End If
        End With

    End Sub
#End Region

    ''' <summary>
    ''' Shows the picture for the selected row, or clears it when no row is current.
    ''' </summary>
    Private Sub mrsMEISAI_SelectionChanged(sender As Object, e As EventArgs) Handles mrsMEISAI.SelectionChanged
        If mrsMEISAI.CurrentRow Is Nothing Then
            PictureBox1.Image = Nothing
        Else
            Dim code
            ' Only the value 0 selects the MAKER folder. Any other value, not only 1, selects
            ' SIIRE.
            If gintSwitchMakerSiire = 0 Then
                code = mrsMEISAI.CurrentRow.Cells("MAKER").Value
            Else
                code = mrsMEISAI.CurrentRow.Cells("SIIRE").Value
            End If

            ' The path is gstrImageUrl + code (MAKER, or SIIRE when gintSwitchMakerSiire is 1) + "\"
            ' + HINBAN + ".jpg". No separator is added after gstrImageUrl, so it must end with one.
            ' For example, code "M01" and HINBAN "A123" give "...M01\A123.jpg".
            PictureBox1.ImageLocation = String.Format("{0}{1}\{2}.jpg", gstrImageUrl, code, mrsMEISAI.CurrentRow.Cells("HINBAN").Value)
        End If
    End Sub

    ''' <summary>
    ''' Opens the viewer modally only when an image has loaded. Nothing or the PictureBox's
    ''' ErrorImage, which appears after a failed load, does nothing.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If Not (PictureBox1.Image Is Nothing) AndAlso Not PictureBox1.Image.Equals(PictureBox1.ErrorImage) Then
            Dim viewer As New ImageViewer()
            viewer.Image = PictureBox1.Image
            viewer.ShowDialog(Me)
        End If
    End Sub
End Class
