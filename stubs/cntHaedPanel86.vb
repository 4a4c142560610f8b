' Stand-in for the outside header control cntHeadPanel86: title, program, version and terminal.
Namespace cntHaedPanel86
    Public Class cntHeadPanel86
        Inherits System.Windows.Forms.UserControl

        Public mcntHP_NAME(11) As String
        Public mlblHP_NAME(11) As Label

        Public Sub New()
            For i As Integer = 0 To 11
                mlblHP_NAME(i) = New Label
                Controls.Add(mlblHP_NAME(i))
            Next
        End Sub

        Public Sub mcntHP_Init()
        End Sub

        Public Sub mcntHP_Disp()
        End Sub
    End Class
End Namespace
