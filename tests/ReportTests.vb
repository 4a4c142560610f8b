Imports Frmプリント範囲
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

''' <summary>F5 表示、F6 即印字、F7 ＰＤＦ: 帳票 RptMT1050_Out とその規則。</summary>
Public Class ReportTests

    ''' <summary>
    ''' One answer path per test instance: the .pdf file that F7 is told to write.
    ''' </summary>
    Private mobjDB As New TestCommDB With {.mstrAnswer = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".pdf")}

    '画面で act を行い(F キーの仕事はその中で終わる)、F1 で閉じる
    Private Sub subRun(ByVal act As Action(Of Driver, mFrmプリント範囲))
        ' act and F1 share one step, so everything act starts with PressKey, modal windows
        ' included, is over before F1 closes the screen.
        RunProgram(Sub(d) d.OnForm(Of mFrmプリント範囲)(Sub(f)
                                                             act(d, f)
                                                             d.PressKey(Keys.F1)
                                                         End Sub), mobjDB)
    End Sub

    Private Shared Function fncTexts(ByVal pg As Page) As List(Of String)
        Return pg.Items.Where(Function(it) it.Text IsNot Nothing).Select(Function(it) it.Text).ToList
    End Function

    Private Function fncLog() As String
        ' Reads MT1050.log in the log folder named in the program's settings, as Shift_JIS.
        Return File.ReadAllText(Path.Combine(mobjDB.Xml初期設定.XmlLOG_PATH, "MT1050.log"), Text.Encoding.GetEncoding("Shift_JIS"))
    End Function

    Private Shared Function fncRun(ByVal strCmd As String, ByVal strArgs As String) As String
        ' Returns the tool's stdout decoded as UTF-8.
        Dim psi As New ProcessStartInfo(strCmd, strArgs) With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        Using p As Process = Process.Start(psi)
            Return p.StandardOutput.ReadToEnd
        End Using
    End Function

    <Fact>
    Public Sub F5で店舗ごとの頁のプレビューを出しF1で閉じる()
        If ChildRun(Me) Then Return
        Dim lstPages As List(Of Page) = Nothing
        Dim lstRows As List(Of String()) = Nothing
        Dim strSum As String = Nothing
        subRun(Sub(d, f)
                   ' Queued before F5, which blocks while the preview is open. The step waits
                   ' until the viewer has a document with pages; a missing document counts as
                   ' zero.
                   d.When(Function() OpenForm(Of mFrmRptPrint)() IsNot Nothing AndAlso
                              If(CType(OpenForm(Of mFrmRptPrint)().Controls(0), Viewer.Viewer).Document?.Pages.Count, 0) > 0,
                          Sub()
                              Dim vwr As Viewer.Viewer = CType(OpenForm(Of mFrmRptPrint)().Controls(0), Viewer.Viewer)
                              lstPages = vwr.Document.Pages.ToList
                              ' Totals formatted as the report prints them, one pair per row in
                              ' page order.
                              lstRows = gdtbMain.Rows.Cast(Of DataRow).Select(Function(r) {Format(r("ALL_URKEI_TOTAL"), "####,##0"), Format(r("NOM_KSUU_TOTAL"), "####,##0")}).ToList
                              '店舗1 の12か月の売上(締日は月末)を別に集計
                              Dim dtm As Date = CDate(f.txt日付From.Text)
                              Using cmd As New Npgsql.NpgsqlCommand("SELECT sum(urkei) FROM urtzm WHERE kaisya = 1 AND tenpo = 1 AND uri_date BETWEEN @f AND @t", gobjCommDB.mcnnMate)
                                  ' Sums store 1 from the first day of the month eleven months
                                  ' back to the base date; 2025/03/15 gives 20240401 to 20250315.
                                  cmd.Parameters.AddWithValue("f", CInt(Format(New Date(dtm.Year, dtm.Month, 1).AddMonths(-11), "yyyyMMdd")))
                                  cmd.Parameters.AddWithValue("t", CInt(Format(dtm, "yyyyMMdd")))
                                  strSum = Format(cmd.ExecuteScalar, "####,##0")
                              End Using
                              ' Closing the preview lets F5 return, and subRun's F1 then closes
                              ' the screen.
                              d.PressKey(Keys.F1, vwr)
                          End Sub)
                   d.PressKey(Keys.F5)
               End Sub)
        '見本の店舗 1-3 と店舗合計で 4 頁、店舗名と数字はその頁に
        Assert.Equal(4, lstPages.Count)
        Assert.Equal(lstRows.Count, lstPages.Count)
        Assert.Contains("本店", fncTexts(lstPages(0)))
        Assert.Contains("駅前店", fncTexts(lstPages(1)))
        Assert.Contains("店舗合計", fncTexts(lstPages(3)))
        Assert.Contains(strSum, fncTexts(lstPages(0)))
        For i As Integer = 0 To 3
            Assert.Contains(lstRows(i)(0), fncTexts(lstPages(i)))
            Assert.Contains(lstRows(i)(1), fncTexts(lstPages(i)))
            Assert.Contains("売 上 分 析 表", fncTexts(lstPages(i)))
        Next
        ' The log line must carry the sequence number the run used.
        Assert.Contains("プレビュー ,文書管理連番 :" & Format(mobjDB.mintPrintSEQ_999, "00000000"), fncLog())
    End Sub

    <Fact>
    Public Sub F7で読み戻せるPDFを書く()
        If ChildRun(Me) Then Return
        subRun(Sub(d, f) d.PressKey(Keys.F7))
        ' pdftotext reads the path the program kept in mstrCSV_Write_File_Name and writes layout
        ' text to stdout via '-'.
        Dim strText As String = fncRun("pdftotext", "-layout """ & mobjDB.mstrCSV_Write_File_Name & """ -")
        Assert.Contains("売 上 分 析 表", strText)
        Assert.Contains("駅前店", strText)
        Assert.Contains("店舗合計", strText)
        ' Layout mode keeps the labels and the amount on one line.
        Assert.Matches("全売上 +売上金額 +[0-9,]+", strText)
        Assert.Contains("ＰＤＦ ,文書管理連番 :" & Format(mobjDB.mintPrintSEQ_999, "00000000"), fncLog())
        File.Delete(mobjDB.mstrCSV_Write_File_Name)
    End Sub

    <Fact>
    Public Sub F6で名前のプリンターへダイアログなしで全頁を送る()
        If ChildRun(Me) Then Return
        'cups-pdf の出力先(README: stubs/printer.sh)
        Dim strDirs() As String = {Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF"), "/var/spool/cups-pdf"}
        ' One second back, so a PDF stamped in the starting second still counts.
        Dim dtmStart As Date = Now.AddSeconds(-1)
        Dim strLabel As String = Nothing
        subRun(Sub(d, f)
                   ' Set inside the run before F6, so the immediate print uses this printer and
                   ' header label 11 names it.
                   gstrPrinterNm = "MT1050_PDF"
                   d.PressKey(Keys.F6)
                   strLabel = f.CntHP.mlblHP_NAME(11).Text
               End Sub)
        Assert.Equal("印字：MT1050_PDF", strLabel)
        Assert.Contains("即印字 ,文書管理連番 :" & Format(mobjDB.mintPrintSEQ_999, "00000000"), fncLog())
        Dim strPdf As String = Nothing
        Dim sw As Stopwatch = Stopwatch.StartNew
        ' The print queue writes the PDF on its own, so this polls every 500 ms for up to 60 s for
        ' a newer PDF.
        Do While strPdf Is Nothing AndAlso sw.Elapsed.TotalSeconds < 60
            Threading.Thread.Sleep(500)
            strPdf = strDirs.Where(Function(s) Directory.Exists(s)).SelectMany(Function(s) Directory.GetFiles(s, "*.pdf", SearchOption.AllDirectories)) _
                .FirstOrDefault(Function(s) File.GetLastWriteTime(s) > dtmStart)
        Loop
        Assert.NotNull(strPdf)
        ' Four pages: stores 1..3 and the total.
        Assert.Contains("Pages:           4", fncRun("pdfinfo", """" & strPdf & """"))
    End Sub

    ''' <summary>
    ''' Report fields copied from each record as it is fetched.
    ''' </summary>
    Private Shared ReadOnly C_FIELDS() As String = {"H_TENPO_CD", "H_TENPO_NM", "MEM_PER_012", "MEM_PER_112", "MEM_PER_212", "MEM_AVE_12", "MEM_KTAN_12", "NOM_AVE_12", "NOM_KTAN_12", "MEM_PER_011"}

    '規則: gdtbMain に手で入れた行で帳票を作る(画面の基準日・見出しはプログラムのもの)
    Private Function fncReport(ByVal intTotalPage As Integer, ByVal lstFields As List(Of Dictionary(Of String, String))) As RptMT1050_Out
        Dim rpt As RptMT1050_Out = Nothing
        subRun(Sub(d, f)
                   ' Three identical records for stores 1, 2 and 99999; only month 12 and the
                   ' totals are set.
                   gdtbMain.Rows.Clear()
                   For Each intTenpo As Integer In {1, 2, 99999}
                       Dim r As DataRow = gdtbMain.NewRow
                       r("TENPO") = intTenpo
                       r("MEM_URKEI_12") = 300 : r("MEM_URKEI_TOTAL") = 1200
                       r("MEM_KOSU_12") = 0 : r("MEM_KOSU_TOTAL") = 0
                       r("MEM_KSUU_12") = 4 : r("MEM_KSUU_TOTAL") = 8
                       r("NOM_URKEI_12") = 1000 : r("NOM_KOSU_12") = 3 : r("NOM_KSUU_12") = 0
                       gdtbMain.Rows.Add(r)
                   Next
                   ' Chooses the page-number layout that 頁番号と総頁数 checks.
                   gintIniTotalPage = intTotalPage
                   rpt = New RptMT1050_Out
                   AddHandler rpt.FetchData, Sub(s, e)
                                                 ' FetchData also fires once with EOF set after the
                                                 ' last record; that call is skipped.
                                                 If Not e.EOF Then lstFields.Add(C_FIELDS.ToDictionary(Function(k) k, Function(k) CStr(rpt.Fields(k).Value)))
                                             End Sub
                   ' The report runs within the step, before subRun presses F1.
                   rpt.Run()
               End Sub)
        Return rpt
    End Function

    <Fact>
    Public Sub 構成比と単価は0で割らず店舗合計は別頁()
        If ChildRun(Me) Then Return
        Dim lst As New List(Of Dictionary(Of String, String))
        Dim rpt As RptMT1050_Out = fncReport(0, lst)
        ' One page per record, with the total on its own page.
        Assert.Equal(3, rpt.Document.Pages.Count)
        Assert.Equal("25.00%", lst(0)("MEM_PER_012"))    '300 / 1200
        Assert.Equal("0.00%", lst(0)("MEM_PER_112"))     '点数合計 0
        Assert.Equal("50.00%", lst(0)("MEM_PER_212"))    '4 / 8
        Assert.Equal("0", lst(0)("MEM_AVE_12"))          '点数 0
        Assert.Equal("75", lst(0)("MEM_KTAN_12"))        '300 / 4
        Assert.Equal("333", lst(0)("NOM_AVE_12"))        '1000 / 3
        Assert.Equal("0", lst(0)("NOM_KTAN_12"))         '客数 0
        ' Month 11 was left unset and still yields 0.00%.
        Assert.Equal("0.00%", lst(0)("MEM_PER_011"))
        Assert.Equal("2", lst(1)("H_TENPO_CD"))
        ' The total record prints no code and 店舗合計 as its name, and only on its own page.
        Assert.Equal("", lst(2)("H_TENPO_CD"))
        Assert.Equal("店舗合計", lst(2)("H_TENPO_NM"))
        Assert.Contains("店舗合計", fncTexts(rpt.Document.Pages(2)))
        Assert.DoesNotContain("店舗合計", fncTexts(rpt.Document.Pages(1)))
    End Sub

    '頁番号の欄: 既定は「頁 / 総頁」、gintIniTotalPage = 1 は通し頁だけ(3 頁の 2 頁目)
    <Fact>
    Public Sub 頁番号と総頁数()
        If ChildRun(Me) Then Return
        ' Each case holds gintIniTotalPage, the expected page text, the expected total-page text
        ' and whether '/' prints, all read on page 2 of 3.
        For Each objCase As Object() In {New Object() {0, "2", "3", True}, New Object() {1, Nothing, "2", False}}
            Dim rpt As RptMT1050_Out = fncReport(CInt(objCase(0)), New List(Of Dictionary(Of String, String)))
            Dim ph As Section = rpt.Sections("PageHeader")
            '余白 0.35 インチ(レイアウトの PageSettings)
            Dim fncHeaderText As Func(Of Integer, String) =
                Function(i) rpt.Document.Pages(1).Items.Where(Function(it) Math.Abs(it.X - 0.35 - ph.Controls(i).Left) < 0.001 AndAlso Math.Abs(it.Y - 0.35 - ph.Controls(i).Top) < 0.001) _
                    .Select(Function(it) it.Text).FirstOrDefault
            ' Picks the item on page 2 drawn at the control's position plus the 0.35-inch margin,
            ' within 0.001 inch; Nothing means the control printed no text, as with the page
            ' number in the second case.
            Assert.Equal(objCase(1), fncHeaderText(8))      'txtPage
            Assert.Equal(objCase(2), fncHeaderText(9))      'txtTotalPage
            ' In the second case the total-page box shows the running page 2, and no '/' prints.
            Assert.Equal(objCase(3), fncHeaderText(10) = "/")
            Assert.Equal("頁", fncHeaderText(11))
        Next
    End Sub

End Class
