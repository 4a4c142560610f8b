' Stand-ins for the outside master classes that MT1050 only wires to the database: the program
' hands each its connection (and the common object) and calls nothing else on them.
Namespace clsTenpo
    Public Class mclsTenpo
        Public mcnnMate As Npgsql.NpgsqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
    End Class
End Namespace

Namespace clsBunri
    Public Class mclsBunri
        Public mcnnMate As Npgsql.NpgsqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
    End Class
End Namespace

Namespace clsBumon
    Public Class mclsBumon
        Public mcnnMate As Npgsql.NpgsqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
    End Class
End Namespace

Namespace clsTanto
    Public Class mclsTanto
        Public mcnnMate As Npgsql.NpgsqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
    End Class
End Namespace

Namespace clsSyohn
    Public Class mclsSyohn
        Public mcnnMate As Npgsql.NpgsqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
    End Class
End Namespace

Namespace clsZipmf
    Public Class mclsZipmf
        Public mcnnMate As Npgsql.NpgsqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
    End Class
End Namespace

Namespace FrmMs_Get
    Public Class mFrmMs_Get
        Public mcnnMate As Npgsql.NpgsqlConnection
    End Class
End Namespace
