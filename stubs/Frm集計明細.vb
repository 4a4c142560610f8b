' Stand-in for the outside aggregation form: runs the sales query its parameters describe.
Namespace Frm集計明細
    Public Class mFrm集計明細
        Inherits System.Windows.Forms.Form

        Public Structure udtPara基本
            Dim intGroup As Integer
            Dim blnWhereFlag As Boolean
            Dim lngFrom As Long
            Dim lngTo As Long
        End Structure
        Public Structure udtPara取得
            Dim blnGetFlag As Boolean
        End Structure
        Public Structure udtParaヒント
            Dim strHinto As String
        End Structure

        Public gPara基本(25) As udtPara基本
        Public gPara取得(60) As udtPara取得
        Public gPara明細(60) As udtPara取得
        Public gParaヒント(10) As udtParaヒント
        Public gintDataTableNo As Integer
        Public gintBaraType As Integer
        Public gblnFrmDisp As Boolean
        Public gintTanaDate As Integer
        Public gblnCCD_To_KYAKU As Boolean
        Public gcnnMate As Npgsql.NpgsqlConnection
        Public gudtOutTable_1 As New DataTable

        '全パラメータを初期値(条件なし・全範囲)に戻す
        Public Sub subPara_new()
            For i As Integer = 0 To gPara基本.Length - 1
                gPara基本(i) = New udtPara基本 With {.lngTo = 9999999999999}
            Next
            Array.Clear(gPara取得, 0, gPara取得.Length)
            Array.Clear(gPara明細, 0, gPara明細.Length)
            For i As Integer = 0 To gParaヒント.Length - 1
                gParaヒント(i).strHinto = ""
            Next
            gintDataTableNo = 0
            gintBaraType = 0
            gblnFrmDisp = False
            gintTanaDate = 0
            gblnCCD_To_KYAKU = False
        End Sub

        '画面は出さずに集計して閉じる: 店舗別の点数・金額・客数(レシート数)
        Public Shadows Function ShowDialog() As DialogResult
            Dim strSQL As String = "SELECT"
            For i As Integer = 0 To gParaヒント.Length - 1
                strSQL &= gParaヒント(i).strHinto
            Next
            strSQL &= " tenpo AS ""GTENPO"", sum(kosu) AS ""URIALL_KOSU"", sum(urkei) AS ""URIALL_URKEI""," &
                      " count(*)::numeric AS ""KYAKU_KSUU"" FROM urtzm WHERE true"
            Dim cmd As New Npgsql.NpgsqlCommand("", gcnnMate)
            For Each udt In {New With {.intKey = 1, .strCol = "uri_date"}, New With {.intKey = 3, .strCol = "tenpo"}, New With {.intKey = 12, .strCol = "kyaku"}}
                If gPara基本(udt.intKey).blnWhereFlag Then
                    strSQL &= " AND " & udt.strCol & " BETWEEN @from" & udt.intKey & " AND @to" & udt.intKey
                    cmd.Parameters.AddWithValue("from" & udt.intKey, gPara基本(udt.intKey).lngFrom)
                    cmd.Parameters.AddWithValue("to" & udt.intKey, gPara基本(udt.intKey).lngTo)
                End If
            Next
            cmd.CommandText = strSQL & " GROUP BY tenpo ORDER BY tenpo"
            gudtOutTable_1 = New DataTable
            Using cmd
                Using da As New Npgsql.NpgsqlDataAdapter(cmd)
                    da.Fill(gudtOutTable_1)
                End Using
            End Using
            Return DialogResult.OK
        End Function
    End Class
End Namespace
