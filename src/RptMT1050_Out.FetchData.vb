Partial Public Class RptMT1050_Out
    Inherits DataDynamics.ActiveReports.ActiveReport

    '帳票イベント

    Private Sub RptMT1050_Out_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

        ' gdtbMain is the shared table from the main module. Because it is created with New,
        ' Columns.Count returns 0 rather than failing when no columns have been added yet.
        Dim iColCnt As Integer = gdtbMain.Columns.Count '総列数を格納
        Dim intNum As Integer = 0

        '一覧表
        '変数iが最大明細行数を超えた場合はEOFをTrueに設定する
        If mintI > mintDitailMax - 1 Then
            ' Setting EOF to True ends the detail section. mintI is a zero-based row index, so
            ' with mintDitailMax at 3, rows 0 to 2 print and the fourth call stops here before any
            ' field is touched.
            eArgs.EOF = True
            ' Returning here skips the increment and the progress update at the end. mintI stays
            ' at mintDitailMax, and every later call ends the same way until mintI is set below
            ' mintDitailMax again.
            Exit Sub
        End If


        ' mintDitailMax must not be larger than the row count of gdtbMain. If it is, Rows(mintI)
        ' raises an exception before the EOF test can stop the report.
        mRow_Main = gdtbMain.Rows(mintI)

        'テキスト・フィールド毎の設定を行う

        'タイトル
        Me.Fields("TITLE").Value = gHeaderTitle

        '一覧表
        'テキスト・フィールド毎の設定を行う

        '明細表示

        If CInt(mRow_Main.Item("TENPO")) = 99999 Then
            'ヘッダー

            Me.Fields("H_TENPO_CD").Value = ""  '店舗コード編集
            ' A row whose TENPO is 99999 is the store-total row. Its code column is blanked and
            ' the fixed label is shown instead of a looked-up name. TENPO must convert with CInt,
            ' or this test throws before the store fields are filled.
            Me.Fields("H_TENPO_NM").Value = "店舗合計"

        Else
            '明細

            Me.Fields("H_TENPO_CD").Value = Format(mRow_Main.Item("TENPO"), "####0") '店舗コード編集

            ' An empty string from fncTenpo_Nm_Get means no name was found for the code. In that
            ' case message 87 is fetched and shown in place of a store name.
            If gFrmﾌﾟﾘﾝﾄ範囲.fncTenpo_Nm_Get(CInt(mRow_Main.Item("TENPO"))) = "" Then
                ' gobjCommDB is the single shared instance from the main module, so mstrMsg_1
                ' holds whatever the latest FncGET_MSG call on that object stored. When no
                ' assignment happens, H_TENPO_NM keeps the value written for an earlier row,
                ' because a field's Value changes only when it is assigned.
                With gobjCommDB
                    ' When FncGET_MSG returns False, H_TENPO_NM is not assigned in this call at
                    ' all.
                    If .FncGET_MSG(87, 87) = True Then
                        ' mstrMsg_1 is read only after FncGET_MSG has returned True.
                        Me.Fields("H_TENPO_NM").Value = .mstrMsg_1
                    End If
                End With
            Else
                ' fncTenpo_Nm_Get is called a second time with the same code. It must return the
                ' same non-empty name as the call in the test, or the printed name can differ from
                ' the one that was checked.
                Me.Fields("H_TENPO_NM").Value = gFrmﾌﾟﾘﾝﾄ範囲.fncTenpo_Nm_Get(CInt(mRow_Main.Item("TENPO")))
            End If
        End If

        ' The ALL values are printed as stored, with no derived shares or averages. "####,##0"
        ' groups thousands and shows no decimals, so 1234567 prints "1,234,567" and 0 prints "0".
        Me.Fields("ALL_URKEI_12").Value = Format(mRow_Main.Item("ALL_URKEI_12"), "####,##0")
        ' A negative stored value keeps the grouping and gains a leading minus, so -1500 prints
        ' "-1,500".
        Me.Fields("ALL_KOSU_12").Value = Format(mRow_Main.Item("ALL_KOSU_12"), "####,##0")
        Me.Fields("ALL_KSUU_12").Value = Format(mRow_Main.Item("ALL_KSUU_12"), "####,##0")
        ' Months are written from 12 down to 01. Each field is set on its own, so the order of
        ' these writes has no effect on the printed row.
        Me.Fields("ALL_URKEI_11").Value = Format(mRow_Main.Item("ALL_URKEI_11"), "####,##0")
        Me.Fields("ALL_KOSU_11").Value = Format(mRow_Main.Item("ALL_KOSU_11"), "####,##0")
        Me.Fields("ALL_KSUU_11").Value = Format(mRow_Main.Item("ALL_KSUU_11"), "####,##0")
        ' The pattern has no decimal places, so a stored fraction is rounded to a whole number
        ' when printed: 1234.6 prints "1,235".
        Me.Fields("ALL_URKEI_10").Value = Format(mRow_Main.Item("ALL_URKEI_10"), "####,##0")
        Me.Fields("ALL_KOSU_10").Value = Format(mRow_Main.Item("ALL_KOSU_10"), "####,##0")
        Me.Fields("ALL_KSUU_10").Value = Format(mRow_Main.Item("ALL_KSUU_10"), "####,##0")
        Me.Fields("ALL_URKEI_09").Value = Format(mRow_Main.Item("ALL_URKEI_09"), "####,##0")
        Me.Fields("ALL_KOSU_09").Value = Format(mRow_Main.Item("ALL_KOSU_09"), "####,##0")
        Me.Fields("ALL_KSUU_09").Value = Format(mRow_Main.Item("ALL_KSUU_09"), "####,##0")
        ' The # placeholders do not cap the width. Extra digits still print, with a separator
        ' every three, so 12345678 prints "12,345,678".
        Me.Fields("ALL_URKEI_08").Value = Format(mRow_Main.Item("ALL_URKEI_08"), "####,##0")
        Me.Fields("ALL_KOSU_08").Value = Format(mRow_Main.Item("ALL_KOSU_08"), "####,##0")
        Me.Fields("ALL_KSUU_08").Value = Format(mRow_Main.Item("ALL_KSUU_08"), "####,##0")
        Me.Fields("ALL_URKEI_07").Value = Format(mRow_Main.Item("ALL_URKEI_07"), "####,##0")
        Me.Fields("ALL_KOSU_07").Value = Format(mRow_Main.Item("ALL_KOSU_07"), "####,##0")
        Me.Fields("ALL_KSUU_07").Value = Format(mRow_Main.Item("ALL_KSUU_07"), "####,##0")
        Me.Fields("ALL_URKEI_06").Value = Format(mRow_Main.Item("ALL_URKEI_06"), "####,##0")
        Me.Fields("ALL_KOSU_06").Value = Format(mRow_Main.Item("ALL_KOSU_06"), "####,##0")
        Me.Fields("ALL_KSUU_06").Value = Format(mRow_Main.Item("ALL_KSUU_06"), "####,##0")
        Me.Fields("ALL_URKEI_05").Value = Format(mRow_Main.Item("ALL_URKEI_05"), "####,##0")
        Me.Fields("ALL_KOSU_05").Value = Format(mRow_Main.Item("ALL_KOSU_05"), "####,##0")
        Me.Fields("ALL_KSUU_05").Value = Format(mRow_Main.Item("ALL_KSUU_05"), "####,##0")
        Me.Fields("ALL_URKEI_04").Value = Format(mRow_Main.Item("ALL_URKEI_04"), "####,##0")
        Me.Fields("ALL_KOSU_04").Value = Format(mRow_Main.Item("ALL_KOSU_04"), "####,##0")
        Me.Fields("ALL_KSUU_04").Value = Format(mRow_Main.Item("ALL_KSUU_04"), "####,##0")
        Me.Fields("ALL_URKEI_03").Value = Format(mRow_Main.Item("ALL_URKEI_03"), "####,##0")
        Me.Fields("ALL_KOSU_03").Value = Format(mRow_Main.Item("ALL_KOSU_03"), "####,##0")
        Me.Fields("ALL_KSUU_03").Value = Format(mRow_Main.Item("ALL_KSUU_03"), "####,##0")
        Me.Fields("ALL_URKEI_02").Value = Format(mRow_Main.Item("ALL_URKEI_02"), "####,##0")
        Me.Fields("ALL_KOSU_02").Value = Format(mRow_Main.Item("ALL_KOSU_02"), "####,##0")
        Me.Fields("ALL_KSUU_02").Value = Format(mRow_Main.Item("ALL_KSUU_02"), "####,##0")
        ' Month 01 is written last in the ALL section. The ALL section derives nothing, so no CDec
        ' test applies to these cells.
        Me.Fields("ALL_URKEI_01").Value = Format(mRow_Main.Item("ALL_URKEI_01"), "####,##0")
        Me.Fields("ALL_KOSU_01").Value = Format(mRow_Main.Item("ALL_KOSU_01"), "####,##0")
        Me.Fields("ALL_KSUU_01").Value = Format(mRow_Main.Item("ALL_KSUU_01"), "####,##0")
        ' The TOTAL columns are read from the row, not summed here. The printed total matches the
        ' twelve months only if the data table holds it that way.
        Me.Fields("ALL_URKEI_TOTAL").Value = Format(mRow_Main.Item("ALL_URKEI_TOTAL"), "####,##0")
        ' The item and customer totals are stored values too. The derived MEM and NOM totals
        ' further down divide by their own TOTAL columns, never by these ALL totals.
        Me.Fields("ALL_KOSU_TOTAL").Value = Format(mRow_Main.Item("ALL_KOSU_TOTAL"), "####,##0")
        Me.Fields("ALL_KSUU_TOTAL").Value = Format(mRow_Main.Item("ALL_KSUU_TOTAL"), "####,##0")
        ' Each member month adds five derived fields after the three stored values: three shares
        ' and two averages. The shares divide by the member year totals, so the twelve PER_0
        ' shares add up to about 100% only when MEM_URKEI_TOTAL equals the sum of the twelve
        ' monthly values.
        Me.Fields("MEM_URKEI_12").Value = Format(mRow_Main.Item("MEM_URKEI_12"), "####,##0")
        ' MEM_KOSU_12 is printed here and is also the divisor of MEM_AVE_12 below, so the printed
        ' count and the average come from the same cell.
        Me.Fields("MEM_KOSU_12").Value = Format(mRow_Main.Item("MEM_KOSU_12"), "####,##0")
        ' MEM_KSUU_12 is likewise the divisor of MEM_KTAN_12 below.
        Me.Fields("MEM_KSUU_12").Value = Format(mRow_Main.Item("MEM_KSUU_12"), "####,##0")

        ' The zero check is needed because Decimal division by zero throws DivideByZeroException
        ' and would halt the whole report. A zero member sales total prints "0.00%" for the share.
        ' CDec raises InvalidCastException on DBNull, so every column read with CDec here must
        ' hold a number.
        If CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) = 0 Then
            ' The zero case assigns an explicit "0.00%" rather than skipping the field. Because a
            ' field's Value changes only when assigned, this stops the share from showing the
            ' previous row's value.
            Me.Fields("MEM_PER_012").Value = Format(0, "#0.00%")
        Else
            ' "#0.00%" multiplies by 100 and keeps two decimals. For example, MEM_URKEI_12 of
            ' 120,000 over MEM_URKEI_TOTAL of 1,000,000 gives 0.12 and prints "12.00%". This is
            ' the month's part of the member year total, not the member part of all customers.
            Me.Fields("MEM_PER_012").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_12")) / CDec(mRow_Main.Item("MEM_URKEI_TOTAL")), "#0.00%")
        End If
        ' PER_1 divides KOSU by MEM_KOSU_TOTAL, and PER_2 divides KSUU by MEM_KSUU_TOTAL. Each
        ' guard checks its own divisor, so one zero total does not blank the other shares.
        If CDec(mRow_Main.Item("MEM_KOSU_TOTAL")) = 0 Then
            ' Only the divisor is tested. A zero MEM_KOSU_TOTAL gives "0.00%" even when
            ' MEM_KOSU_12 is not zero.
            Me.Fields("MEM_PER_112").Value = Format(0, "#0.00%")
        Else
            ' Decimal division keeps the fraction until Format rounds it. For example, a month
            ' KOSU of 1 over a total of 3 gives 0.3333 and prints "33.33%".
            Me.Fields("MEM_PER_112").Value = Format(CDec(mRow_Main.Item("MEM_KOSU_12")) / CDec(mRow_Main.Item("MEM_KOSU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_212").Value = Format(0, "#0.00%")
        Else
            ' For example, MEM_KSUU_12 of 45 over MEM_KSUU_TOTAL of 600 gives 0.075 and prints
            ' "7.50%".
            Me.Fields("MEM_PER_212").Value = Format(CDec(mRow_Main.Item("MEM_KSUU_12")) / CDec(mRow_Main.Item("MEM_KSUU_TOTAL")), "#0.00%")
        End If
        ' AVE is member sales over KOSU for the same month, printed as a whole number. For
        ' example, 10,000 / 3 = 3,333.33 prints "3,333". A month with zero KOSU prints "0" rather
        ' than dividing.
        If CDec(mRow_Main.Item("MEM_KOSU_12")) = 0 Then
            ' Only KOSU is tested. A month with sales but zero KOSU prints "0" for the average,
            ' not the sales amount.
            Me.Fields("MEM_AVE_12").Value = Format(0, "####,##0")
        Else
            ' The quotient is a Decimal with many fractional digits. "####,##0" rounds it only
            ' when formatting, so the rounded figure exists only as the printed text.
            Me.Fields("MEM_AVE_12").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_12")) / CDec(mRow_Main.Item("MEM_KOSU_12")), "####,##0")
        End If
        ' KTAN is member sales over KSUU for the month. For example, 50,000 / 20 = 2,500 prints
        ' "2,500". A zero KSUU prints "0".
        If CDec(mRow_Main.Item("MEM_KSUU_12")) = 0 Then
            ' The KTAN guard tests KSUU, not KOSU. A month can therefore print a real KTAN while
            ' its AVE shows "0", and the reverse.
            Me.Fields("MEM_KTAN_12").Value = Format(0, "####,##0")
        Else
            ' For example, 20,000 over 3 customers gives 6,666.67 and prints "6,667".
            Me.Fields("MEM_KTAN_12").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_12")) / CDec(mRow_Main.Item("MEM_KSUU_12")), "####,##0")
        End If
        ' From here on, each month repeats the month 12 block with only the suffix changed. A
        ' derived field added to one month has to be added to every month block and to the TOTAL
        ' block, or its columns will not line up.
        Me.Fields("MEM_URKEI_11").Value = Format(mRow_Main.Item("MEM_URKEI_11"), "####,##0")
        Me.Fields("MEM_KOSU_11").Value = Format(mRow_Main.Item("MEM_KOSU_11"), "####,##0")
        Me.Fields("MEM_KSUU_11").Value = Format(mRow_Main.Item("MEM_KSUU_11"), "####,##0")

        ' Month 11 divides by the same year totals as month 12; only the numerator changes. The
        ' remaining months down to 01 repeat this pattern.
        If CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_011").Value = Format(0, "#0.00%")
        Else
            ' The guard tests only for exactly zero, so a negative total still divides. For
            ' example, -500 over -1,000 gives 0.5 and prints "50.00%".
            Me.Fields("MEM_PER_011").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_11")) / CDec(mRow_Main.Item("MEM_URKEI_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_111").Value = Format(0, "#0.00%")
        Else
            ' Shares are not capped. If MEM_KOSU_11 exceeds MEM_KOSU_TOTAL, say 150 over 100, the
            ' field prints "150.00%".
            Me.Fields("MEM_PER_111").Value = Format(CDec(mRow_Main.Item("MEM_KOSU_11")) / CDec(mRow_Main.Item("MEM_KOSU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_211").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_211").Value = Format(CDec(mRow_Main.Item("MEM_KSUU_11")) / CDec(mRow_Main.Item("MEM_KSUU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_11")) = 0 Then
            Me.Fields("MEM_AVE_11").Value = Format(0, "####,##0")
        Else
            ' AVE divides by the month's own KOSU, not by the year total, so each month's average
            ' stands on its own.
            Me.Fields("MEM_AVE_11").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_11")) / CDec(mRow_Main.Item("MEM_KOSU_11")), "####,##0")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_11")) = 0 Then
            Me.Fields("MEM_KTAN_11").Value = Format(0, "####,##0")
        Else
            Me.Fields("MEM_KTAN_11").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_11")) / CDec(mRow_Main.Item("MEM_KSUU_11")), "####,##0")
        End If
        Me.Fields("MEM_URKEI_10").Value = Format(mRow_Main.Item("MEM_URKEI_10"), "####,##0")
        Me.Fields("MEM_KOSU_10").Value = Format(mRow_Main.Item("MEM_KOSU_10"), "####,##0")
        Me.Fields("MEM_KSUU_10").Value = Format(mRow_Main.Item("MEM_KSUU_10"), "####,##0")

        If CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_010").Value = Format(0, "#0.00%")
        Else
            ' A negative month value gives a negative share. For example, -20,000 over 400,000
            ' prints "-5.00%".
            Me.Fields("MEM_PER_010").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_10")) / CDec(mRow_Main.Item("MEM_URKEI_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_110").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_110").Value = Format(CDec(mRow_Main.Item("MEM_KOSU_10")) / CDec(mRow_Main.Item("MEM_KOSU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_210").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_210").Value = Format(CDec(mRow_Main.Item("MEM_KSUU_10")) / CDec(mRow_Main.Item("MEM_KSUU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_10")) = 0 Then
            Me.Fields("MEM_AVE_10").Value = Format(0, "####,##0")
        Else
            ' Every CDec call converts the cell again from mRow_Main. The same cell is converted
            ' once in the test and again in the division, and both give the same value.
            Me.Fields("MEM_AVE_10").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_10")) / CDec(mRow_Main.Item("MEM_KOSU_10")), "####,##0")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_10")) = 0 Then
            Me.Fields("MEM_KTAN_10").Value = Format(0, "####,##0")
        Else
            Me.Fields("MEM_KTAN_10").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_10")) / CDec(mRow_Main.Item("MEM_KSUU_10")), "####,##0")
        End If
        Me.Fields("MEM_URKEI_09").Value = Format(mRow_Main.Item("MEM_URKEI_09"), "####,##0")
        Me.Fields("MEM_KOSU_09").Value = Format(mRow_Main.Item("MEM_KOSU_09"), "####,##0")
        Me.Fields("MEM_KSUU_09").Value = Format(mRow_Main.Item("MEM_KSUU_09"), "####,##0")

        If CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_009").Value = Format(0, "#0.00%")
        Else
            ' For example, MEM_URKEI_09 of 250,000 over MEM_URKEI_TOTAL of 2,000,000 gives 0.125
            ' and prints "12.50%".
            Me.Fields("MEM_PER_009").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_09")) / CDec(mRow_Main.Item("MEM_URKEI_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_109").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_109").Value = Format(CDec(mRow_Main.Item("MEM_KOSU_09")) / CDec(mRow_Main.Item("MEM_KOSU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_209").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_209").Value = Format(CDec(mRow_Main.Item("MEM_KSUU_09")) / CDec(mRow_Main.Item("MEM_KSUU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_09")) = 0 Then
            Me.Fields("MEM_AVE_09").Value = Format(0, "####,##0")
        Else
            ' Month 09's average uses only MEM_URKEI_09 and MEM_KOSU_09. For example, sales of
            ' 4,500 over a KOSU of 6 prints "750".
            Me.Fields("MEM_AVE_09").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_09")) / CDec(mRow_Main.Item("MEM_KOSU_09")), "####,##0")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_09")) = 0 Then
            Me.Fields("MEM_KTAN_09").Value = Format(0, "####,##0")
        Else
            Me.Fields("MEM_KTAN_09").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_09")) / CDec(mRow_Main.Item("MEM_KSUU_09")), "####,##0")
        End If
        Me.Fields("MEM_URKEI_08").Value = Format(mRow_Main.Item("MEM_URKEI_08"), "####,##0")
        Me.Fields("MEM_KOSU_08").Value = Format(mRow_Main.Item("MEM_KOSU_08"), "####,##0")
        Me.Fields("MEM_KSUU_08").Value = Format(mRow_Main.Item("MEM_KSUU_08"), "####,##0")

        If CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_008").Value = Format(0, "#0.00%")
        Else
            ' Every month's PER_0 share divides by the same MEM_URKEI_TOTAL. The shares therefore
            ' change together when only the total is corrected in the data.
            Me.Fields("MEM_PER_008").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_08")) / CDec(mRow_Main.Item("MEM_URKEI_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_108").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_108").Value = Format(CDec(mRow_Main.Item("MEM_KOSU_08")) / CDec(mRow_Main.Item("MEM_KOSU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_208").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_208").Value = Format(CDec(mRow_Main.Item("MEM_KSUU_08")) / CDec(mRow_Main.Item("MEM_KSUU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_08")) = 0 Then
            Me.Fields("MEM_AVE_08").Value = Format(0, "####,##0")
        Else
            Me.Fields("MEM_AVE_08").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_08")) / CDec(mRow_Main.Item("MEM_KOSU_08")), "####,##0")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_08")) = 0 Then
            Me.Fields("MEM_KTAN_08").Value = Format(0, "####,##0")
        Else
            ' For example, 36,000 over 12 customers gives 3,000 and prints "3,000".
            Me.Fields("MEM_KTAN_08").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_08")) / CDec(mRow_Main.Item("MEM_KSUU_08")), "####,##0")
        End If
        Me.Fields("MEM_URKEI_07").Value = Format(mRow_Main.Item("MEM_URKEI_07"), "####,##0")
        Me.Fields("MEM_KOSU_07").Value = Format(mRow_Main.Item("MEM_KOSU_07"), "####,##0")
        Me.Fields("MEM_KSUU_07").Value = Format(mRow_Main.Item("MEM_KSUU_07"), "####,##0")

        If CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_007").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_007").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_07")) / CDec(mRow_Main.Item("MEM_URKEI_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_107").Value = Format(0, "#0.00%")
        Else
            ' The KOSU share for month 07 follows the same rule as the other months: MEM_KOSU_07
            ' over MEM_KOSU_TOTAL, or "0.00%" when that total is zero.
            Me.Fields("MEM_PER_107").Value = Format(CDec(mRow_Main.Item("MEM_KOSU_07")) / CDec(mRow_Main.Item("MEM_KOSU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_207").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_207").Value = Format(CDec(mRow_Main.Item("MEM_KSUU_07")) / CDec(mRow_Main.Item("MEM_KSUU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_07")) = 0 Then
            Me.Fields("MEM_AVE_07").Value = Format(0, "####,##0")
        Else
            Me.Fields("MEM_AVE_07").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_07")) / CDec(mRow_Main.Item("MEM_KOSU_07")), "####,##0")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_07")) = 0 Then
            Me.Fields("MEM_KTAN_07").Value = Format(0, "####,##0")
        Else
            Me.Fields("MEM_KTAN_07").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_07")) / CDec(mRow_Main.Item("MEM_KSUU_07")), "####,##0")
        End If
        Me.Fields("MEM_URKEI_06").Value = Format(mRow_Main.Item("MEM_URKEI_06"), "####,##0")
        Me.Fields("MEM_KOSU_06").Value = Format(mRow_Main.Item("MEM_KOSU_06"), "####,##0")
        Me.Fields("MEM_KSUU_06").Value = Format(mRow_Main.Item("MEM_KSUU_06"), "####,##0")

        If CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_006").Value = Format(0, "#0.00%")
        Else
            ' For example, MEM_URKEI_06 of 1 over a total of 8 gives 0.125 and prints "12.50%".
            ' Two decimal places are printed even when the second one is 0.
            Me.Fields("MEM_PER_006").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_06")) / CDec(mRow_Main.Item("MEM_URKEI_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_106").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_106").Value = Format(CDec(mRow_Main.Item("MEM_KOSU_06")) / CDec(mRow_Main.Item("MEM_KOSU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_206").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_206").Value = Format(CDec(mRow_Main.Item("MEM_KSUU_06")) / CDec(mRow_Main.Item("MEM_KSUU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_06")) = 0 Then
            Me.Fields("MEM_AVE_06").Value = Format(0, "####,##0")
        Else
            ' A negative KOSU still divides, because only zero is guarded. For example, 3,000 over
            ' -2 prints "-1,500".
            Me.Fields("MEM_AVE_06").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_06")) / CDec(mRow_Main.Item("MEM_KOSU_06")), "####,##0")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_06")) = 0 Then
            Me.Fields("MEM_KTAN_06").Value = Format(0, "####,##0")
        Else
            Me.Fields("MEM_KTAN_06").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_06")) / CDec(mRow_Main.Item("MEM_KSUU_06")), "####,##0")
        End If
        Me.Fields("MEM_URKEI_05").Value = Format(mRow_Main.Item("MEM_URKEI_05"), "####,##0")
        Me.Fields("MEM_KOSU_05").Value = Format(mRow_Main.Item("MEM_KOSU_05"), "####,##0")
        Me.Fields("MEM_KSUU_05").Value = Format(mRow_Main.Item("MEM_KSUU_05"), "####,##0")

        If CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_005").Value = Format(0, "#0.00%")
        Else
            ' A month with zero sales but a nonzero total takes the division path and prints
            ' "0.00%", the same text as the zero-total branch.
            Me.Fields("MEM_PER_005").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_05")) / CDec(mRow_Main.Item("MEM_URKEI_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_105").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_105").Value = Format(CDec(mRow_Main.Item("MEM_KOSU_05")) / CDec(mRow_Main.Item("MEM_KOSU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_205").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_205").Value = Format(CDec(mRow_Main.Item("MEM_KSUU_05")) / CDec(mRow_Main.Item("MEM_KSUU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_05")) = 0 Then
            Me.Fields("MEM_AVE_05").Value = Format(0, "####,##0")
        Else
            ' For example, 7,000 over a KOSU of 8 gives 875 and prints "875".
            Me.Fields("MEM_AVE_05").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_05")) / CDec(mRow_Main.Item("MEM_KOSU_05")), "####,##0")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_05")) = 0 Then
            Me.Fields("MEM_KTAN_05").Value = Format(0, "####,##0")
        Else
            Me.Fields("MEM_KTAN_05").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_05")) / CDec(mRow_Main.Item("MEM_KSUU_05")), "####,##0")
        End If
        Me.Fields("MEM_URKEI_04").Value = Format(mRow_Main.Item("MEM_URKEI_04"), "####,##0")
        Me.Fields("MEM_KOSU_04").Value = Format(mRow_Main.Item("MEM_KOSU_04"), "####,##0")
        Me.Fields("MEM_KSUU_04").Value = Format(mRow_Main.Item("MEM_KSUU_04"), "####,##0")

        If CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_004").Value = Format(0, "#0.00%")
        Else
            ' For example, 300,000 over 900,000 gives 0.3333 and prints "33.33%".
            Me.Fields("MEM_PER_004").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_04")) / CDec(mRow_Main.Item("MEM_URKEI_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_104").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_104").Value = Format(CDec(mRow_Main.Item("MEM_KOSU_04")) / CDec(mRow_Main.Item("MEM_KOSU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_204").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_204").Value = Format(CDec(mRow_Main.Item("MEM_KSUU_04")) / CDec(mRow_Main.Item("MEM_KSUU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_04")) = 0 Then
            Me.Fields("MEM_AVE_04").Value = Format(0, "####,##0")
        Else
            ' If AVE or KTAN is changed to show decimals, both the zero branch and the division
            ' branch need the new pattern. Otherwise the zero case prints in the old style.
            Me.Fields("MEM_AVE_04").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_04")) / CDec(mRow_Main.Item("MEM_KOSU_04")), "####,##0")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_04")) = 0 Then
            Me.Fields("MEM_KTAN_04").Value = Format(0, "####,##0")
        Else
            Me.Fields("MEM_KTAN_04").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_04")) / CDec(mRow_Main.Item("MEM_KSUU_04")), "####,##0")
        End If
        Me.Fields("MEM_URKEI_03").Value = Format(mRow_Main.Item("MEM_URKEI_03"), "####,##0")
        Me.Fields("MEM_KOSU_03").Value = Format(mRow_Main.Item("MEM_KOSU_03"), "####,##0")
        Me.Fields("MEM_KSUU_03").Value = Format(mRow_Main.Item("MEM_KSUU_03"), "####,##0")


        If CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_003").Value = Format(0, "#0.00%")
        Else
            ' For example, MEM_URKEI_03 equal to MEM_URKEI_TOTAL, with all other months zero,
            ' prints "100.00%" for month 03 and "0.00%" for every other month.
            Me.Fields("MEM_PER_003").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_03")) / CDec(mRow_Main.Item("MEM_URKEI_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_103").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_103").Value = Format(CDec(mRow_Main.Item("MEM_KOSU_03")) / CDec(mRow_Main.Item("MEM_KOSU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_203").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_203").Value = Format(CDec(mRow_Main.Item("MEM_KSUU_03")) / CDec(mRow_Main.Item("MEM_KSUU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_03")) = 0 Then
            Me.Fields("MEM_AVE_03").Value = Format(0, "####,##0")
        Else
            ' For example, 12,345 over a KOSU of 10 gives 1,234.5 and prints as a whole number
            ' with thousands grouping.
            Me.Fields("MEM_AVE_03").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_03")) / CDec(mRow_Main.Item("MEM_KOSU_03")), "####,##0")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_03")) = 0 Then
            Me.Fields("MEM_KTAN_03").Value = Format(0, "####,##0")
        Else
            Me.Fields("MEM_KTAN_03").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_03")) / CDec(mRow_Main.Item("MEM_KSUU_03")), "####,##0")
        End If
        Me.Fields("MEM_URKEI_02").Value = Format(mRow_Main.Item("MEM_URKEI_02"), "####,##0")
        Me.Fields("MEM_KOSU_02").Value = Format(mRow_Main.Item("MEM_KOSU_02"), "####,##0")
        Me.Fields("MEM_KSUU_02").Value = Format(mRow_Main.Item("MEM_KSUU_02"), "####,##0")

        If CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_002").Value = Format(0, "#0.00%")
        Else
            ' Like every other month, month 02 uses the year total as its divisor, never the
            ' previous month's value.
            Me.Fields("MEM_PER_002").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_02")) / CDec(mRow_Main.Item("MEM_URKEI_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_102").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_102").Value = Format(CDec(mRow_Main.Item("MEM_KOSU_02")) / CDec(mRow_Main.Item("MEM_KOSU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_202").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_202").Value = Format(CDec(mRow_Main.Item("MEM_KSUU_02")) / CDec(mRow_Main.Item("MEM_KSUU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_02")) = 0 Then
            Me.Fields("MEM_AVE_02").Value = Format(0, "####,##0")
        Else
            ' The average is derived from the row's own cells. If a cell is a string such as
            ' "abc", CDec throws and the report stops on this row.
            Me.Fields("MEM_AVE_02").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_02")) / CDec(mRow_Main.Item("MEM_KOSU_02")), "####,##0")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_02")) = 0 Then
            Me.Fields("MEM_KTAN_02").Value = Format(0, "####,##0")
        Else
            Me.Fields("MEM_KTAN_02").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_02")) / CDec(mRow_Main.Item("MEM_KSUU_02")), "####,##0")
        End If
        Me.Fields("MEM_URKEI_01").Value = Format(mRow_Main.Item("MEM_URKEI_01"), "####,##0")
        Me.Fields("MEM_KOSU_01").Value = Format(mRow_Main.Item("MEM_KOSU_01"), "####,##0")
        Me.Fields("MEM_KSUU_01").Value = Format(mRow_Main.Item("MEM_KSUU_01"), "####,##0")

        If CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_001").Value = Format(0, "#0.00%")
        Else
            ' Each share is rounded to two decimals on its own, so the twelve shares need not add
            ' up to exactly 100.00%. For example, a total split into three equal months prints
            ' "33.33%" three times, which sums to 99.99%.
            Me.Fields("MEM_PER_001").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_01")) / CDec(mRow_Main.Item("MEM_URKEI_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_101").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_101").Value = Format(CDec(mRow_Main.Item("MEM_KOSU_01")) / CDec(mRow_Main.Item("MEM_KOSU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_201").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_201").Value = Format(CDec(mRow_Main.Item("MEM_KSUU_01")) / CDec(mRow_Main.Item("MEM_KSUU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_01")) = 0 Then
            Me.Fields("MEM_AVE_01").Value = Format(0, "####,##0")
        Else
            ' Month 01 is the last member month filled. After it, every monthly MEM field has been
            ' assigned for this row.
            Me.Fields("MEM_AVE_01").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_01")) / CDec(mRow_Main.Item("MEM_KOSU_01")), "####,##0")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_01")) = 0 Then
            Me.Fields("MEM_KTAN_01").Value = Format(0, "####,##0")
        Else
            ' For example, 90,000 over 40 customers gives 2,250 and prints "2,250".
            Me.Fields("MEM_KTAN_01").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_01")) / CDec(mRow_Main.Item("MEM_KSUU_01")), "####,##0")
        End If
        ' The member totals are printed as stored. The derived total fields below use these same
        ' values as their divisors.
        Me.Fields("MEM_URKEI_TOTAL").Value = Format(mRow_Main.Item("MEM_URKEI_TOTAL"), "####,##0")
        ' This printed total is also the divisor of MEM_PER_1_TOTAL and MEM_AVE_TOTAL below, so
        ' the printed figure and the derived ones come from the same cell.
        Me.Fields("MEM_KOSU_TOTAL").Value = Format(mRow_Main.Item("MEM_KOSU_TOTAL"), "####,##0")
        Me.Fields("MEM_KSUU_TOTAL").Value = Format(mRow_Main.Item("MEM_KSUU_TOTAL"), "####,##0")

        If CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) = 0 Then
            ' A zero MEM_URKEI_TOTAL prints "0.00%" here, matching the zero branch used by every
            ' monthly PER_0 share.
            Me.Fields("MEM_PER_0_TOTAL").Value = Format(0, "#0.00%")
        Else
            ' The total divided by itself is always "100.00%" when the total is not zero, and
            ' "0.00%" when it is zero. The share in the total column is therefore fixed by the
            ' zero check alone.
            Me.Fields("MEM_PER_0_TOTAL").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) / CDec(mRow_Main.Item("MEM_URKEI_TOTAL")), "#0.00%")
        End If
        ' The same rule holds for KOSU and KSUU: MEM_PER_1_TOTAL and MEM_PER_2_TOTAL can only be
        ' "100.00%" or "0.00%".
        If CDec(mRow_Main.Item("MEM_KOSU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_1_TOTAL").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_1_TOTAL").Value = Format(CDec(mRow_Main.Item("MEM_KOSU_TOTAL")) / CDec(mRow_Main.Item("MEM_KOSU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_TOTAL")) = 0 Then
            Me.Fields("MEM_PER_2_TOTAL").Value = Format(0, "#0.00%")
        Else
            Me.Fields("MEM_PER_2_TOTAL").Value = Format(CDec(mRow_Main.Item("MEM_KSUU_TOTAL")) / CDec(mRow_Main.Item("MEM_KSUU_TOTAL")), "#0.00%")
        End If
        If CDec(mRow_Main.Item("MEM_KOSU_TOTAL")) = 0 Then
            ' A zero MEM_KOSU_TOTAL makes the total AVE print "0" even when MEM_URKEI_TOTAL is not
            ' zero.
            Me.Fields("MEM_AVE_TOTAL").Value = Format(0, "####,##0")
        Else
            ' The total AVE is computed from the totals, not as a mean of the monthly AVE values.
            ' For example, months of 100 / 1 and 900 / 3 show 100 and 300, but the total shows
            ' 1,000 / 4 = 250.
            Me.Fields("MEM_AVE_TOTAL").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) / CDec(mRow_Main.Item("MEM_KOSU_TOTAL")), "####,##0")
        End If
        If CDec(mRow_Main.Item("MEM_KSUU_TOTAL")) = 0 Then
            ' For example, a MEM_URKEI_TOTAL of 1,200,000 over a MEM_KSUU_TOTAL of 500 gives 2,400
            ' and prints "2,400".
            Me.Fields("MEM_KTAN_TOTAL").Value = Format(0, "####,##0")
        Else
            ' The total KTAN likewise divides total sales by total KSUU. It can differ from any
            ' mean of the monthly KTAN values.
            Me.Fields("MEM_KTAN_TOTAL").Value = Format(CDec(mRow_Main.Item("MEM_URKEI_TOTAL")) / CDec(mRow_Main.Item("MEM_KSUU_TOTAL")), "####,##0")
        End If
        ' The non-member section has no share fields. Only AVE and KTAN are derived, with the same
        ' zero guards as the member section.
        Me.Fields("NOM_URKEI_12").Value = Format(mRow_Main.Item("NOM_URKEI_12"), "####,##0")
        ' The NOM average and KTAN use only NOM columns. They never draw on the member or ALL
        ' figures.
        Me.Fields("NOM_KOSU_12").Value = Format(mRow_Main.Item("NOM_KOSU_12"), "####,##0")
        Me.Fields("NOM_KSUU_12").Value = Format(mRow_Main.Item("NOM_KSUU_12"), "####,##0")
        ' A zero non-member KOSU prints "0" in place of the average, so an empty month does not
        ' stop the report.
        If CDec(mRow_Main.Item("NOM_KOSU_12")) = 0 Then
            Me.Fields("NOM_AVE_12").Value = Format(0, "####,##0")
        Else
            ' For example, NOM_URKEI_12 of 84,000 over NOM_KOSU_12 of 120 gives 700 and prints
            ' "700".
            Me.Fields("NOM_AVE_12").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_12")) / CDec(mRow_Main.Item("NOM_KOSU_12")), "####,##0")
        End If
        ' A zero non-member KSUU prints "0" in place of the per-customer amount.
        If CDec(mRow_Main.Item("NOM_KSUU_12")) = 0 Then
            Me.Fields("NOM_KTAN_12").Value = Format(0, "####,##0")
        Else
            ' For example, 84,000 over 35 customers gives 2,400 and prints "2,400".
            Me.Fields("NOM_KTAN_12").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_12")) / CDec(mRow_Main.Item("NOM_KSUU_12")), "####,##0")
        End If
        ' From here down to month 01, each non-member month repeats the month 12 block: three
        ' stored values, then AVE and KTAN with their own zero checks.
        Me.Fields("NOM_URKEI_11").Value = Format(mRow_Main.Item("NOM_URKEI_11"), "####,##0")
        Me.Fields("NOM_KOSU_11").Value = Format(mRow_Main.Item("NOM_KOSU_11"), "####,##0")
        Me.Fields("NOM_KSUU_11").Value = Format(mRow_Main.Item("NOM_KSUU_11"), "####,##0")
        If CDec(mRow_Main.Item("NOM_KOSU_11")) = 0 Then
            Me.Fields("NOM_AVE_11").Value = Format(0, "####,##0")
        Else
            Me.Fields("NOM_AVE_11").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_11")) / CDec(mRow_Main.Item("NOM_KOSU_11")), "####,##0")
        End If
        If CDec(mRow_Main.Item("NOM_KSUU_11")) = 0 Then
            Me.Fields("NOM_KTAN_11").Value = Format(0, "####,##0")
        Else
            ' The KTAN check tests NOM_KSUU_11 only. A month with customers but no sales divides
            ' and prints "0".
            Me.Fields("NOM_KTAN_11").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_11")) / CDec(mRow_Main.Item("NOM_KSUU_11")), "####,##0")
        End If
        Me.Fields("NOM_URKEI_10").Value = Format(mRow_Main.Item("NOM_URKEI_10"), "####,##0")
        Me.Fields("NOM_KOSU_10").Value = Format(mRow_Main.Item("NOM_KOSU_10"), "####,##0")
        Me.Fields("NOM_KSUU_10").Value = Format(mRow_Main.Item("NOM_KSUU_10"), "####,##0")
        If CDec(mRow_Main.Item("NOM_KOSU_10")) = 0 Then
            Me.Fields("NOM_AVE_10").Value = Format(0, "####,##0")
        Else
            Me.Fields("NOM_AVE_10").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_10")) / CDec(mRow_Main.Item("NOM_KOSU_10")), "####,##0")
        End If
        If CDec(mRow_Main.Item("NOM_KSUU_10")) = 0 Then
            Me.Fields("NOM_KTAN_10").Value = Format(0, "####,##0")
        Else
            ' For example, 10,000 over 3 customers gives 3,333.33 and prints "3,333".
            Me.Fields("NOM_KTAN_10").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_10")) / CDec(mRow_Main.Item("NOM_KSUU_10")), "####,##0")
        End If
        Me.Fields("NOM_URKEI_09").Value = Format(mRow_Main.Item("NOM_URKEI_09"), "####,##0")
        Me.Fields("NOM_KOSU_09").Value = Format(mRow_Main.Item("NOM_KOSU_09"), "####,##0")
        Me.Fields("NOM_KSUU_09").Value = Format(mRow_Main.Item("NOM_KSUU_09"), "####,##0")
        If CDec(mRow_Main.Item("NOM_KOSU_09")) = 0 Then
            Me.Fields("NOM_AVE_09").Value = Format(0, "####,##0")
        Else
            Me.Fields("NOM_AVE_09").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_09")) / CDec(mRow_Main.Item("NOM_KOSU_09")), "####,##0")
        End If
        If CDec(mRow_Main.Item("NOM_KSUU_09")) = 0 Then
            Me.Fields("NOM_KTAN_09").Value = Format(0, "####,##0")
        Else
            ' Negative values are not guarded. For example, -6,000 over 4 customers prints
            ' "-1,500".
            Me.Fields("NOM_KTAN_09").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_09")) / CDec(mRow_Main.Item("NOM_KSUU_09")), "####,##0")
        End If
        Me.Fields("NOM_URKEI_08").Value = Format(mRow_Main.Item("NOM_URKEI_08"), "####,##0")
        Me.Fields("NOM_KOSU_08").Value = Format(mRow_Main.Item("NOM_KOSU_08"), "####,##0")
        Me.Fields("NOM_KSUU_08").Value = Format(mRow_Main.Item("NOM_KSUU_08"), "####,##0")
        If CDec(mRow_Main.Item("NOM_KOSU_08")) = 0 Then
            Me.Fields("NOM_AVE_08").Value = Format(0, "####,##0")
        Else
            Me.Fields("NOM_AVE_08").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_08")) / CDec(mRow_Main.Item("NOM_KOSU_08")), "####,##0")
        End If
        If CDec(mRow_Main.Item("NOM_KSUU_08")) = 0 Then
            Me.Fields("NOM_KTAN_08").Value = Format(0, "####,##0")
        Else
            ' For example, 45,000 over 15 customers gives 3,000 and prints "3,000".
            Me.Fields("NOM_KTAN_08").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_08")) / CDec(mRow_Main.Item("NOM_KSUU_08")), "####,##0")
        End If
        Me.Fields("NOM_URKEI_07").Value = Format(mRow_Main.Item("NOM_URKEI_07"), "####,##0")
        Me.Fields("NOM_KOSU_07").Value = Format(mRow_Main.Item("NOM_KOSU_07"), "####,##0")
        Me.Fields("NOM_KSUU_07").Value = Format(mRow_Main.Item("NOM_KSUU_07"), "####,##0")
        If CDec(mRow_Main.Item("NOM_KOSU_07")) = 0 Then
            Me.Fields("NOM_AVE_07").Value = Format(0, "####,##0")
        Else
            Me.Fields("NOM_AVE_07").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_07")) / CDec(mRow_Main.Item("NOM_KOSU_07")), "####,##0")
        End If
        If CDec(mRow_Main.Item("NOM_KSUU_07")) = 0 Then
            Me.Fields("NOM_KTAN_07").Value = Format(0, "####,##0")
        Else
            ' For example, 5,000 over 7 customers gives 714.29 and prints "714".
            Me.Fields("NOM_KTAN_07").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_07")) / CDec(mRow_Main.Item("NOM_KSUU_07")), "####,##0")
        End If
        Me.Fields("NOM_URKEI_06").Value = Format(mRow_Main.Item("NOM_URKEI_06"), "####,##0")
        Me.Fields("NOM_KOSU_06").Value = Format(mRow_Main.Item("NOM_KOSU_06"), "####,##0")
        Me.Fields("NOM_KSUU_06").Value = Format(mRow_Main.Item("NOM_KSUU_06"), "####,##0")
        If CDec(mRow_Main.Item("NOM_KOSU_06")) = 0 Then
            Me.Fields("NOM_AVE_06").Value = Format(0, "####,##0")
        Else
            Me.Fields("NOM_AVE_06").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_06")) / CDec(mRow_Main.Item("NOM_KOSU_06")), "####,##0")
        End If
        If CDec(mRow_Main.Item("NOM_KSUU_06")) = 0 Then
            Me.Fields("NOM_KTAN_06").Value = Format(0, "####,##0")
        Else
            ' The NOM divisions use the same Decimal arithmetic as the member section. A cell that
            ' CDec cannot convert stops the report at this row.
            Me.Fields("NOM_KTAN_06").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_06")) / CDec(mRow_Main.Item("NOM_KSUU_06")), "####,##0")
        End If
        Me.Fields("NOM_URKEI_05").Value = Format(mRow_Main.Item("NOM_URKEI_05"), "####,##0")
        Me.Fields("NOM_KOSU_05").Value = Format(mRow_Main.Item("NOM_KOSU_05"), "####,##0")
        Me.Fields("NOM_KSUU_05").Value = Format(mRow_Main.Item("NOM_KSUU_05"), "####,##0")
        If CDec(mRow_Main.Item("NOM_KOSU_05")) = 0 Then
            Me.Fields("NOM_AVE_05").Value = Format(0, "####,##0")
        Else
            Me.Fields("NOM_AVE_05").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_05")) / CDec(mRow_Main.Item("NOM_KOSU_05")), "####,##0")
        End If
        If CDec(mRow_Main.Item("NOM_KSUU_05")) = 0 Then
            Me.Fields("NOM_KTAN_05").Value = Format(0, "####,##0")
        Else
            ' For example, 64,000 over 16 customers gives 4,000 and prints "4,000".
            Me.Fields("NOM_KTAN_05").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_05")) / CDec(mRow_Main.Item("NOM_KSUU_05")), "####,##0")
        End If
        Me.Fields("NOM_URKEI_04").Value = Format(mRow_Main.Item("NOM_URKEI_04"), "####,##0")
        Me.Fields("NOM_KOSU_04").Value = Format(mRow_Main.Item("NOM_KOSU_04"), "####,##0")
        Me.Fields("NOM_KSUU_04").Value = Format(mRow_Main.Item("NOM_KSUU_04"), "####,##0")
        If CDec(mRow_Main.Item("NOM_KOSU_04")) = 0 Then
            Me.Fields("NOM_AVE_04").Value = Format(0, "####,##0")
        Else
            Me.Fields("NOM_AVE_04").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_04")) / CDec(mRow_Main.Item("NOM_KOSU_04")), "####,##0")
        End If
        If CDec(mRow_Main.Item("NOM_KSUU_04")) = 0 Then
            Me.Fields("NOM_KTAN_04").Value = Format(0, "####,##0")
        Else
            ' For example, 100,000 over 6 customers gives 16,666.67 and prints "16,667".
            Me.Fields("NOM_KTAN_04").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_04")) / CDec(mRow_Main.Item("NOM_KSUU_04")), "####,##0")
        End If
        Me.Fields("NOM_URKEI_03").Value = Format(mRow_Main.Item("NOM_URKEI_03"), "####,##0")
        Me.Fields("NOM_KOSU_03").Value = Format(mRow_Main.Item("NOM_KOSU_03"), "####,##0")
        Me.Fields("NOM_KSUU_03").Value = Format(mRow_Main.Item("NOM_KSUU_03"), "####,##0")
        If CDec(mRow_Main.Item("NOM_KOSU_03")) = 0 Then
            Me.Fields("NOM_AVE_03").Value = Format(0, "####,##0")
        Else
            Me.Fields("NOM_AVE_03").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_03")) / CDec(mRow_Main.Item("NOM_KOSU_03")), "####,##0")
        End If
        If CDec(mRow_Main.Item("NOM_KSUU_03")) = 0 Then
            Me.Fields("NOM_KTAN_03").Value = Format(0, "####,##0")
        Else
            ' For example, 2,500 over 2 customers gives 1,250 and prints "1,250".
            Me.Fields("NOM_KTAN_03").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_03")) / CDec(mRow_Main.Item("NOM_KSUU_03")), "####,##0")
        End If
        Me.Fields("NOM_URKEI_02").Value = Format(mRow_Main.Item("NOM_URKEI_02"), "####,##0")
        Me.Fields("NOM_KOSU_02").Value = Format(mRow_Main.Item("NOM_KOSU_02"), "####,##0")
        Me.Fields("NOM_KSUU_02").Value = Format(mRow_Main.Item("NOM_KSUU_02"), "####,##0")
        If CDec(mRow_Main.Item("NOM_KOSU_02")) = 0 Then
            Me.Fields("NOM_AVE_02").Value = Format(0, "####,##0")
        Else
            Me.Fields("NOM_AVE_02").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_02")) / CDec(mRow_Main.Item("NOM_KOSU_02")), "####,##0")
        End If
        If CDec(mRow_Main.Item("NOM_KSUU_02")) = 0 Then
            Me.Fields("NOM_KTAN_02").Value = Format(0, "####,##0")
        Else
            ' For example, 50,000 over 25 customers gives 2,000 and prints "2,000".
            Me.Fields("NOM_KTAN_02").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_02")) / CDec(mRow_Main.Item("NOM_KSUU_02")), "####,##0")
        End If
        Me.Fields("NOM_URKEI_01").Value = Format(mRow_Main.Item("NOM_URKEI_01"), "####,##0")
        Me.Fields("NOM_KOSU_01").Value = Format(mRow_Main.Item("NOM_KOSU_01"), "####,##0")
        Me.Fields("NOM_KSUU_01").Value = Format(mRow_Main.Item("NOM_KSUU_01"), "####,##0")
        If CDec(mRow_Main.Item("NOM_KOSU_01")) = 0 Then
            Me.Fields("NOM_AVE_01").Value = Format(0, "####,##0")
        Else
            Me.Fields("NOM_AVE_01").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_01")) / CDec(mRow_Main.Item("NOM_KOSU_01")), "####,##0")
        End If
        If CDec(mRow_Main.Item("NOM_KSUU_01")) = 0 Then
            Me.Fields("NOM_KTAN_01").Value = Format(0, "####,##0")
        Else
            ' Month 01 is the last NOM month filled. The NOM totals below are read from the row,
            ' not added up from these months.
            Me.Fields("NOM_KTAN_01").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_01")) / CDec(mRow_Main.Item("NOM_KSUU_01")), "####,##0")
        End If
        ' The non-member totals are printed as stored. The two derived totals below divide by
        ' NOM_KOSU_TOTAL and NOM_KSUU_TOTAL.
        Me.Fields("NOM_URKEI_TOTAL").Value = Format(mRow_Main.Item("NOM_URKEI_TOTAL"), "####,##0")
        Me.Fields("NOM_KOSU_TOTAL").Value = Format(mRow_Main.Item("NOM_KOSU_TOTAL"), "####,##0")
        Me.Fields("NOM_KSUU_TOTAL").Value = Format(mRow_Main.Item("NOM_KSUU_TOTAL"), "####,##0")
        ' The non-member total AVE and KTAN also come from the stored totals, with the same guards
        ' as the months.
        If CDec(mRow_Main.Item("NOM_KOSU_TOTAL")) = 0 Then
            Me.Fields("NOM_AVE_TOTAL").Value = Format(0, "####,##0")
        Else
            ' The total AVE divides the total sales by the total KOSU. For example, 1,000 over 4
            ' prints "250", whatever the monthly averages were.
            Me.Fields("NOM_AVE_TOTAL").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_TOTAL")) / CDec(mRow_Main.Item("NOM_KOSU_TOTAL")), "####,##0")
        End If
        If CDec(mRow_Main.Item("NOM_KSUU_TOTAL")) = 0 Then
            Me.Fields("NOM_KTAN_TOTAL").Value = Format(0, "####,##0")
        Else
            ' For example, a NOM_URKEI_TOTAL of 600,000 over a NOM_KSUU_TOTAL of 250 gives 2,400
            ' and prints "2,400".
            Me.Fields("NOM_KTAN_TOTAL").Value = Format(CDec(mRow_Main.Item("NOM_URKEI_TOTAL")) / CDec(mRow_Main.Item("NOM_KSUU_TOTAL")), "####,##0")
        End If
        ' The monthly member counts are printed as stored, with thousands grouping and no
        ' decimals.
        Me.Fields("MEMSUU_12").Value = Format(mRow_Main.Item("MEMSUU_12"), "####,##0")
        ' The MEMSUU cells are formatted without CDec. No MEMSUU value is used as a divisor
        ' anywhere in this routine.
        Me.Fields("MEMSUU_11").Value = Format(mRow_Main.Item("MEMSUU_11"), "####,##0")
        Me.Fields("MEMSUU_10").Value = Format(mRow_Main.Item("MEMSUU_10"), "####,##0")
        Me.Fields("MEMSUU_09").Value = Format(mRow_Main.Item("MEMSUU_09"), "####,##0")
        Me.Fields("MEMSUU_08").Value = Format(mRow_Main.Item("MEMSUU_08"), "####,##0")
        Me.Fields("MEMSUU_07").Value = Format(mRow_Main.Item("MEMSUU_07"), "####,##0")
        Me.Fields("MEMSUU_06").Value = Format(mRow_Main.Item("MEMSUU_06"), "####,##0")
        Me.Fields("MEMSUU_05").Value = Format(mRow_Main.Item("MEMSUU_05"), "####,##0")
        Me.Fields("MEMSUU_04").Value = Format(mRow_Main.Item("MEMSUU_04"), "####,##0")
        Me.Fields("MEMSUU_03").Value = Format(mRow_Main.Item("MEMSUU_03"), "####,##0")
        Me.Fields("MEMSUU_02").Value = Format(mRow_Main.Item("MEMSUU_02"), "####,##0")
        ' Month 01 is the last monthly member count written before MEMSUU_TOTAL is filled with a
        ' space.
        Me.Fields("MEMSUU_01").Value = Format(mRow_Main.Item("MEMSUU_01"), "####,##0")
        ' MEMSUU_TOTAL always gets a single space, not a number. The twelve monthly MEMSUU values
        ' are not summed anywhere in this routine, so the total column prints blank.
        Me.Fields("MEMSUU_TOTAL").Value = Space(1)
        ' The new member counts are printed as stored for each month.
        Me.Fields("NEWMEM_12").Value = Format(mRow_Main.Item("NEWMEM_12"), "####,##0")
        ' The NEWMEM counts use the same whole-number pattern, so 1500 prints "1,500".
        Me.Fields("NEWMEM_11").Value = Format(mRow_Main.Item("NEWMEM_11"), "####,##0")
        Me.Fields("NEWMEM_10").Value = Format(mRow_Main.Item("NEWMEM_10"), "####,##0")
        Me.Fields("NEWMEM_09").Value = Format(mRow_Main.Item("NEWMEM_09"), "####,##0")
        Me.Fields("NEWMEM_08").Value = Format(mRow_Main.Item("NEWMEM_08"), "####,##0")
        Me.Fields("NEWMEM_07").Value = Format(mRow_Main.Item("NEWMEM_07"), "####,##0")
        Me.Fields("NEWMEM_06").Value = Format(mRow_Main.Item("NEWMEM_06"), "####,##0")
        Me.Fields("NEWMEM_05").Value = Format(mRow_Main.Item("NEWMEM_05"), "####,##0")
        Me.Fields("NEWMEM_04").Value = Format(mRow_Main.Item("NEWMEM_04"), "####,##0")
        Me.Fields("NEWMEM_03").Value = Format(mRow_Main.Item("NEWMEM_03"), "####,##0")
        Me.Fields("NEWMEM_02").Value = Format(mRow_Main.Item("NEWMEM_02"), "####,##0")
        ' Month 01 is the last monthly NEWMEM value, and NEWMEM_TOTAL follows it as a stored value
        ' from the same row.
        Me.Fields("NEWMEM_01").Value = Format(mRow_Main.Item("NEWMEM_01"), "####,##0")
        ' Unlike MEMSUU_TOTAL, NEWMEM_TOTAL is read from the row as stored.
        Me.Fields("NEWMEM_TOTAL").Value = Format(mRow_Main.Item("NEWMEM_TOTAL"), "####,##0")

        ' mintI moves to the next row only after every field of this row has been set. Without
        ' this step each fetch would read the same row again, and the EOF test at the top would
        ' never be reached.
        mintI = mintI + 1
        ' After the increment, mintI equals the number of rows already filled. The first row
        ' reports 1 and the last reports mintDitailMax.
        gcntFP.mcntFPintPbar(PBAR_VAL_VAL) = mintI '作成レコード数

        ' The redraw runs once for every fetched row, so its cost grows with the number of rows
        ' printed.
        gcntFP.cntsubFP_Disp(PBAR_REWRITE) 'frmMainを再描画する

        ' EOF False tells the report that this call produced a record, so FetchData runs again for
        ' the next one.
        eArgs.EOF = False


    End Sub

End Class
