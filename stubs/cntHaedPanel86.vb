' Stand-in for the outside header control cntHeadPanel86: title, program, version and terminal.
Namespace cntHaedPanel86
    Public Class cntHeadPanel86
        Inherits System.Windows.Forms.UserControl

        Public mcntHP_NAME(11) As String
        Public mlblHP_NAME(11) As Label

        Public Sub New()
            BackColor = Color.SteelBlue
            ForeColor = Color.White
            Size = New Size(1000, 80)
            For i As Integer = 0 To 11
                mlblHP_NAME(i) = New Label
                mlblHP_NAME(i).Name = "mlblHP_NAME" & i
                Controls.Add(mlblHP_NAME(i))
            Next
            '0 タイトル(左上、大きく)、1 プログラム名・2 バージョン(右上)、3..8 店舗・端末・担当者、11 プリンター
            mlblHP_NAME(0).Font = New Font(Font.FontFamily, 20, FontStyle.Bold)
            mlblHP_NAME(0).SetBounds(12, 10, 460, 40)
            mlblHP_NAME(1).SetBounds(700, 8, 180, 20)
            mlblHP_NAME(2).SetBounds(890, 8, 100, 20)
            For i As Integer = 3 To 8
                mlblHP_NAME(i).SetBounds(480 + ((i - 3) \ 2) * 170 + ((i - 3) Mod 2) * 80, 32, 80, 20)
            Next
            mlblHP_NAME(11).SetBounds(480, 56, 510, 20)
            For i As Integer = 1 To 11
                mlblHP_NAME(i).Anchor = AnchorStyles.Top Or AnchorStyles.Right
            Next
            mcntHP_Init()
        End Sub

        Public Sub mcntHP_Init()
            For i As Integer = 0 To 11
                mcntHP_NAME(i) = ""
            Next
            mcntHP_Disp()
        End Sub

        Public Sub mcntHP_Disp()
            For i As Integer = 0 To 11
                mlblHP_NAME(i).Text = mcntHP_NAME(i)
            Next
        End Sub
    End Class
End Namespace
