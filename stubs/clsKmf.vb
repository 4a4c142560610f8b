' Stand-in for the outside customer master class: member counts per store.
Namespace clsKmf
    Public Class mclsKmf
        Public mintKaisya As Integer
        Public StartDate As Integer
        Public EndDate As Integer
        Public StartTenpo As Long
        Public EndTenpo As Long
        Public mcnnMate As Npgsql.NpgsqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB

        Public Function fncSQL_Get_MemberCount(ByVal dt As DataTable) As Boolean
            Return True
        End Function

        Public Function fncSQL_Get_NewMember(ByVal dt As DataTable) As Boolean
            Return True
        End Function
    End Class
End Namespace
