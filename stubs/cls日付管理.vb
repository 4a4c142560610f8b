' Stand-in for the outside date class: business month (by closing day) of a date.
Namespace cls日付管理
    Public Class mcls日付管理
        Public mint週開始 As Integer
        Public mint期首 As Integer
        Public mint締日 As Integer
        Public mintStartDate As Integer
        Public mintEndDate As Integer
        Public mintStart年月度 As Integer
        Public mintStart月日付 As Integer
        Public mintEnd月日付 As Integer

        '年月の締め日(締日 0/31 か月の日数以上なら月末)
        Private Function fnc締め日(ByVal dtm As Date) As Date
            Dim intDays As Integer = Date.DaysInMonth(dtm.Year, dtm.Month)
            If mint締日 = 0 OrElse mint締日 >= intDays Then Return New Date(dtm.Year, dtm.Month, intDays)
            Return New Date(dtm.Year, dtm.Month, mint締日)
        End Function

        'mintStartDate の属する年月度(締日を過ぎた日は翌月度)
        Public Function Fnc日付範囲取得() As Boolean
            Dim dtm As Date = Date.ParseExact(mintStartDate.ToString, "yyyyMMdd", Nothing)
            If dtm > fnc締め日(dtm) Then dtm = dtm.AddMonths(1)
            mintStart年月度 = dtm.Year * 100 + dtm.Month
            Return True
        End Function

        'その年月度の初日と最終日
        Public Function Fnc年月範囲取得() As Boolean
            Fnc日付範囲取得()
            Dim dtm As New Date(mintStart年月度 \ 100, mintStart年月度 Mod 100, 1)
            mintStart月日付 = Format(fnc締め日(dtm.AddMonths(-1)).AddDays(1), "yyyyMMdd")
            mintEnd月日付 = Format(fnc締め日(dtm), "yyyyMMdd")
            Return True
        End Function
    End Class
End Namespace
