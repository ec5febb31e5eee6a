' Turns definition records, already split into string arrays, into entries of the form's shared
' structure arrays: command texts, report header names, checkbox and radio-group layouts, and
' per-item settings in gudt項目Data. Three selection procedures then read gudt項目Data slots 8, 7 and
' 19, with slot 5 deciding the group range. Each one fills a modal dialog, shows it and, when the
' dialog reports completion, writes comma-joined codes, names and counts into gudt検索条件. So
' sub各項目定義変換処理 must have filled those slots before any selection runs. Option Strict Off lets the
' string elements be assigned straight into numeric fields, and a value that cannot be converted
' throws at run time.
Option Strict Off
Option Explicit On

Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export.Pdf
Imports GrapeCity.ActiveReports.Export.Document
Imports GrapeCity.ActiveReports.Document.Section

Imports clsCommDB
Imports FrmMCalendar
Imports System.Windows.Forms

Partial Public Class frmH2540HR
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

#Region "関数等"
    '2008/02/23 ↓↓↓
    '''=========================================================================
    '''<summary>コマンド項目定義の変換処理</summary>
    '''<param name="strData">定義項目の配列</param>
    '''<remarks></remarks>
    '''=========================================================================
    Private Sub subＣｏｍｍａｎｄ項目定義変換処理(ByVal strData() As String)
        ' Array element k goes to gudtCommandData(k+1), so commands are numbered from 1. Elements
        ' past index 4 are ignored. A three-element array sets commands 1 to 3 and leaves 4 and 5
        ' as they were. An empty array, with upper bound -1, changes nothing.
        Dim intI As Integer
        For intI = 0 To strData.GetUpperBound(0)
            Select Case intI
                Case 0 : gudtCommandData(1).mstrCommand = strData(0) '項目1
                Case 1 : gudtCommandData(2).mstrCommand = strData(1) '項目2
                Case 2 : gudtCommandData(3).mstrCommand = strData(2) '項目3
                Case 3 : gudtCommandData(4).mstrCommand = strData(3) '項目4
                Case 4 : gudtCommandData(5).mstrCommand = strData(4) '項目5
            End Select
        Next
    End Sub
    '2008/02/23 ↑↑↑

    '''=========================================================================
    '''<summary>帳票ヘッダー項目定義の変換処理</summary>
    '''<param name="strData">定義項目の配列</param>
    '''<param name="intI">配列インデックス</param>
    '''<remarks></remarks>
    '''=========================================================================
    Private Sub sub帳票ヘッダー項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        ' Element 0 is not read, and elements 1 to 30 map one-to-one onto mstrHeaderNm1 to
        ' mstrHeaderNm30 of slot intI. The array needs at least 31 elements or indexing throws.
        ' Earlier values in the slot are overwritten.
        With gudt帳票ヘッダー項目Data(intI)
            .mstrHeaderNm1 = strData(1)
            .mstrHeaderNm2 = strData(2)
            .mstrHeaderNm3 = strData(3)
            .mstrHeaderNm4 = strData(4)
            .mstrHeaderNm5 = strData(5)
            .mstrHeaderNm6 = strData(6)
            .mstrHeaderNm7 = strData(7)
            .mstrHeaderNm8 = strData(8)
            .mstrHeaderNm9 = strData(9)
            .mstrHeaderNm10 = strData(10)
            .mstrHeaderNm11 = strData(11)
            .mstrHeaderNm12 = strData(12)
            .mstrHeaderNm13 = strData(13)
            .mstrHeaderNm14 = strData(14)
            .mstrHeaderNm15 = strData(15)
            .mstrHeaderNm16 = strData(16)
            .mstrHeaderNm17 = strData(17)
            .mstrHeaderNm18 = strData(18)
            .mstrHeaderNm19 = strData(19)
            .mstrHeaderNm20 = strData(20)
            .mstrHeaderNm21 = strData(21)
            .mstrHeaderNm22 = strData(22)
            .mstrHeaderNm23 = strData(23)
            .mstrHeaderNm24 = strData(24)
            .mstrHeaderNm25 = strData(25)
            .mstrHeaderNm26 = strData(26)
            .mstrHeaderNm27 = strData(27)
            .mstrHeaderNm28 = strData(28)
            .mstrHeaderNm29 = strData(29)
            .mstrHeaderNm30 = strData(30)
        End With
    End Sub

    '''=========================================================================
    '''<summary>チェックボックス項目定義の変換処理</summary>
    '''<param name="strData">定義項目の配列</param>
    '''<param name="intI">配列インデックス</param>
    '''<remarks></remarks>
    '''=========================================================================
    Private Sub subチェックボックス定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        ' Element 1 is the flag, 2 the group box name, and 3 to 6 its location and size. From
        ' index 7 come eight blocks of four: flag, X, Y, label. Item n's flag is at 7+4*(n-1), so
        ' item 3 uses 15, 16, 17 and 18. The array needs 39 elements (0 to 38), and only the
        ' labels are trimmed.
        With gudtチェックボックス項目Data(intI)
            .mintFlag = strData(1)
            .mstrGbxNm = strData(2)
            .mintLocationX = strData(3)
            .mintLocationY = strData(4)
            .mintSizeWidth = strData(5)
            .mintSizeHeight = strData(6)
            .mblnchkNm1Flag = strData(7)
            .mintchkNm1_X = strData(8)
            .mintchkNm1_Y = strData(9)
            .mstrchkNm1 = strData(10).Trim()
            .mblnchkNm2Flag = strData(11)
            .mintchkNm2_X = strData(12)
            .mintchkNm2_Y = strData(13)
            .mstrchkNm2 = strData(14).Trim()
            .mblnchkNm3Flag = strData(15)
            .mintchkNm3_X = strData(16)
            .mintchkNm3_Y = strData(17)
            .mstrchkNm3 = strData(18).Trim()
            .mblnchkNm4Flag = strData(19)
            .mintchkNm4_X = strData(20)
            .mintchkNm4_Y = strData(21)
            .mstrchkNm4 = strData(22).Trim()
            .mblnchkNm5Flag = strData(23)
            .mintchkNm5_X = strData(24)
            .mintchkNm5_Y = strData(25)
            .mstrchkNm5 = strData(26).Trim()
            '090828cor↓ 別画面の為
            .mblnchkNm6Flag = strData(27)
            .mintchkNm6_X = strData(28)
            .mintchkNm6_Y = strData(29)
            .mstrchkNm6 = strData(30).Trim()
            '090828cor↑
            .mblnchkNm7Flag = strData(31)
            .mintchkNm7_X = strData(32)
            .mintchkNm7_Y = strData(33)
            .mstrchkNm7 = strData(34).Trim()
            .mblnchkNm8Flag = strData(35)
            .mintchkNm8_X = strData(36)
            .mintchkNm8_Y = strData(37)
            .mstrchkNm8 = strData(38).Trim()
            '初期化値(チェックON/OFF)セット
            If CInt(strData(7)) = 2 Then
                .mblnchkNm1_Chk = True
            End If
            If CInt(strData(11)) = 2 Then
                .mblnchkNm2_Chk = True
            End If
            If CInt(strData(15)) = 2 Then
                .mblnchkNm3_Chk = True
            End If
            If CInt(strData(19)) = 2 Then
                .mblnchkNm4_Chk = True
            End If
            If CInt(strData(23)) = 2 Then
                .mblnchkNm5_Chk = True
            End If
            '090828cor↓ 別画面の為
            If CInt(strData(27)) = 2 Then
                .mblnchkNm6_Chk = True
            End If
            '090828cor↑
            If CInt(strData(31)) = 2 Then
                .mblnchkNm7_Chk = True
            End If
            If CInt(strData(35)) = 2 Then
                .mblnchkNm8_Chk = True
            End If
        End With
    End Sub
    '''=========================================================================
    '''<summary>ラジオボックス項目定義の変換処理</summary>
    '''<param name="strData">定義項目の配列</param>
    '''<param name="intI">配列インデックス</param>
    '''<remarks></remarks>
    '''=========================================================================
    Private Sub subラジオボックス定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        ' Uses the same element layout as the checkbox conversion: element 1 flag, 2 group name, 3
        ' to 6 location and size, then eight blocks of flag, X, Y and label from index 7.
        With gudtラジオボックス項目Data(intI)
            .mintFlag = strData(1)
            .mstrGbxNm = strData(2)
            .mintLocationX = strData(3)
            .mintLocationY = strData(4)
            .mintSizeWidth = strData(5)
            .mintSizeHeight = strData(6)
            .mblnchkNm1Flag = strData(7)
            .mintchkNm1_X = strData(8)
            .mintchkNm1_Y = strData(9)
            .mstrchkNm1 = strData(10).Trim()
            .mblnchkNm2Flag = strData(11)
            .mintchkNm2_X = strData(12)
            .mintchkNm2_Y = strData(13)
            .mstrchkNm2 = strData(14).Trim()
            .mblnchkNm3Flag = strData(15)
            .mintchkNm3_X = strData(16)
            .mintchkNm3_Y = strData(17)
            .mstrchkNm3 = strData(18).Trim()
            .mblnchkNm4Flag = strData(19)
            .mintchkNm4_X = strData(20)
            .mintchkNm4_Y = strData(21)
            .mstrchkNm4 = strData(22).Trim()
            .mblnchkNm5Flag = strData(23)
            .mintchkNm5_X = strData(24)
            .mintchkNm5_Y = strData(25)
            .mstrchkNm5 = strData(26).Trim()
            '090828cor↓ 別画面の為
            .mblnchkNm6Flag = strData(27)
            .mintchkNm6_X = strData(28)
            .mintchkNm6_Y = strData(29)
            .mstrchkNm6 = strData(30).Trim()
            '090828cor↑
            .mblnchkNm7Flag = strData(31)
            .mintchkNm7_X = strData(32)
            .mintchkNm7_Y = strData(33)
            .mstrchkNm7 = strData(34).Trim()
            .mblnchkNm8Flag = strData(35)
            .mintchkNm8_X = strData(36)
            .mintchkNm8_Y = strData(37)
            .mstrchkNm8 = strData(38).Trim()
            '初期化値(チェックON/OFF)セット
            If CInt(strData(7)) = 2 Then
                .mblnchkNm1_Chk = True
            ElseIf CInt(strData(11)) = 2 Then
                .mblnchkNm2_Chk = True
            ElseIf CInt(strData(15)) = 2 Then
                .mblnchkNm3_Chk = True
            ElseIf CInt(strData(19)) = 2 Then
                .mblnchkNm4_Chk = True
            ElseIf CInt(strData(23)) = 2 Then
                .mblnchkNm5_Chk = True
                '090828cor↓ 別画面の為
            ElseIf CInt(strData(27)) = 2 Then
                .mblnchkNm6_Chk = True
                '090828cor↑
            ElseIf CInt(strData(31)) = 2 Then
                .mblnchkNm7_Chk = True
            ElseIf CInt(strData(35)) = 2 Then
                .mblnchkNm8_Chk = True
            End If
        End With
    End Sub

    '''=========================================================================
    '''<summary>各項目定義の変換処理</summary>
    '''<param name="strData">定義項目の配列</param>
    '''<param name="intI">配列インデックス</param>
    '''<remarks></remarks>
    '''=========================================================================
    Private Sub sub各項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        ' Elements 1 to 18 are read, so the array needs at least 19 elements. Element 0 is not
        ' used. Slot intI is overwritten field by field.
        With gudt項目Data(intI)
            .mstrName = strData(1)
            .mintFlag = strData(2)
            .mintKey = strData(3)
            .mintPosX = strData(4)
            .mintPosY = strData(5)
            .mintIndex = strData(6)
            .mintTabStop = strData(7)
            .mintHome = strData(8)
            .mintOrder = strData(9)
            .mintNoteFlag = strData(10)
            .mstrNoteContents = strData(11)
            ' The to-text flag is taken from element 12 only when the item flag is 1, and is
            ' otherwise forced to 0. The selection procedures read this value on slot 5 to choose
            ' the end of the group range.
            If .mintFlag = 1 Then
                .mintToTxtFlag = strData(12)
            Else
                .mintToTxtFlag = 0
            End If
            ' Slot 16 keeps its initial range as strings, with the upper end trimmed. Every other
            ' slot converts elements 13 and 14 into mlngInitFrom and mlngInitTo, which the
            ' selection procedures pass to their dialogs as start and end codes.
            If intI = 16 Then
                .mstrInitFrom = strData(13)
                .mstrInitTo = strData(14).Trim()
            Else
                .mlngInitFrom = strData(13)
                .mlngInitTo = strData(14)
            End If

            .mintNnsMaxByte = strData(15)
            .mintCopyFlag = strData(16)
            .mstrMemo1 = strData(17)
            .mstrMemo2 = strData(18)
        End With
    End Sub
#End Region
#Region "メーカー選択"
    '************************************************************************************************
    '* 処理概要       メーカー選択処理
    '* 備考            
    '************************************************************************************************
    Public Sub Subメーカー自由選択()

        ' Fills the maker dialog from slot 8 and the current search conditions, shows it modally,
        ' and on completion rebuilds the maker part of gudt検索条件.
        Dim w_intLoopCnt As Integer 'ループカウンタ
        Dim w_strMAKER_CD As String ' 検索条件上限
        Dim w_strMAKER_NM As String ' 検索条件上限
        ' Only flags 10 and 11 open the dialog. With any other flag the procedure returns with
        ' gudt検索条件 untouched.
        If gudt項目Data(8).mintFlag = 10 Or gudt項目Data(8).mintFlag = 11 Then
            With gFrmメーカー選択
                .gobjcommDB = gobjCommDB
                .mintメーカー選択 = gudt項目Data(8).mintFlag  '"MAKER"
                ' Removes every "*" and ":" from the item name before passing it as the title
                ' text, so "*Maker:" becomes "Maker".
                .mstr名称 = Replace(Replace(gudt項目Data(8).mstrName, "*", ""), ":", "")
                .mintmaker_Max = gudt検索条件.intmaker_Max
                ' The group range is passed only when slot 5's flag is 1. When slot 5 has no
                ' to-text flag, the end is set equal to the start, which gives a one-value group
                ' range.
                If gudt項目Data(5).mintFlag = 1 Then
                    .mintGroup_S = gudt項目Data(8).mlngInitFrom
                    If gudt項目Data(5).mintToTxtFlag = 0 Then
                        .mintGroup_E = gudt項目Data(8).mlngInitFrom
                    Else
                        .mintGroup_E = gudt項目Data(8).mlngInitTo
                    End If
                End If

                .mintmaker_S = gudt項目Data(8).mlngInitFrom
                .mintmaker_E = gudt項目Data(8).mlngInitTo

                'ＤＢクラスに起動終了Noを渡す為に設定
                .gobjcommDB.mbln起動終了No_Log = True
                ' ShowDialog cannot be called on a form that is already visible, so the dialog is
                ' hidden first.
                .Visible = False
                .ShowDialog()

                ' Results are copied only when the dialog sets mblnOutFlag. Otherwise the previous
                ' maker codes, names and counts stay in gudt検索条件.
                If .mblnOutFlag = True Then  'フォームの終了ボタンがクリックされた時 
                    w_strMAKER_CD = "" '初期化
                    w_strMAKER_NM = "" '初期化
                    gudt検索条件.intmaker_Sel = 0

                    ' Scans the dialog's first mintmaker_Max entries and appends each selected
                    ' code and trimmed name. The "####0" format drops leading zeros, so selecting
                    ' codes 12 and 305 gives "12,305". If the maximum is 0, the loop does not run
                    ' and both strings end up empty with a count of 0.
                    For w_intLoopCnt = 0 To ((.mintmaker_Max) - 1) 'フォーム上の選択されている該当データのカウント
                        If .mudtmaker_SET(w_intLoopCnt).blnSEL Then
                            ' A comma goes before every entry except the first. The test is made
                            ' on the code string, which "####0" never leaves empty, so the code
                            ' and name lists keep the same number of entries even when a name is
                            ' blank.
                            If w_strMAKER_CD <> "" Then '文字列連結
                                w_strMAKER_CD = w_strMAKER_CD & ","
                                w_strMAKER_NM = w_strMAKER_NM & ","
                            End If
                            '****CD****NM*****KBN
                            w_strMAKER_CD = w_strMAKER_CD & Format(.mudtmaker_SET(w_intLoopCnt).intCd, "####0")
                            w_strMAKER_NM = w_strMAKER_NM & .mudtmaker_SET(w_intLoopCnt).strNM.Trim()

                            gudt検索条件.intmaker_Sel = gudt検索条件.intmaker_Sel + 1
                        End If
                    Next
                    '構造体へ設定
                    gudt検索条件.strMAKER_CD = w_strMAKER_CD
                    gudt検索条件.strMAKER_NM = w_strMAKER_NM
                    ' The dialog's item count is stored back so that the next call passes it in
                    ' again as mintmaker_Max.
                    gudt検索条件.intmaker_Max = .mintmaker_Max
                End If
            End With
        End If
    End Sub
#End Region
#Region "仕入先選択"
    '************************************************************************************************
    '* 処理概要      仕入先自由選択
    '* 備考           
    '************************************************************************************************
    Public Sub Sub仕入先自由選択()
        ' Works like the maker selection but uses slot 7 and the dialog's Siire fields, and writes
        ' the supplier codes, names and counts.
        Dim w_intLoopCnt As Integer 'ループカウンタ
        Dim w_str仕入先CD As String
        Dim w_str仕入先NM As String   ' 名称
        ' Flags 10 and 11 open the dialog. Any other value leaves the supplier conditions
        ' unchanged.
        If gudt項目Data(7).mintFlag = 10 Or gudt項目Data(7).mintFlag = 11 Then
            With gFrm仕入選択
                .gobjcommDB = gobjCommDB
                .mint仕入先選択 = gudt項目Data(7).mintFlag  '"仕入先"
                .mstr名称 = Replace(Replace(gudt項目Data(7).mstrName, "*", ""), ":", "")
                .mintSiire_Max = gudt検索条件.intSiire_Max

                ' Slot 5 decides the group range in the same way as for makers: a start only, or a
                ' start and end when slot 5's to-text flag is set.
                If gudt項目Data(5).mintFlag = 1 Then
                    .mintGroup_S = gudt項目Data(7).mlngInitFrom
                    If gudt項目Data(5).mintToTxtFlag = 0 Then
                        .mintGroup_E = gudt項目Data(7).mlngInitFrom
                    Else
                        .mintGroup_E = gudt項目Data(7).mlngInitTo
                    End If
                End If

                .mintSiire_S = gudt項目Data(7).mlngInitFrom
                .mintSiire_E = gudt項目Data(7).mlngInitTo

                'ＤＢクラスに起動終了Noを渡す為に設定
                .gobjcommDB.mbln起動終了No_Log = True
                .ShowDialog()

                ' mblnOutFlag gates the copy back, so when the dialog closes without setting it,
                ' the supplier strings and count are left as they were.
                If .mblnOutFlag = True Then  'フォームの終了ボタンがクリックされた時 
                    w_str仕入先CD = "" '初期化
                    w_str仕入先NM = "" '初期化
                    gudt検索条件.intSiire_Sel = 0
                    'フォーム上の選択されている該当データのカウント
                    For w_intLoopCnt = 0 To ((.mintSiire_Max) - 1)
                        If .mudtSiire_SET(w_intLoopCnt).blnSEL Then

                            If w_str仕入先CD <> "" Then
                                w_str仕入先CD = w_str仕入先CD & ","
                                w_str仕入先NM = w_str仕入先NM & ","
                            End If
                            w_str仕入先CD = w_str仕入先CD & Format(.mudtSiire_SET(w_intLoopCnt).intCd, "####0")
                            w_str仕入先NM = w_str仕入先NM & .mudtSiire_SET(w_intLoopCnt).strNM.Trim()
                            gudt検索条件.intSiire_Sel = gudt検索条件.intSiire_Sel + 1
                        End If
                    Next
                    '構造体へ設定
                    gudt検索条件.strSIIRE_CD = w_str仕入先CD
                    gudt検索条件.strSIIRE_NM = w_str仕入先NM
                    ' The returned maximum is kept for the next call to pass back into the dialog.
                    gudt検索条件.intSiire_Max = .mintSiire_Max
                End If
            End With
        End If
    End Sub
#End Region
#Region "季節選択"
    '************************************************************************************************
    '* 処理概要       季節選択処理
    '* 備考            
    '************************************************************************************************
    Public Sub Sub季節自由選択()

        ' Season selection uses slot 19. Unlike makers and suppliers, it passes no group range,
        ' only the season start and end codes.
        Dim w_intLoopCnt As Integer 'ループカウンタ
        Dim w_strKisetu_CD As String ' 検索条件上限
        Dim w_strKisetu_NM As String ' 検索条件上限
        ' Flags 10 and 11 open the dialog. Any other value leaves the season conditions untouched.
        If gudt項目Data(19).mintFlag = 10 Or gudt項目Data(19).mintFlag = 11 Then

            With gFrm季節選択

                .gobjcommDB = gobjCommDB
                .mint季節選択 = gudt項目Data(19).mintFlag '"季節"
                .mstr名称 = Replace(Replace(gudt項目Data(19).mstrName, "*", ""), ":", "")
                .mintKisetu_Max = gudt検索条件.intKisetu_Max
                ' The numeric initial range of slot 19, produced by sub各項目定義変換処理, becomes the
                ' dialog's start and end.
                .mintKisetu_S = gudt項目Data(19).mlngInitFrom
                .mintKisetu_E = gudt項目Data(19).mlngInitTo

                'ＤＢクラスに起動終了Noを渡す為に設定
                .gobjcommDB.mbln起動終了No_Log = True

                .ShowDialog()

                ' Season codes, names and counts change only when the dialog sets mblnOutFlag.
                If .mblnOutFlag = True Then  'フォームの終了ボタンがクリックされた時 

                    w_strKisetu_CD = "" '初期化
                    w_strKisetu_NM = "" '初期化
                    gudt検索条件.intKisetu_Sel = 0

                    ' Selected seasons are joined in scan order with commas. Codes use the "####0"
                    ' format and names are trimmed, and intKisetu_Sel counts the selected entries.
                    For w_intLoopCnt = 0 To ((.mintKisetu_Max) - 1) 'フォーム上の選択されている該当データのカウント
                        If .mudtKISETU_SET(w_intLoopCnt).blnSEL Then
                            If w_strKisetu_CD <> "" Then '文字列連結
                                w_strKisetu_CD = w_strKisetu_CD & ","
                                w_strKisetu_NM = w_strKisetu_NM & ","
                            End If
                            '****CD****NM*****KBN
                            w_strKisetu_CD = w_strKisetu_CD & Format(.mudtKISETU_SET(w_intLoopCnt).intCd, "####0")
                            w_strKisetu_NM = w_strKisetu_NM & .mudtKISETU_SET(w_intLoopCnt).strNM.Trim()

                            gudt検索条件.intKisetu_Sel = gudt検索条件.intKisetu_Sel + 1
                        End If
                    Next
                    '構造体へ設定
                    gudt検索条件.strSEASON_CD = w_strKisetu_CD
                    gudt検索条件.strSEASON_NM = w_strKisetu_NM
                    ' The dialog's season count is written back for reuse as mintKisetu_Max on the
                    ' next call.
                    gudt検索条件.intKisetu_Max = .mintKisetu_Max

                End If

            End With

        End If

    End Sub
#End Region

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only when disposing is True, that is, on an
        ' explicit Dispose rather than from a finalizer. The base form is disposed in either case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
