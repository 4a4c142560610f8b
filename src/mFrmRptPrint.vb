' Shows, prints or exports the RptMT1050_Out report according to gintPrintType: 1 previews it in
' Viewer1, 2 prints it at once and 3 writes a PDF. Each mode logs the header title, the sequence
' number and the staff number. For the preview, Load starts a thread that marshals report creation
' back to Viewer1's thread. Shown then swaps the viewer's print tool for buttons with Ids 333 and
' 444, which the key and click handlers route to printing and closing.
Imports System.Threading

Public Class mFrmRptPrint

    Const mstrPGMID As String = "mFrmRptPrint"

    Private Sub mFrmRptPrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each log line below formats gobjCommDB.mintPrintSEQ_999, which is read after these two
        ' calls.
        gobjCommDB.pfcGetSysdate()
        gobjCommDB.pfcGetRrinrSEQ_999()

        ' gHandle must be the handle of an existing Label, because mode 2 writes the printer it
        ' used into that label's text.
        Dim objControl As Label = CType(Label.FromHandle(gHandle), Label)

        Select Case gintPrintType

            Case 1
                '**ログ**

                Dim objThread As New Thread(AddressOf subCreateRunThread)
                objThread.IsBackground = True ' バックグラウンドスレッドでの実行
                ' The worker thread only calls Invoke, so the report is built on Viewer1's thread
                ' while Load goes on to write the log.
                objThread.SetApartmentState(ApartmentState.STA)
                objThread.Start()

                ' Full-width and half-width spaces are stripped from the title. Sequence 42 is
                ' logged as 00000042 and staff 7 as 7.
                gobjCommDB.psbログ出力("mFrmRptPrint," & _
                                       Replace(Replace(gHeaderTitle, "　", ""), " ", "") & _
                                   "プレビュー " & _
                                       ",文書管理連番 :" & _
                                       Format(gobjCommDB.mintPrintSEQ_999, "00000000") & _
                                       ",担当者 : " & _
                                       Format(gFrmﾌﾟﾘﾝﾄ範囲.glngIni担当者, "####0"))

            Case 2
                Dim BISHelp As New RptMT1050_Out
                Dim blnPrintFLG As Boolean = False
                Dim strPrinterNm As String

                Viewer1.Document = BISHelp.Document
                ' gstrPrinterNm replaces the configured printer. An empty name or NON means there
                ' is no fixed printer.
                gstrIniプリンター = gstrPrinterNm

                If gstrIniプリンター = "" Or gstrIniプリンター = "NON" Then
                    BISHelp.Run(False)
                    ' With no fixed printer, the first two Print flags show the print and progress
                    ' dialogs, so the user chooses the printer.
                    BISHelp.Document.Print(True, True, False)
                Else
                    ' The name must equal an installed printer name exactly. The first match
                    ' prints without dialogs and shows its name on the label.
                    For Each strPrinterNm In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                        If strPrinterNm = gstrIniプリンター Then
                            BISHelp.Document.Printer.PrinterName = gstrIniプリンター
                            BISHelp.Run(False)
                            BISHelp.Document.Print(False, False, False)
                            blnPrintFLG = True
                            objControl.Text = "印字：" & gstrPrinterNm

                            Exit For
                        End If
                    Next

                    ' When no installed printer matched, it falls back to the dialog path.
                    If blnPrintFLG = False Then
                        BISHelp.Run(False)
                        BISHelp.Document.Print(True, True, False)
                    End If

                End If

                ' Mono ignores Close in Load while the window manager still reports the modal print
                ' range screen as active. DialogResult closes a modal form without that check.
                Me.DialogResult = DialogResult.Cancel
                Me.Close()

                ' Close does not end Load, so this log is still written after the form closes.
                gobjCommDB.psbログ出力("mFrmRptPrint," & _
                                       Replace(Replace(gHeaderTitle, "　", ""), " ", "") & _
                                       "即印字 " & _
                                       ",文書管理連番 :" & _
                                       Format(gobjCommDB.mintPrintSEQ_999, "00000000") & _
                                       ",担当者 : " & _
                                       Format(gFrmﾌﾟﾘﾝﾄ範囲.glngIni担当者, "####0"))

            Case 3
                Dim BISHelp As New RptMT1050_Out

                Viewer1.Document = BISHelp.Document

                BISHelp.Run()
                ' The report is run before the export so that the document has pages to write to
                ' the file path.
                PdfExport1.Export(BISHelp.Document, gobjCommDB.mstrCSV_Write_File_Name)
                Me.DialogResult = DialogResult.Cancel   ' As in case 2, for Mono.
                Me.Close()

                '**ログ**
                gobjCommDB.psbログ出力("mFrmRptPrint," & _
                                       Replace(Replace(gHeaderTitle, "　", ""), " ", "") & _
                                       "ＰＤＦ " & _
                                       ",文書管理連番 :" & _
                                       Format(gobjCommDB.mintPrintSEQ_999, "00000000") & _
                                       ",担当者 : " & _
                                       Format(gFrmﾌﾟﾘﾝﾄ範囲.glngIni担当者, "####0"))
        End Select

    End Sub

    ''' <summary>
    ''' This is the preview thread's entry point. Invoke blocks it until subCreateRun finishes on
    ''' the thread that owns Viewer1, because WinForms controls may only be touched there.
    ''' </summary>
    Private Sub subCreateRunThread()
        ' execute report generation on main application thread
        Viewer1.Invoke(New CreatereportDelegate(AddressOf Me.subCreateRun))
    End Sub

    Private Sub subCreateRun()
        Dim BISHelp As New RptMT1050_Out

        Viewer1.Document = BISHelp.Document
        ' Run(True) is used only when gintIniTotalPage equals 1.
        If gintIniTotalPage = 1 Then
            BISHelp.Run(True)
        Else
            BISHelp.Run()
        End If
    End Sub

    Private Sub mFrmRptPrint_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        With Me
            .StartPosition = FormStartPosition.CenterScreen
            .MaximizeBox = False
            .MinimizeBox = False
            .FormBorderStyle = FormBorderStyle.Fixed3D
            .BringToFront()
            .Viewer1.ReportViewer.Zoom = 0.83
            ' Index 4 is removed before index 2, so removing 2 cannot shift the tool meant for 4
            ' down to index 3.
            .Viewer1.Toolbar.Tools.RemoveAt(4) '手～
            .Viewer1.Toolbar.Tools.RemoveAt(2) '印刷ボタン

            ' Viewer1_ToolClick matches on the Id: 333 prints and 444, set below, closes.
            Dim p_objTool印刷 As New DataDynamics.ActiveReports.Toolbar.Button
            With p_objTool印刷
                .Caption = "F9 印刷"
                .ToolTip = "印刷"
                .ImageIndex = 1
                .ButtonStyle = DataDynamics.ActiveReports.Toolbar.ButtonStyle.TextAndIcon
                .Id = 333
            End With

            Me.Viewer1.Toolbar.Tools.Insert(20, p_objTool印刷)
            p_objTool印刷 = Nothing

            Dim p_objTool終了 As New DataDynamics.ActiveReports.Toolbar.Button
            With p_objTool終了
                .Caption = "F1 終了"
                .ToolTip = "終了"
                .ButtonStyle = DataDynamics.ActiveReports.Toolbar.ButtonStyle.Text
                .Id = 444
            End With

            Me.Viewer1.Toolbar.Tools.Insert(2, p_objTool終了)
            p_objTool終了 = Nothing

        End With

    End Sub

    Private Sub Viewer1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Viewer1.KeyDown

        If e.KeyCode = Windows.Forms.Keys.F1 Then
            Me.Close()
            Exit Sub
        End If

        If e.KeyCode = Windows.Forms.Keys.F9 Then
            subPRINT_Go()
            Exit Sub
        End If

    End Sub

    Private Sub Viewer1_ToolClick(ByVal sender As Object, _
ByVal e As DataDynamics.ActiveReports.Toolbar.ToolClickEventArgs) Handles Viewer1.ToolClick

        If e.Tool.Id = 333 Then
            subPRINT_Go()
            Exit Sub
        ElseIf e.Tool.Id = 444 Then
            Me.Close()
            Exit Sub
        End If

    End Sub

    Public Delegate Sub CreatereportDelegate()

    Private Sub subPRINT_Go()
        Me.Refresh()

        Dim p_objPrtDLG As New System.Windows.Forms.PrintDialog
        p_objPrtDLG.Document = CType(Me.Viewer1.Document.Printer, System.Drawing.Printing.PrintDocument)
        p_objPrtDLG.AllowPrintToFile = False

        ' For a multi-page document the range is preset to all pages, so 3 pages gives 1 to 3, and
        ' the user can narrow it.
        If Me.Viewer1.Document.Pages.Count > 1 Then
            p_objPrtDLG.AllowSomePages = True
            p_objPrtDLG.PrinterSettings.PrintRange = Drawing.Printing.PrintRange.SomePages
            p_objPrtDLG.PrinterSettings.FromPage = 1
            p_objPrtDLG.PrinterSettings.ToPage = Me.Viewer1.Document.Pages.Count
        End If

        If p_objPrtDLG.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()

            ' The dialogs are off because the printer was already chosen in PrintDialog, which
            ' edits the report's own printer. Cancelling that dialog leaves the preview open.
            Me.Viewer1.Document.Print(False, False, False)

            Me.Cursor = Cursors.Default
            p_objPrtDLG = Nothing
            Me.Close()
        End If

        p_objPrtDLG = Nothing

    End Sub

    Private Sub onEndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        Me.Close()

    End Sub

End Class
