Imports Frmプリント範囲

''' <summary>F8 ＣＳＶ: 12か月の集計と CSV ファイル。期待値は見本データを SQL で別に集計したもの。</summary>
Public Class CsvTests

    Private mobjDB As TestCommDB
    ''' <summary>
    ''' Read after F8 returns and before F1, since F8 leaves its result message in the footer.
    ''' </summary>
    Private mstrFooter As String
    Private mdtbMain As DataTable
    ''' <summary>
    ''' A new GUID per test instance; the child process builds its own instance, so the path checked
    ''' is the one its own run wrote.
    ''' </summary>
    Private mstrFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".csv")

    '画面に入力して F8、フッターのメッセージを取って F1。F8 は後から呼ぶ(Mono のタイマーは
    '手順の中でメッセージボックスが開いている間は次の手順を進めないため)
    Private Function fncF8(ByVal strDate As String, ByVal strFrom As String, ByVal strTo As String,
                           ByVal blnItem As Boolean, ByVal blnAll As Boolean, Optional ByVal blnCancel As Boolean = False,
                           Optional ByVal blnMsg As Boolean = False) As Driver
        ' With blnCancel the answer is Nothing, so the file choice returns Cancel as if the save
        ' dialog were cancelled.
        mobjDB = New TestCommDB With {.mstrAnswer = If(blnCancel, Nothing, mstrFile)}
        Dim blnDone As Boolean = False
        Return RunProgram(Sub(d)
                              d.OnForm(Of mFrmプリント範囲)(
                                  Sub(f)
                                      f.txt日付From.Text = strDate
                                      f.txt店舗From.Text = strFrom
                                      f.txt店舗To.Text = strTo
                                      f.chk1_1.Checked = blnItem
                                      f.chk1_2.Checked = blnAll
                                      ' F8 is posted so this step ends first; if F8 opens a
                                      ' message box, its modal loop still pumps messages and the
                                      ' driver can run the OnMessage step queued below.
                                      f.BeginInvoke(New Action(Sub()
                                                                   d.PressKey(Keys.F8)
                                                                   mstrFooter = f.CntFP.mcntFPstrMsg
                                                                   mdtbMain = gdtbMain.Copy    'F1 で作り直されるため
                                                                   blnDone = True
                                                               End Sub))
                                  End Sub)
                              If blnMsg Then d.OnMessage()
                              ' Steps run in queue order, so F1 waits for the message step and
                              ' then for F8 to finish.
                              d.When(Function() blnDone, Sub() d.PressKey(Keys.F1))
                          End Sub, mobjDB)
    End Function

    Private Shared Function fncSQL(ByVal strSQL As String, ByVal ParamArray objPara() As Object) As DataTable
        Dim obj As New clsCommDB.mclsCommDB With {.mstrPATH = Application.StartupPath}
        obj.pfc共通開始(Nothing)
        obj.pfcDBOpen()
        Using cmd As New Npgsql.NpgsqlCommand(strSQL, obj.mcnnMate)
            For i As Integer = 0 To objPara.Length - 1
                cmd.Parameters.AddWithValue("p" & i, objPara(i))
            Next
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader())
            obj.mcnnMate.Close()
            Return dt
        End Using
    End Function

    '基準日: 今日の2か月前(12か月目まで見本データがある)
    Private Shared Function fnc基準日() As Date
        ' Uses the database's current_date, not the local clock.
        Return CDate(fncSQL("SELECT current_date").Rows(0)(0)).AddMonths(-2)
    End Function

    Private Shared Function fnc年月(ByVal dtm As Date) As Integer
        ' A month count whose differences cross year ends: December 2024 gives 24300 and January
        ' 2025 gives 24301. C_月別 derives the same count from the yyyyMMdd integer, so @p0 minus it
        ' is the number of months back.
        Return dtm.Year * 12 + dtm.Month
    End Function

    '月差 m (0..11) ごとの売上。締日は月末なので年月度は暦月
    Private Const C_月別 As String =
        "SELECT * FROM (SELECT tenpo, @p0 - (uri_date / 10000 * 12 + uri_date / 100 % 100) AS m, kyaku, kosu, urkei" &
        " FROM urtzm WHERE kaisya = 1 AND tenpo BETWEEN @p1 AND @p2) u WHERE m BETWEEN 0 AND 11"

    <Fact>
    Public Sub F8で店舗ごとと店舗合計の12か月をCSVに書く()
        ' In the parent, ChildRun runs this test in a child process and returns True once it has
        ' passed; only the child runs the body.
        If ChildRun(Me) Then Return
        Dim dtm As Date = fnc基準日()
        fncF8(Format(dtm, "yyyy/MM/dd"), "0", "99999", True, True)
        Assert.Equal(fncMSG(27), mstrFooter)

        '期待値: 店舗(と合計 99999)・月ごとの点数、金額、客数(レシート数)
        Dim dt As DataTable = fncSQL("SELECT coalesce(tenpo, 99999) AS tenpo, m, sum(kosu), sum(urkei), count(*), max(n.tenpo_nm)" &
            " FROM (" & C_月別 & ") x LEFT JOIN tenpo_mst n USING (tenpo) GROUP BY GROUPING SETS ((tenpo, m), (m))", fnc年月(dtm), 0, 99999)
        ' Title, blank line, then a header naming the 12 months oldest first with three columns
        ' each; a March base date starts it at April of the year before.
        Dim lst As New List(Of String) From {"売上分析表(MT1050)", "",
            "店舗,店舗名称," & String.Concat(Enumerable.Range(0, 12).Select(Function(m) dtm.AddMonths(m - 11).Month & "月,,,")) & "合計,,"}
        ' The GROUPING SETS total rows have no store, become 99999 through coalesce, and so sort
        ' last.
        For Each intTenpo As Integer In dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).Distinct.OrderBy(Function(t) t)
            Dim rows = dt.Rows.Cast(Of DataRow).Where(Function(r) CInt(r(0)) = intTenpo)
            Dim str As String = If(intTenpo = 99999, ",店舗合計", intTenpo & "," & rows.First()(5))
            Dim decTotal(2) As Decimal
            ' m counts months back, so going from 11 down to 0 follows the header; a month with no
            ' sales writes zeros.
            For m As Integer = 11 To 0 Step -1
                Dim intM As Integer = m
                Dim row As DataRow = rows.FirstOrDefault(Function(r) CInt(r(1)) = intM)
                For i As Integer = 0 To 2
                    Dim dec As Decimal = If(row Is Nothing, 0D, CDec(row(2 + i)))
                    str &= "," & dec
                    decTotal(i) += dec
                Next
            Next
            lst.Add(str & "," & String.Join(",", decTotal))
        Next
        ' Three heading lines plus four data lines: three stores with sales and the total.
        Assert.Equal(3 + 4, lst.Count)
        Assert.Equal(lst.ToArray, File.ReadAllLines(mstrFile, Text.Encoding.GetEncoding("Shift_JIS")))
        File.Delete(mstrFile)
    End Sub

    <Fact>
    Public Sub 店舗合計の行99999は各店舗の和()
        If ChildRun(Me) Then Return
        fncF8(Format(fnc基準日(), "yyyy/MM/dd"), "1", "3", True, True)
        Dim rowAll As DataRow = mdtbMain.Rows.Find(99999)
        Assert.Equal(4, mdtbMain.Rows.Count)
        For Each col As DataColumn In mdtbMain.Columns
            If col.ColumnName <> "TENPO" Then
                ' For each column but TENPO, the total row equals the sum of the other rows.
                Assert.Equal(mdtbMain.Rows.Cast(Of DataRow).Where(Function(r) r IsNot rowAll).Sum(Function(r) CDec(r(col))), CDec(rowAll(col)))
            End If
        Next
        File.Delete(mstrFile)
    End Sub

    <Fact>
    Public Sub 会員と非会員と会員数を月ごとに分けて集計する()
        If ChildRun(Me) Then Return
        Dim dtm As Date = fnc基準日()
        ' With the total box off, only stores 2 and 3 appear, in ascending order, with no 99999
        ' row.
        fncF8(Format(dtm, "yyyy/MM/dd"), "2", "3", True, False)
        Assert.Equal({2, 3}, mdtbMain.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("TENPO"))))
        For Each row As DataRow In fncSQL("SELECT tenpo, m, kyaku <> 0, sum(kosu), sum(urkei), count(*) FROM (" & C_月別 & ") x GROUP BY 1, 2, 3",
                                          fnc年月(dtm), 2, 3).Rows
            Dim rowMain As DataRow = mdtbMain.Rows.Find(row(0))
            ' kyaku <> 0 picks the MEM_ columns and otherwise NOM_; the month suffix is m + 1, so
            ' the base month (m = 0) is 01 and m = 2 checks, for example, MEM_KOSU_03.
            Dim strCol As String = If(row(2), "MEM_", "NOM_") & "{0}_" & Format(row(1) + 1, "00")
            Assert.Equal({CDec(row(3)), CDec(row(4)), CDec(row(5))}, {"KOSU", "URKEI", "KSUU"}.Select(Function(s) CDec(rowMain(String.Format(strCol, s)))).ToArray)
        Next
        '会員数は月末までの入会、新規は月内の入会
        For Each row As DataRow In fncSQL("SELECT tenpo, m, count(*) FILTER (WHERE d >= 0), count(*) FILTER (WHERE d = 0) FROM" &
                " (SELECT tenpo, m, @p0 - m - (nyukai_date / 10000 * 12 + nyukai_date / 100 % 100) AS d FROM kmf, generate_series(0, 11) m" &
                " WHERE kaisya = 1 AND tenpo BETWEEN 2 AND 3) x GROUP BY 1, 2", fnc年月(dtm)).Rows
            ' Each member is paired with every m in 0..11, and d is how many months before month m
            ' they joined: d >= 0 counts in MEMSUU, d = 0 in NEWMEM. A March 2025 base and a
            ' February 2025 join give d = 1 at m = 0 and d = 0 at m = 1, so NEWMEM_02.
            Dim rowMain As DataRow = mdtbMain.Rows.Find(row(0))
            Assert.Equal({CDec(row(2)), CDec(row(3))}, {"MEMSUU_", "NEWMEM_"}.Select(Function(s) CDec(rowMain(s & Format(row(1) + 1, "00")))).ToArray)
        Next
        Assert.DoesNotContain(File.ReadAllLines(mstrFile, Text.Encoding.GetEncoding("Shift_JIS")), Function(s) s.Contains("店舗合計"))
        File.Delete(mstrFile)
    End Sub

    <Fact>
    Public Sub 売上のない店舗範囲はメッセージ15()
        If ChildRun(Me) Then Return
        ' Store 4 has no sales; blnMsg queues a step that records and closes the message box.
        Dim drv As Driver = fncF8(Format(fnc基準日(), "yyyy/MM/dd"), "4", "4", True, True, blnMsg:=True)
        Assert.Equal({fncMSG(15)}, drv.Messages)
        Assert.Equal(0, mobjDB.mintAsked)
        Assert.False(File.Exists(mstrFile))
    End Sub

    <Fact>
    Public Sub 日付誤りや出力なしはメッセージ17で集計せず_取消は21()
        If ChildRun(Me) Then Return
        Dim str基準日 As String = Format(fnc基準日(), "yyyy/MM/dd")
        ' blnChk sets both output boxes. The cases are an impossible date, then no output chosen,
        ' then a cancelled save dialog.
        For Each c In {New With {.strDate = "2026/13/45", .blnChk = True, .blnCancel = False, .intMsg = 17},
                       New With {.strDate = str基準日, .blnChk = False, .blnCancel = False, .intMsg = 17},
                       New With {.strDate = str基準日, .blnChk = True, .blnCancel = True, .intMsg = 21}}
            Dim drv As Driver = fncF8(c.strDate, "0", "99999", c.blnChk, c.blnChk, c.blnCancel)
            Assert.Equal(fncMSG(c.intMsg), mstrFooter)
            ' Only the cancel case asks for a file, after aggregating all four rows; the other
            ' cases stop before aggregating.
            Assert.Equal(If(c.intMsg = 21, 1, 0), mobjDB.mintAsked)
            Assert.Equal(If(c.intMsg = 21, 4, 0), mdtbMain.Rows.Count)
            ' No OnMessage step is queued, so the message must go to the footer; a message box
            ' would block F8 until the timeout fails the run.
            Assert.Empty(drv.Messages)
            Assert.False(File.Exists(mstrFile))
        Next
    End Sub

End Class
