''' <summary>
''' Prepares the settings screen when it first appears: the header and function-key panels are
''' initialised, the title is set, F1, F3 and F12 are enabled with labels and colours, the panel's
''' enabled flags are copied into Fkey, and then a password is asked for. Function-key presses go to
''' the panel as numbers 1 to 12, and the panel's cntFkey_Down event, handled here, closes the form
''' on 1.
''' </summary>
Public Class FrmMT1050_設定
    Private Fkey(24) As Boolean

    Const F終了 = 1
    Const F中止 = 3
    Const F実行 = 12

    Private Sub FrmMT1050_設定_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Dim intLpCnt As Integer

        'ヘッダー制御
        CntHP.mcntHP_Init()
        CntFP.mcntFP_Init()

        CntHP.mcntHP_NAME(0) = "顧客別売上推移表　設定"
        CntHP.mcntHP_Disp()

        ''ファンクションキー制御
        CntFP.mcntFPintF_FUNC(0) = True

        CntFP.mcntFPintF_FUNC(F終了) = True
        CntFP.mcntFPstrL_NAME(F終了) = "F1"
        CntFP.mcntFPstrB_NAME(F終了) = "終了"
        CntFP.mcntFPcolBColor(F終了) = System.Drawing.Color.LightCoral
        CntFP.mcntFPcolFColor(F終了) = System.Drawing.Color.Black

        CntFP.mcntFPintF_FUNC(F中止) = True
        CntFP.mcntFPstrL_NAME(F中止) = "F3"
        CntFP.mcntFPstrB_NAME(F中止) = "中止"
        CntFP.mcntFPcolBColor(F中止) = System.Drawing.Color.LightPink
        CntFP.mcntFPcolFColor(F中止) = System.Drawing.Color.Red

        CntFP.mcntFPintF_FUNC(F実行) = True
        CntFP.mcntFPstrL_NAME(F実行) = "F12"
        CntFP.mcntFPstrB_NAME(F実行) = "実行"
        CntFP.mcntFPcolBColor(F実行) = System.Drawing.Color.WhiteSmoke
        CntFP.mcntFPcolFColor(F実行) = System.Drawing.Color.DarkGreen

        For intLpCnt = 1 To 24
            Fkey(intLpCnt) = CntFP.mcntFPintF_FUNC(intLpCnt)
        Next

        CntFP.cntsubFP_Disp(1)

        sub処理開始()
    End Sub

    Private Sub FrmMT1050_設定_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode >= System.Windows.Forms.Keys.F1 And e.KeyCode <= System.Windows.Forms.Keys.F12 Then
            ' Keys.F1 is 112, so subtracting 111 turns F1 into 1 and F12 into 12, which match the
            ' F終了 and F実行 constants.
            CntFP.cntFkey_Down_Chk(e.KeyCode - 111)
        End If

    End Sub

    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down

        Select Case e

            Case F終了

                Call Me.Close()

            Case F中止

            Case F実行

        End Select

    End Sub

    Private Sub sub処理開始()

        Call gobjPassWord.ShowDialog()

        ' This runs last in Shown, after the panel is displayed. Any value other than
        ' gintIniSuperPassWord shows the message and closes the form.
        If gobjPassWord.mintPassWord <> gintIniSuperPassWord Then
            MsgBox("パスワードが違います。処理を終了します。")
            Call Me.Close()

        End If

    End Sub


End Class
