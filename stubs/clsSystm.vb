' Stand-in for the outside system master class: the company's row of the system master table.
Namespace clsSystm
    Public Class mclsSystm
        Public Structure udtSYSTM
            Dim mintKAISYA As Integer
            Dim mintHAJIME As Integer
            Dim mintSIME As Integer
        End Structure

        Public mudtSYSTM(0) As udtSYSTM
        Public mcnnMate As Npgsql.NpgsqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB

        Public Sub subシステム_Clear_All()
        End Sub

        Public Function fncシステム_get() As Boolean
            Return True
        End Function
    End Class
End Namespace
