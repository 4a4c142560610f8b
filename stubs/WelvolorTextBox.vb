' Stand-in for the outside text box WelvolorTextBox: a plain TextBox.
Namespace WelvolorTextBox
    Public Class WelvolorTextBox
        Inherits System.Windows.Forms.TextBox
    End Class
End Namespace
