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

        Public Sub subPara_new()
        End Sub
    End Class
End Namespace
