Imports Frmプリント範囲

''' <summary>Shift+F5 設定(パスワード)、F13 担当者、F1 終了での設定保存、コマンドライン。</summary>
Public Class SettingsTests

    ''' <summary>
    ''' Settings file under the INI folder beside the executable; the F13 test saves and restores
    ''' its bytes because F1 writes to it.
    ''' </summary>
    Private Shared ReadOnly mstr初期設定 As String = Path.Combine(Application.StartupPath, "INI", "MT1050.xml")

    <Fact>
    Public Sub 設定画面はパスワードが違えば閉じ正しければF1まで開いている()
        If ChildRun(Me) Then Return
        ' Whether the settings form is open is judged by OpenForm finding a FrmMT1050_設定, so it is
        ' polled both for the close after the wrong password and for the open after the right one.
        Dim fnc設定画面表示中 As Func(Of Boolean) = Function() OpenForm(Of FrmMT1050_設定)() IsNot Nothing
        Dim drv = RunProgram(
            Sub(d)
                d.OnForm(Of mFrmプリント範囲)(Sub(f) d.PressKey(Keys.F5 Or Keys.Shift))
                ' "9" is a wrong password, so its message is the only one the final assertion
                ' allows.
                d.Answer(Of FrmPassWord.mFrmPassWord)("9")
                d.OnMessage()
                ' The second Shift+F5 waits until the settings form is gone, so it reaches the
                ' print-range screen.
                d.When(Function() Not fnc設定画面表示中(), Sub() d.PressKey(Keys.F5 Or Keys.Shift))
                d.Answer(Of FrmPassWord.mFrmPassWord)("1234")   ' 設定ファイルの XmlSuperPassWord
                ' Keys are sent only once the password dialog has closed, so they go to the
                ' settings form and not the dialog.
                d.When(Function() fnc設定画面表示中() AndAlso OpenForm(Of FrmPassWord.mFrmPassWord)() Is Nothing,
                       Sub()
                           ' F3 and F12 are sent to the settings form, which must still be open
                           ' afterwards; only F1 is expected to close it.
                           d.PressKey(Keys.F3, OpenForm(Of FrmMT1050_設定)())
                           d.PressKey(Keys.F12, OpenForm(Of FrmMT1050_設定)())
                           Assert.True(fnc設定画面表示中())
                           d.PressKey(Keys.F1, OpenForm(Of FrmMT1050_設定)())
                       End Sub)
                d.When(Function() Not fnc設定画面表示中(), Sub() d.PressKey(Keys.F1))
            End Sub)
        ' Any second message, such as one from F3 or F12, would fail this.
        Assert.Equal({"パスワードが違います。処理を終了します。"}, drv.Messages)
    End Sub

    <Fact>
    Public Sub F13の担当者はF1で保存され次の起動で出る()
        If ChildRun(Me) Then Return
        ' Keeping the original bytes lets Finally restore the file even when an assertion fails,
        ' so the saved value 555 does not leak into other tests.
        Dim bytSave() As Byte = File.ReadAllBytes(mstr初期設定)
        Try
            RunProgram(Sub(d)
                           d.OnForm(Of mFrmプリント範囲)(Sub(f) d.PressKey(Keys.F1 Or Keys.Shift))
                           d.Answer(Of mFrm担当者)("555")
                           ' F1 waits until header slot 8 shows 555, so the value saved is the one
                           ' entered in the staff dialog.
                           d.When(Function() gFrmﾌﾟﾘﾝﾄ範囲.CntHP.mcntHP_NAME(8) = "555", Sub() d.PressKey(Keys.F1))
                       End Sub)
            ' This second launch only sees 555 if F1 in the first launch wrote it to the file.
            RunProgram(Sub(d) d.OnForm(Of mFrmプリント範囲)(
                Sub(f)
                    Assert.Equal("555", f.CntHP.mcntHP_NAME(8))
                    d.PressKey(Keys.F1)
                End Sub))
        Finally
            File.WriteAllBytes(mstr初期設定, bytSave)
        End Try
    End Sub

    <Fact>
    Public Sub コマンドライン3でラジオ2の3番目が選ばれる()
        If ChildRun(Me, "3") Then Return
        sub_ラジオ2確認(3)
    End Sub

    <Fact>
    Public Sub コマンドラインがない_数字でない_0_範囲外なら6番目()
        ' For each argument, True from ChildRun moves to the next one; on False the button 6 check
        ' runs once and the loop ends.
        For Each strArg As String In {"", "x", "0", "7"}
            If ChildRun(Me, strArg) Then Continue For
            sub_ラジオ2確認(6)
            Return
        Next
    End Sub

    ''' <summary>ラジオ2を使う画面定義で起動し、選ばれたボタンを確かめる。</summary>
    Private Sub sub_ラジオ2確認(ByVal intNo As Integer)
        Dim strFile As String = StartTests.mstr画面定義
        Dim enc As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")
        ' Deleting makes the first launch write a fresh definition whose default text the Replace
        ' below can match.
        File.Delete(strFile)
        Try
            RunProgram(Sub(d) d.OnForm(Of mFrmプリント範囲)(Sub(f) d.PressKey(Keys.F1)))
            ' The swap needs an exact text match in Shift_JIS; if the text differs, nothing is
            ' replaced and the file is rewritten unchanged.
            File.WriteAllText(strFile, File.ReadAllText(strFile, enc).Replace("<Xmlラジオ2>　Use   ,0,", "<Xmlラジオ2>　Use   ,1,"), enc)
            RunProgram(Sub(d) d.OnForm(Of mFrmプリント範囲)(
                Sub(f)
                    Dim udt As Object = f.gudtラジオボックス項目Data(2)
                    ' The field name is built from intNo, for example 6 gives mblnchkNm6_Chk on
                    ' element 2.
                    Assert.True(CBool(udt.GetType.GetField("mblnchkNm" & intNo & "_Chk").GetValue(udt)))
                    If intNo = 3 Then Assert.True(CType(f.Controls.Find("rbn2_3", True)(0), RadioButton).Checked)
                    d.PressKey(Keys.F1)
                End Sub))
        Finally
            File.Delete(strFile)
        End Try
    End Sub

End Class
