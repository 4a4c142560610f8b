' Stand-in for the outside password dialog: asks for the password number.
Namespace FrmPassWord
    Public Class mFrmPassWord
        Inherits System.Windows.Forms.Form
        Public mintPassWord As Integer

        Public lblTitle As New Label
        Public txtPassWord As New TextBox
        Public btnOK As New Button
        Public btnCancel As New Button

        Public Sub New()
            Text = "パスワード"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MaximizeBox = False
            MinimizeBox = False
            ClientSize = New Size(260, 110)
            lblTitle.SetBounds(20, 8, 220, 20)
            txtPassWord.SetBounds(20, 32, 220, 24)
            txtPassWord.PasswordChar = "*"c
            btnOK.SetBounds(60, 70, 80, 28)
            btnOK.Text = "OK"
            btnOK.DialogResult = DialogResult.OK
            btnCancel.SetBounds(150, 70, 90, 28)
            btnCancel.Text = "キャンセル"
            btnCancel.DialogResult = DialogResult.Cancel
            Controls.AddRange(New Control() {lblTitle, txtPassWord, btnOK, btnCancel})
            AcceptButton = btnOK
            CancelButton = btnCancel
        End Sub

        '表示のたびに入力を空にする(見出しはタイトルと同じ)
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible Then
                lblTitle.Text = Text
                txtPassWord.Text = ""
                ActiveControl = txtPassWord
            End If
        End Sub

        'OKなら入力された番号、それ以外は 0
        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            MyBase.OnFormClosed(e)
            If DialogResult <> DialogResult.OK OrElse Not Integer.TryParse(txtPassWord.Text, mintPassWord) Then
                mintPassWord = 0
            End If
        End Sub
    End Class
End Namespace
