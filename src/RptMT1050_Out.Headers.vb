' Sets up the headers and bookmarks for an ActiveReports report. The header routine first calls
' SubTxt年月作成, which has the shared date manager work out a year-month from the print-range From
' date and writes it back to the print-range form. It then labels twelve columns with the month
' numbers running from eleven months before that From date up to the From month itself. Each
' formatted detail row also adds a bookmark tagged with the current store code.
Option Strict Off
Option Explicit On

Imports DataDynamics.ActiveReports 
Imports DataDynamics.ActiveReports.Document 

Partial Public Class RptMT1050_Out
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        'しおり入れ
        Me.Detail.AddBookmark("(店舗：" & Me.lblH_TENPO_CD.Text & ")")
        ' Counts the detail rows as they are formatted.
        mintDetailCnt += 1
    End Sub

    Private Function fnc月取得(ByVal dtmDate As Date, ByVal intMonth As Integer) As Integer
        Dim dtmToData As Date
        Dim intMonth1 As Integer

        dtmToData = dtmDate.AddMonths(intMonth)
        ' Option Strict Off turns the date into a string in the current culture, and the code
        ' expects it in yyyy/MM/dd form. Once the slashes are removed, characters 5–6 hold the
        ' month, so March shifted by -11 gives "04", which becomes 4.
        intMonth1 = CType(Mid(Replace(dtmToData, "/", ""), 5, 2), Integer)
        Return intMonth1
    End Function

    Private Function fnc日取得(ByVal dtmDate As Date, ByVal intDay As Integer) As String
        Dim dtmToData As Date
        Dim strDay As String

        dtmToData = dtmDate.AddDays(intDay)
        ' Built the same way as fnc月取得, but it returns "MM/dd" for the date after the days are
        ' added.
        strDay = Mid(Replace(dtmToData, "/", ""), 5, 2) & "/" & Mid(Replace(dtmToData, "/", ""), 7, 2)
        Return strDay
    End Function

    Private Sub subヘッダー項目設定処理()
        '年月作成
        Call SubTxt年月作成()

        Dim intCList As Integer

        ' Every header name is read from entry 1 of the header data.
        intCList = 1

        'ﾍｯﾀﾞｰＣ（予備）
        Me.lblH6.Text = CStr(fnc月取得(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, -11)) & gudt帳票ヘッダー項目Data(intCList).mstrHeaderNm1.Trim
        ' Months run from the oldest, at offset -11, to the From month, so a From month of March
        ' gives 4 through 3.
        Me.lblH7.Text = CStr(fnc月取得(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, -10)) & gudt帳票ヘッダー項目Data(intCList).mstrHeaderNm2.Trim
        Me.lblH8.Text = CStr(fnc月取得(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, -9)) & gudt帳票ヘッダー項目Data(intCList).mstrHeaderNm3.Trim
        Me.lblH9.Text = CStr(fnc月取得(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, -8)) & gudt帳票ヘッダー項目Data(intCList).mstrHeaderNm4.Trim
        Me.lblH10.Text = CStr(fnc月取得(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, -7)) & gudt帳票ヘッダー項目Data(intCList).mstrHeaderNm5.Trim
        Me.lblH11.Text = CStr(fnc月取得(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, -6)) & gudt帳票ヘッダー項目Data(intCList).mstrHeaderNm6.Trim
        Me.lblH12.Text = CStr(fnc月取得(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, -5)) & gudt帳票ヘッダー項目Data(intCList).mstrHeaderNm7.Trim
        Me.lblH13.Text = CStr(fnc月取得(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, -4)) & gudt帳票ヘッダー項目Data(intCList).mstrHeaderNm8.Trim
        Me.lblH14.Text = CStr(fnc月取得(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, -3)) & gudt帳票ヘッダー項目Data(intCList).mstrHeaderNm9.Trim
        Me.lblH15.Text = CStr(fnc月取得(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, -2)) & gudt帳票ヘッダー項目Data(intCList).mstrHeaderNm10.Trim
        Me.lblH16.Text = CStr(fnc月取得(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, -1)) & gudt帳票ヘッダー項目Data(intCList).mstrHeaderNm11.Trim
        Me.lblH17.Text = CStr(fnc月取得(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, 0)) & gudt帳票ヘッダー項目Data(intCList).mstrHeaderNm12.Trim
        ' This column gets only its name and no month number.
        Me.lblH18.Text = gudt帳票ヘッダー項目Data(intCList).mstrHeaderNm13.Trim
    End Sub

    Private Sub SubTxt年月作成()
        Dim datStart As Date
        Dim datEnd As Date

        gobj日付管理.mint週開始 = gintIni週開始曜日
        gobj日付管理.mint期首 = gint期首
        gobj日付管理.mint締日 = gint締日
        datStart = gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text
        ' Both the start and the end are taken from the From date, so the range covers a single
        ' day.
        datEnd = gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text
        gobj日付管理.mintStartDate = CType(Replace(datStart, "/", ""), Integer)
        gobj日付管理.mintEndDate = CType(Replace(datEnd, "/", ""), Integer)
        ' The three date settings must be assigned before this call, because the range is worked
        ' out from them.
        Call gobj日付管理.Fnc日付範囲取得()

        ' The "0000/00" format puts a slash before the last two digits of the yyyyMM value.
        gFrmﾌﾟﾘﾝﾄ範囲.txt年月From.Text = Format(gobj日付管理.mintStart年月度, "0000/00")

    End Sub

End Class
