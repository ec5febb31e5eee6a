' Stand-in for the company's calendar form FrmMCalendar.mFrmMCalendar: a month of day buttons placed
' by the caller (Location); a chosen day sets mblnOutFlag/mdtmOutDate, Esc or closing leaves
' mblnOutFlag False. (Drawn with buttons: Mono's MonthCalendar leaves the day numbers blank.)
Imports System.Drawing
Imports System.Windows.Forms

Namespace FrmMCalendar

    Public Class mFrmMCalendar
        Inherits Form

        Public mblnOutFlag As Boolean
        Public mdtmOutDate As Date

        Private mdtm月 As Date                  ' // 表示中の月の１日
        Private ReadOnly lbl月 As New Label
        Private WithEvents btn前月 As New Button
        Private WithEvents btn次月 As New Button
        Private ReadOnly btn日(41) As Button

        Public Sub New()
            StartPosition = FormStartPosition.Manual
            FormBorderStyle = FormBorderStyle.FixedToolWindow
            ShowInTaskbar = False
            KeyPreview = True
            Text = "カレンダー"
            Font = New Font("ＭＳ ゴシック", 9.75!)
            ClientSize = New Size(8 + 7 * 32, 60 + 6 * 28 + 4)

            btn前月.Text = "<"
            btn前月.SetBounds(4, 4, 32, 28)
            btn次月.Text = ">"
            btn次月.SetBounds(4 + 6 * 32, 4, 32, 28)
            lbl月.SetBounds(36, 4, 5 * 32, 28)
            lbl月.TextAlign = ContentAlignment.MiddleCenter
            Controls.AddRange(New Control() {btn前月, lbl月, btn次月})

            Dim str曜日 As String = "日月火水木金土"
            For i As Integer = 0 To 6
                Dim lbl As New Label With {.Text = str曜日(i), .TextAlign = ContentAlignment.MiddleCenter}
                lbl.SetBounds(4 + i * 32, 36, 32, 20)
                If i = 0 Then lbl.ForeColor = Color.Red
                Controls.Add(lbl)
            Next
            For i As Integer = 0 To 41
                btn日(i) = New Button With {.FlatStyle = FlatStyle.Flat}
                btn日(i).FlatAppearance.BorderSize = 0
                btn日(i).SetBounds(4 + (i Mod 7) * 32, 60 + (i \ 7) * 28, 32, 28)
                AddHandler btn日(i).Click, AddressOf btn日_Click
                Controls.Add(btn日(i))
            Next

            mdtm月 = New Date(Today.Year, Today.Month, 1)
            sub表示()
        End Sub

        Private Sub sub表示()
            Dim dtm先頭 As Date = mdtm月.AddDays(-CInt(mdtm月.DayOfWeek))
            lbl月.Text = Format(mdtm月, "yyyy/MM")
            For i As Integer = 0 To 41
                Dim dtm As Date = dtm先頭.AddDays(i)
                With btn日(i)
                    .Text = dtm.Day.ToString()
                    .Tag = dtm
                    .ForeColor = If(dtm.Month <> mdtm月.Month, SystemColors.GrayText, If(i Mod 7 = 0, Color.Red, SystemColors.ControlText))
                    .BackColor = If(dtm = Today, Color.LightSkyBlue, SystemColors.Window)
                    If dtm = Today Then ActiveControl = btn日(i)
                End With
            Next
        End Sub

        Private Sub btn前月_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn前月.Click, btn次月.Click
            mdtm月 = mdtm月.AddMonths(If(sender Is btn前月, -1, 1))
            sub表示()
        End Sub

        Private Sub btn日_Click(ByVal sender As Object, ByVal e As EventArgs)
            mblnOutFlag = True
            mdtmOutDate = CDate(CType(sender, Button).Tag)
            Close()
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Escape Then Close()
        End Sub

    End Class

End Namespace
