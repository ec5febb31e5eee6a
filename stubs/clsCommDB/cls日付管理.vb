' Stand-in for the company date-range class cls日付管理.mcls日付管理: first day of the week holding a date.
Namespace cls日付管理

    Public Class mcls日付管理

        Public mint期首 As Integer              ' 期首月
        Public mint締日 As Integer              ' 締日
        Public mint週開始 As Integer            ' 週の開始曜日 (1=日曜 … 7=土曜、VB FirstDayOfWeek)
        Public mintStartDate As Integer         ' 開始日 yyyyMMdd
        Public mintEndDate As Integer           ' 終了日 yyyyMMdd
        Public mintStart週日付 As Integer       ' 開始日を含む週の初日 yyyyMMdd

        '----------------------------------------------------------------
        '   日付範囲取得 : mintStartDate の週の初日 → mintStart週日付
        '----------------------------------------------------------------
        Public Function Fnc日付範囲取得() As Boolean
            Dim dtmStart As Date = Date.ParseExact(Format(mintStartDate, "00000000"), "yyyyMMdd", Nothing)

            ' Weekday(日付, 週の開始曜日) は週の初日で 1
            dtmStart = dtmStart.AddDays(1 - Weekday(dtmStart, CType(mint週開始, FirstDayOfWeek)))
            mintStart週日付 = CInt(Format(dtmStart, "yyyyMMdd"))

            Return True
        End Function

    End Class

End Namespace
