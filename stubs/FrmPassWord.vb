' Stand-in for the outside password dialog: asks for the password number.
Namespace FrmPassWord
    Public Class mFrmPassWord
        Inherits System.Windows.Forms.Form
        Public mintPassWord As Integer
    End Class
End Namespace
