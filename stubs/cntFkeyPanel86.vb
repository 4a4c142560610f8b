' Stand-in for the outside footer control cntFkeyPanel86: function keys, message and progress bar.
Namespace cntFkeyPanel86
    Public Class cntFkeyPanel86
        Inherits System.Windows.Forms.UserControl

        Public mcntFPintF_FUNC(24) As Boolean
        Public mcntFPstrL_NAME(24) As String
        Public mcntFPstrB_NAME(24) As String
        Public mcntFPcolBColor(24) As Color
        Public mcntFPcolFColor(24) As Color
        Public mcntFPintPbar(1) As Integer
        Public mcntFPstrMsg As String = ""

        'メッセージ行、進捗バー、キーのボタン(1..12 上段、13..24 下段)
        Public mlblMsg As New Label
        Public mpbrBar As New ProgressBar
        Public mbtnKey(24) As Button

        Public Event cntFkey_Down(ByVal e As Integer)

        Public Sub New()
            Size = New Size(1000, 100)
            mlblMsg.Location = New Point(4, 2)
            mlblMsg.Size = New Size(736, 18)
            mlblMsg.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            mlblMsg.ForeColor = Color.Red
            mpbrBar.Location = New Point(746, 2)
            mpbrBar.Size = New Size(250, 18)
            mpbrBar.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            Controls.Add(mlblMsg)
            Controls.Add(mpbrBar)
            For i As Integer = 1 To 24
                mbtnKey(i) = New Button
                mbtnKey(i).Name = "btnF" & i
                mbtnKey(i).Tag = i
                mbtnKey(i).TabStop = False
                mbtnKey(i).Location = New Point(4 + ((i - 1) Mod 12) * 83, 23 + ((i - 1) \ 12) * 38)
                mbtnKey(i).Size = New Size(80, 36)
                AddHandler mbtnKey(i).Click, AddressOf btnKey_Click
                Controls.Add(mbtnKey(i))
            Next
            mcntFP_Init()
            cntsubFP_Disp(1)
        End Sub

        '幅に合わせてボタンを並べ直す
        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If mbtnKey Is Nothing OrElse mbtnKey(24) Is Nothing Then Return
            Dim intW As Integer = (Width - 8) \ 12
            For i As Integer = 1 To 24
                mbtnKey(i).SetBounds(4 + ((i - 1) Mod 12) * intW, 23 + ((i - 1) \ 12) * 38, intW - 3, 36)
            Next
        End Sub

        Public Sub mcntFP_Init()
            For i As Integer = 0 To 24
                mcntFPintF_FUNC(i) = False
                mcntFPstrL_NAME(i) = ""
                mcntFPstrB_NAME(i) = ""
                mcntFPcolBColor(i) = Color.Empty
                mcntFPcolFColor(i) = Color.Empty
            Next
            mcntFPintPbar(0) = 0
            mcntFPintPbar(1) = 0
            mcntFPstrMsg = ""
        End Sub

        ' 1: キー表示、5: メッセージ表示、6: 進捗バー表示
        Public Sub cntsubFP_Disp(ByVal intNo As Integer)
            Select Case intNo
                Case 1
                    For i As Integer = 1 To 24
                        With mbtnKey(i)
                            .Text = mcntFPstrL_NAME(i) & vbCrLf & mcntFPstrB_NAME(i)
                            .Visible = i <= 12 OrElse mcntFPstrB_NAME(i) <> ""
                            .BackColor = If(mcntFPcolBColor(i).IsEmpty, SystemColors.Control, mcntFPcolBColor(i))
                            .ForeColor = If(mcntFPcolFColor(i).IsEmpty, SystemColors.ControlText, mcntFPcolFColor(i))
                            .Enabled = mcntFPintF_FUNC(i)
                        End With
                    Next
                Case 5
                    mlblMsg.Text = mcntFPstrMsg
                    mlblMsg.Refresh()
                Case 6
                    mpbrBar.Maximum = Math.Max(mcntFPintPbar(0), 0)
                    mpbrBar.Value = Math.Min(Math.Max(mcntFPintPbar(1), 0), mpbrBar.Maximum)
                    mpbrBar.Refresh()
            End Select
        End Sub

        Public Sub cntFkey_Down_Chk(ByVal intKey As Integer)
            If intKey >= 1 AndAlso intKey <= 24 AndAlso mcntFPintF_FUNC(intKey) Then
                RaiseEvent cntFkey_Down(intKey)
            End If
        End Sub

        Private Sub btnKey_Click(ByVal sender As Object, ByVal e As EventArgs)
            cntFkey_Down_Chk(CInt(CType(sender, Button).Tag))
        End Sub
    End Class
End Namespace
