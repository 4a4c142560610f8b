Imports System.Reflection
Imports System.Runtime.CompilerServices

' テストは画面定義・設定ファイルを共有するため順に走らせる
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' テスト用: プログラムを Main と同じ道で起動し(共通変数は作り直す)、UI スレッド上で手順を進める。
''' 手順は順番に、条件が成り立ったときに実行する。前の手順がモーダルの中にいても次の手順は進む。
''' </summary>
Public Module ProgramDriver

    ''' <summary>
    ''' Limit for one whole RunProgram call, checked on every timer tick.
    ''' </summary>
    Public Const C_TIMEOUT_SEC As Integer = 90
    ''' <summary>
    ''' Present only in the child; its value is the test's full type name and method name, joined by
    ''' ':'.
    ''' </summary>
    Private Const C_ENV As String = "MT1050_TEST"

    ''' <summary>
    ''' プログラムは exe の場所(Application.StartupPath)の INI を読むため、テストはこの exe を子プロセス
    ''' (mono)で起動して走らせる。親プロセスでは呼び出したテストを子で実行し、成否を確かめて True を
    ''' 返す。子プロセスでは False を返し、テストの本体がそのまま走る。strArgs はコマンドライン。
    ''' </summary>
    Public Function ChildRun(ByVal objTest As Object, Optional ByVal strArgs As String = "", <CallerMemberName> Optional ByVal strName As String = "") As Boolean
        If Environment.GetEnvironmentVariable(C_ENV) IsNot Nothing Then Return False
        ' Starts this test assembly itself under mono, using the quoted local path of its file, so
        ' the child enters Main below.
        Dim psi As New ProcessStartInfo("mono", """" & New Uri(GetType(Driver).Assembly.CodeBase).LocalPath & """ " & strArgs) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        ' CallerMemberName fills strName with the name of the calling test method.
        psi.EnvironmentVariables(C_ENV) = objTest.GetType.FullName & ":" & strName
        Using prc As Process = Process.Start(psi)
            ' Output is read to the end before waiting, so a full pipe can't stall the child; the
            ' text becomes the failure message.
            Dim strOut As String = prc.StandardOutput.ReadToEnd
            prc.WaitForExit()
            Assert.True(prc.ExitCode = 0, strOut)
        End Using
        Return True
    End Function

    <STAThread>
    Public Sub Main()
        Dim strTest() As String = Environment.GetEnvironmentVariable(C_ENV).Split(":"c)
        Dim typTest As Type = GetType(Driver).Assembly.GetType(strTest(0))
        Try
            ' A fresh instance runs the test. ChildRun now returns False, so the body runs here,
            ' and exit code 0 reports success.
            typTest.GetMethod(strTest(1)).Invoke(Activator.CreateInstance(typTest), Nothing)
            Environment.Exit(0)
        Catch ex As TargetInvocationException
            ' The test's own exception is the inner one of the reflection wrapper; it goes to
            ' stdout for the parent to show.
            Console.WriteLine(ex.InnerException.ToString)
            Environment.Exit(1)
        End Try
    End Sub

    Public Class Driver
        ''' <summary>
        ''' Holds (condition, action) pairs; only the head's condition is polled, so steps run
        ''' strictly in order.
        ''' </summary>
        Friend ReadOnly mSteps As New Queue(Of KeyValuePair(Of Func(Of Boolean), Action))
        Public ReadOnly Messages As New List(Of String)
        Public ReadOnly MessageForms As New List(Of Form)
        ''' <summary>
        ''' Holds step exceptions, UI thread exceptions or the timeout; RunProgram rethrows the
        ''' first one.
        ''' </summary>
        Public ReadOnly Errors As New List(Of Exception)

        Public Sub [When](ByVal cond As Func(Of Boolean), ByVal act As Action)
            mSteps.Enqueue(New KeyValuePair(Of Func(Of Boolean), Action)(cond, act))
        End Sub

        Public Sub OnForm(Of T As Form)(ByVal act As Action(Of T))
            ' The form is looked up again when the action runs, and it must be visible both times.
            [When](Function() OpenForm(Of T)() IsNot Nothing, Sub() act(OpenForm(Of T)()))
        End Sub

        ''' <summary>メッセージボックスを待ち、文言を渡して閉じる。</summary>
        Public Sub OnMessage(Optional ByVal act As Action(Of String) = Nothing)
            [When](Function() MessageForm() IsNot Nothing,
                   Sub()
                       Dim frm As Form = MessageForm()
                       Dim strText As String = MessageText(frm)
                       Messages.Add(strText)
                       MessageForms.Add(frm)
                       ' The box is closed before act runs, so act gets only the text.
                       frm.Close()
                       If act IsNot Nothing Then act(strText)
                   End Sub)
        End Sub

        ''' <summary>番号入力のダイアログ(パスワード、担当者)を待ち、入力して OK を押す。</summary>
        Public Sub Answer(Of T As FrmPassWord.mFrmPassWord)(ByVal strText As String)
            OnForm(Of T)(Sub(frm)
                             frm.txtPassWord.Text = strText
                             frm.btnOK.PerformClick()
                         End Sub)
        End Sub

        ''' <summary>フォームやビューア(既定はプリント範囲画面)へキーを押す(KeyPreview の KeyDown)。</summary>
        Public Sub PressKey(ByVal key As Keys, Optional ByVal ctl As Control = Nothing)
            ' Calls the protected Control.OnKeyDown, which raises KeyDown without focus. The
            ' handlers run synchronously, so the key's work, modal windows included, is over when
            ' PressKey returns. The default target is read at call time, after subNewGlobals has
            ' replaced it.
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance) _
                .Invoke(If(ctl, gFrmﾌﾟﾘﾝﾄ範囲), New Object() {New KeyEventArgs(key)})
        End Sub
    End Class

    'ファイル選択に画面を出さず答える
    Public Class TestCommDB
        Inherits clsCommDB.mclsCommDB
        Public mstrAnswer As String       'Nothing は取消
        Public mintAsked As Integer
        ''' <summary>
        ''' Counts each request and answers without a dialog: Cancel for Nothing, otherwise OK with
        ''' mstrAnswer as the chosen file.
        ''' </summary>
        Protected Overrides Function fncファイル選択(ByVal dlg As SaveFileDialog) As DialogResult
            mintAsked += 1
            If mstrAnswer Is Nothing Then Return DialogResult.Cancel
            dlg.FileName = mstrAnswer
            Return DialogResult.OK
        End Function
    End Class

    Public Function OpenForm(Of T As Form)() As T
        For Each frm As Form In Application.OpenForms
            ' Subclasses of T match too; a form that exists but is hidden does not.
            If TypeOf frm Is T AndAlso frm.Visible Then Return CType(frm, T)
        Next
        Return Nothing
    End Function

    Public Function MessageForm() As Form
        For Each frm As Form In Application.OpenForms
            ' Any visible form whose class name contains MessageBox counts as the message box.
            If frm.Visible AndAlso frm.GetType.Name.Contains("MessageBox") Then Return frm
        Next
        Return Nothing
    End Function

    Private Function MessageText(ByVal frm As Form) As String
        ' Takes the text from the private msgbox_text field when the type has one, and otherwise
        ' from the window caption.
        Dim fld As FieldInfo = frm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If fld IsNot Nothing Then Return CStr(fld.GetValue(frm))
        Return frm.Text
    End Function

    ''' <summary>メッセージマスタの文言(プログラムと同じ設定ファイルとDBから)。</summary>
    Public Function fncMSG(ByVal intNo As Integer) As String
        Dim obj As New clsCommDB.mclsCommDB With {.mstrPATH = Application.StartupPath}
        obj.pfc共通開始(Nothing)
        obj.pfcDBOpen()
        obj.FncGET_MSG(intNo, intNo)
        obj.mcnnMate.Close()
        ' Returns mstrMsg_1 as FncGET_MSG filled it for message intNo.
        Return obj.mstrMsg_1
    End Function

    ''' <summary>共通変数を作り直す(FormClosed が Nothing にするため)。</summary>
    Public Sub subNewGlobals(Optional ByVal objCommDB As clsCommDB.mclsCommDB = Nothing)
        ' Creates fresh globals for each run, since a previous run's FormClosed leaves them
        ' Nothing; a TestCommDB passed in becomes gobjCommDB.
        gobjCommDB = If(objCommDB, New clsCommDB.mclsCommDB)
        gFrmﾌﾟﾘﾝﾄ範囲 = New Frmプリント範囲.mFrmプリント範囲
        gFrm集計明細 = New Frm集計明細.mFrm集計明細
        gobjKmf = New clsKmf.mclsKmf
        gobjSystm = New clsSystm.mclsSystm
        gobj日付管理 = New cls日付管理.mcls日付管理
        gobjPassWord = New FrmPassWord.mFrmPassWord
        gobjTenpo = New clsTenpo.mclsTenpo
        gobjBunri = New clsBunri.mclsBunri
        gobjBumon = New clsBumon.mclsBumon
        gobjTanto = New clsTanto.mclsTanto
        gobjSyohn = New clsSyohn.mclsSyohn
        gobjZipmf = New clsZipmf.mclsZipmf
        gFrmMs_Get = New FrmMs_Get.mFrmMs_Get
        mcnnMate = New Npgsql.NpgsqlConnection
        gdtbMain = New DataTable
        gdtbTenpoTotal = New DataTable
        gdtbMemberCount = New DataTable
        ReDim gudt項目Data(20)
        ReDim gudtチェックボックス項目Data(2)
        ReDim gudtラジオボックス項目Data(3)
        ReDim gudtCommandData(5)
    End Sub

    ''' <summary>
    ''' Main と同じく mFrmMT1050 を起動し、script で積んだ手順を進める。全手順が済み、プログラムが
    ''' 終わるまで戻らない。時間切れ・例外はテストの失敗。
    ''' </summary>
    Public Function RunProgram(ByVal script As Action(Of Driver), Optional ByVal objCommDB As clsCommDB.mclsCommDB = Nothing) As Driver
        Dim drv As New Driver
        subNewGlobals(objCommDB)
        ' script only queues steps; they run once Main's message loop lets the timer tick on this
        ' thread.
        script(drv)

        Dim sw As Stopwatch = Stopwatch.StartNew
        Dim tmr As New Timer With {.Interval = 100}
        Dim ctlPost As New Control
        ' BeginInvoke needs a handle, so one is created now on this thread.
        ctlPost.CreateControl()
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) drv.Errors.Add(e.Exception)
        AddHandler Application.ThreadException, onError
        AddHandler tmr.Tick,
            Sub()
                ' On timeout or error the run ends; a timeout is recorded with the steps left and
                ' the open forms, marked '+' if visible and '-' if hidden.
                If sw.Elapsed.TotalSeconds > C_TIMEOUT_SEC OrElse drv.Errors.Count > 0 Then
                    If drv.Errors.Count = 0 Then drv.Errors.Add(New TimeoutException("steps left: " & drv.mSteps.Count & " forms: " & String.Join(",", Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType.Name & If(f.Visible, "+", "-")))))
                    tmr.Stop()
                    ' Closes forms from a snapshot, newest first, so dialogs close before their
                    ' owners and Main can return.
                    For Each frm As Form In Application.OpenForms.Cast(Of Form).Reverse.ToList
                        frm.Close()
                    Next
                    Exit Sub
                End If
                If drv.mSteps.Count = 0 OrElse Not drv.mSteps.Peek.Key.Invoke() Then Exit Sub
                ' The step is dequeued before it runs, so later ticks can start the next step
                ' while this one sits in a modal loop.
                Dim stp = drv.mSteps.Dequeue
                ' Mono のタイマーは Tick の中でモーダルに入ると止まるため、手順はメッセージで走らせる
                ctlPost.BeginInvoke(Sub()
                                        Try
                                            stp.Value.Invoke()
                                        Catch ex As Exception
                                            ' The next tick sees the error and stops the run.
                                            drv.Errors.Add(ex)
                                        End Try
                                    End Sub)
            End Sub
        tmr.Start()
        Try
            ' Returns when the program's message loop ends after its last form closes.
            mFrmMT1050.Main()
        Finally
            tmr.Stop()
            RemoveHandler Application.ThreadException, onError
        End Try
        If drv.Errors.Count > 0 Then Throw New Exception("program run failed", drv.Errors(0))
        ' Steps still queued mean an expected form or message never appeared.
        Assert.Empty(drv.mSteps)
        Return drv
    End Function

End Module
