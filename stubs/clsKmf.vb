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

        '店舗別 会員数(EndDate までの入会)
        Public Function fncSQL_Get_MemberCount(ByVal dt As DataTable) As Boolean
            Return fncGet(dt, 0)
        End Function

        '店舗別 新規会員数(StartDate..EndDate の入会)
        Public Function fncSQL_Get_NewMember(ByVal dt As DataTable) As Boolean
            Return fncGet(dt, StartDate)
        End Function

        Private Function fncGet(ByVal dt As DataTable, ByVal intFrom As Integer) As Boolean
            dt.Clear()
            If Not dt.Columns.Contains("MEMSUU") Then dt.Columns.Add("MEMSUU", GetType(Decimal))
            Using cmd As New Npgsql.NpgsqlCommand("SELECT tenpo, count(*) FROM kmf WHERE kaisya = @kaisya" &
                    " AND tenpo BETWEEN @tfrom AND @tto AND nyukai_date BETWEEN @dfrom AND @dto GROUP BY tenpo", mcnnMate)
                cmd.Parameters.AddWithValue("kaisya", mintKaisya)
                cmd.Parameters.AddWithValue("tfrom", StartTenpo)
                cmd.Parameters.AddWithValue("tto", EndTenpo)
                cmd.Parameters.AddWithValue("dfrom", intFrom)
                cmd.Parameters.AddWithValue("dto", EndDate)
                Using rdr As Npgsql.NpgsqlDataReader = cmd.ExecuteReader()
                    While rdr.Read()
                        dt.Rows.Add(rdr.GetInt32(0), CDec(rdr.GetInt64(1)))
                    End While
                End Using
            End Using
            Return True
        End Function
    End Class
End Namespace
