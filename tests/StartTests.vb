Imports Frmプリント範囲

''' <summary>起動(Load, Shown)からプリント範囲画面まで。</summary>
Public Class StartTests

    ''' <summary>
    ''' SettingsTests also deletes and edits this file, so every test that uses it removes it when
    ''' it ends.
    ''' </summary>
    Friend Shared ReadOnly mstr画面定義 As String = Path.Combine(Application.StartupPath, "INI", "MT1050_売上分析表.xml")

    <Fact>
    Public Sub 起動するとプリント範囲画面が画面定義の既定値で出る()
        If ChildRun(Me) Then Return
        ' With no file, every asserted value comes from the defaults, not from a saved definition.
        File.Delete(mstr画面定義)
        Dim str担当者 As String = Nothing
        RunProgram(Sub(d) d.OnForm(Of mFrmプリント範囲)(
            Sub(f)
                str担当者 = f.CntHP.mcntHP_NAME(8)
                Assert.Equal("売 上 分 析 表", f.CntHP.mcntHP_NAME(0))
                Assert.Equal(gstrName, f.CntHP.mcntHP_NAME(1))
                Assert.Equal(gstrVER, f.CntHP.mcntHP_NAME(2))
                ' "#0" always prints at least one digit, so 0 shows as "0", not empty.
                Assert.Equal(Format(glngIni担当者, "#0"), f.CntHP.mcntHP_NAME(8))
                ' The system date is shown with slashes, for example 12345678 as "1234/56/78".
                Assert.Equal(Format(gobjCommDB.mintSYSDATE, "0000/00/00"), f.txt日付From.Text)
                Assert.Equal("0", f.txt店舗From.Text)
                Assert.Equal("99999", f.txt店舗To.Text)
                Assert.True(f.chk1_1.Checked AndAlso f.chk1_2.Checked)
                Assert.Equal({"終了", "表示", "即印字", "ＰＤＦ", "ＣＳＶ"},
                             {1, 5, 6, 7, 8}.Select(Function(i) f.CntFP.mcntFPstrB_NAME(i)).ToArray)
                d.PressKey(Keys.F1)
            End Sub))
        ' 初回起動で書いた画面定義を次の起動で読む。担当者は F1 で書き戻したまま。
        Assert.True(File.Exists(mstr画面定義))
        RunProgram(Sub(d) d.OnForm(Of mFrmプリント範囲)(
            Sub(f)
                Assert.Equal(str担当者, f.CntHP.mcntHP_NAME(8))
                d.PressKey(Keys.F1)
            End Sub))
    End Sub

    ' メッセージボックス(15)の後の F1。終了時に Finalize が落ちた順(画面のフォントが先、画面を Owner
    ' に持つメッセージボックスが後)をここで作る。画面が破棄されていなければ画面のレイアウトで落ちる
    <Fact>
    Public Sub メッセージボックスの後のF1で落ちずに終わる()
        If ChildRun(Me) Then Return
        ' The font is kept so it can be disposed after the run, before the message form, in the
        ' order described above.
        Dim fnt As Font = Nothing
        Dim blnDone As Boolean = False
        Dim drv = RunProgram(Sub(d)
                                 d.OnForm(Of mFrmプリント範囲)(Sub(f)
                                                                 fnt = f.Font
                                                                 f.txt店舗From.Text = "4"
                                                                 f.txt店舗To.Text = "4"
                                                                 ' BeginInvoke runs F8 after this callback returns,
                                                                 ' and blnDone is set only once PressKey(F8) has
                                                                 ' returned.
                                                                 f.BeginInvoke(New Action(Sub()
                                                                                              d.PressKey(Keys.F8)
                                                                                              blnDone = True
                                                                                          End Sub))
                                                             End Sub)
                                 d.OnMessage()
                                 ' F1 waits until the posted F8 has finished.
                                 d.When(Function() blnDone, Sub() d.PressKey(Keys.F1))
                             End Sub)
        fnt.Dispose()
        ' Single also fails unless exactly one message form was recorded.
        drv.MessageForms.Single.Dispose()
    End Sub

    <Fact>
    Public Sub 壊れた画面定義はメッセージ90で終わる()
        If ChildRun(Me) Then Return
        ' Text that is not valid XML, so loading the definition fails.
        File.WriteAllText(mstr画面定義, "<broken")
        Try
            ' Only a message is handled, because no form is expected to open.
            Dim drv = RunProgram(Sub(d) d.OnMessage())
            Assert.Single(drv.Messages)
            Assert.Equal(fncMSG(90), drv.Messages(0))
        Finally
            File.Delete(mstr画面定義)
        End Try
    End Sub

End Class
