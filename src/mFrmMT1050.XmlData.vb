' Declares part of the mFrmMT1050 form: a structure of string fields and a routine that cuts the
' shared table gdtbMain down to a rank range. The routine copies the chosen rows into a clone of
' the table's schema and then swaps that clone in as gdtbMain.
Imports System.Xml.Serialization
Partial Public Class mFrmMT1050
    Inherits System.Windows.Forms.Form

    Public Structure XmlData
        Dim Xml名称 As String
        Dim Xmlタイトル As String
        Dim Xml店舗 As String
        Dim Xml年月 As String
        Dim Xml日付 As String
        Dim Xml大分類 As String
        Dim Xml分類 As String
        Dim Xml部門 As String
        Dim Xml仕入先 As String
        Dim Xmlメーカー As String
        Dim Xml商品 As String
        Dim Xml得意先 As String
        Dim Xml担当者 As String
        Dim Xmlクラス As String
        Dim Xml委託 As String
        Dim Xmlレポート As String
        Dim Xmlレジ As String
        Dim Xmlチェック1 As String
        Dim Xmlチェック2 As String
        Dim Xmlラジオ1 As String
        Dim Xmlラジオ2 As String
        Dim Xmlラジオ3 As String
        Dim Xml帳票ヘッダーA As String
        Dim Xml帳票ヘッダーB As String
        Dim Xml帳票ヘッダーC As String
        Dim Xml帳票ヘッダーD As String
        Dim Xmlプリンター As String
    End Structure
  
    ''' <summary>
    ''' Ranks are 1-based and inclusive and become 0-based indices clamped to the table. With 5 rows
    ''' and ranks 3 to 10, the indices 2 to 9 become 2 to 4, so ranks 3 to 5 are kept. A start past
    ''' the end yields an empty table.
    ''' </summary>
    Private Sub sub印刷対象ﾃﾞｰﾀ抽出(ByVal intFromRank As Integer, ByVal intToRank As Integer)

        Dim drSelectrow As DataRow
        Dim dtbSelectTABLE As DataTable
        Dim intLpCnt As Integer
        dtbSelectTABLE = gdtbMain.Clone

        Dim strSelect As String = Nothing

        strSelect = "TENPO "

        intFromRank = intFromRank - 1
        If intFromRank < 0 Then
            intFromRank = 0
        End If

        intToRank = intToRank - 1
        If intToRank > gdtbMain.Rows.Count - 1 Then
            intToRank = gdtbMain.Rows.Count - 1
        End If

        For intLpCnt = intFromRank To intToRank

            drSelectrow = gdtbMain.Rows(intLpCnt)
            dtbSelectTABLE.ImportRow(drSelectrow)

        Next

        ' The old table is emptied before gdtbMain is pointed at the new one, so any other
        ' reference to the old table sees no rows.
        gdtbMain.Clear()
        gdtbMain = dtbSelectTABLE

    End Sub
End Class
