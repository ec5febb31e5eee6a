' Stand-in for the company's header panel cntHaedPanel.cntHeadPanel (namespace spelt as the program
' uses it): screen title, program ID and version, store, terminal, person, printer and today's date.
Imports System.Drawing
Imports System.Windows.Forms

Namespace cntHaedPanel

    Public Class cntHeadPanel
        Inherits UserControl

        ' // 0:タイトル 1:プログラムID 2:バージョン 3,4:店舗 5,6:端末 7,8,9:担当者 11:プリンター
        Public mcntHP_NAME(11) As String

        Private ReadOnly lblTitle As New Label
        Private ReadOnly lblPGM As New Label
        Private ReadOnly lblDate As New Label
        Private ReadOnly lblInfo As New Label
        Private ReadOnly lblPrinter As New Label

        Public Sub New()
            Size = New Size(1012, 96)
            Font = New Font("ＭＳ ゴシック", 11.25!)

            lblPGM.SetBounds(8, 10, 240, 24)
            lblTitle.SetBounds(250, 8, 512, 40)
            lblTitle.Font = New Font("ＭＳ ゴシック", 20.25!, FontStyle.Bold)
            lblTitle.TextAlign = ContentAlignment.MiddleCenter
            lblDate.SetBounds(800, 10, 204, 24)
            lblDate.TextAlign = ContentAlignment.MiddleRight
            lblInfo.SetBounds(8, 60, 640, 24)
            lblPrinter.SetBounds(650, 60, 354, 24)
            lblPrinter.TextAlign = ContentAlignment.MiddleRight
            Controls.AddRange(New Control() {lblPGM, lblTitle, lblDate, lblInfo, lblPrinter})

            mcntHP_Init()
        End Sub

        Public Sub mcntHP_Init()
            For i As Integer = 0 To 11
                mcntHP_NAME(i) = ""
            Next
            mcntHP_Disp()
        End Sub

        Public Sub mcntHP_Disp()
            lblTitle.Text = mcntHP_NAME(0)
            lblPGM.Text = mcntHP_NAME(1) & "  " & mcntHP_NAME(2)
            lblDate.Text = Format(Today, "yyyy/MM/dd")
            lblInfo.Text = mcntHP_NAME(3) & mcntHP_NAME(4) & "  " & mcntHP_NAME(5) & mcntHP_NAME(6) & "  " &
                           mcntHP_NAME(7) & mcntHP_NAME(8) & " " & mcntHP_NAME(9)
            lblPrinter.Text = mcntHP_NAME(11)
        End Sub

    End Class

End Namespace
