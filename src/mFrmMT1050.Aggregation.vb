' Builds a per-store aggregation from the date entered on the print-range form. For that date and
' for each of the eleven months before it, it loads the shared date manager, runs the modal
' detail-aggregation form and merges that form's output into gdtbMain. It then queries member
' counts for the same month range and merges those as well. There are two passes of twelve months:
' the first sets parameter 12 to the range 1 to 9999999999999 and calls the member-count query,
' and the second sets parameter 12 to 0..0 and calls the new-member query. Each step has its own
' merge code, from 1 to 48. All state is shared through globals (the date manager, the detail
' form's parameters and output table, gobjKmf and gdtbMemberCount), so each step must set the
' dates, run the range calls and only then read the derived month bounds; the end rebuilds
' gdtbMain sorted by TENPO and reports an empty result.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class mFrmMT1050
    Inherits System.Windows.Forms.Form

#Region "クラス内定数定義"

#End Region


#Region "クラス内変数宣言"

#End Region

#Region "顧客別実行処理"
	''' <summary>
	''' 顧客別実行処理
	''' </summary>
    Private Sub sub顧客実行処理()
        ' dtWork is parsed again from the date textbox at every step, so each offset counts back
        ' from the entered date, never from the previous step's result.
        Dim dtWork As Date
        Dim strSort As String 'ソート
        ' This is a DataView sort expression that names only the TENPO column, so rows end up in
        ' ascending TENPO order; the trailing space does no harm in the expression.
        strSort = "TENPO "
        ' objFrm is a local alias for the global print-range form; the code below uses both the
        ' alias and gFrmﾌﾟﾘﾝﾄ範囲 directly, and both refer to the same object.
        Dim objFrm As Frmプリント範囲.mFrmプリント範囲 = gFrmﾌﾟﾘﾝﾄ範囲

        ' The week-start, fiscal-start and closing-day settings must be in the date manager before
        ' any Fnc range call below derives a period from them.
        gobj日付管理.mint週開始 = gintIni週開始曜日
        gobj日付管理.mint期首 = gint期首
        gobj日付管理.mint締日 = gint締日

        ' Index 0 is given 51, while every later step writes PBAR_VAL_VAL with values that climb
        ' from 1 to 50 during the run.
        objFrm.CntFP.mcntFPintPbar(0) = 51

        ' Each progress change is followed by cntsubFP_Disp(PBAR_REWRITE), because assigning the
        ' value alone does not redraw the bar.
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 1
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        '「集計中」
        With gobjCommDB
            ' Message pair 37 is fetched. If FncGET_MSG returns False, mcntFPstrMsg keeps whatever
            ' text it already held, but the display call below still runs.
            If .FncGET_MSG(37, 37) = True Then
                gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
            End If
            gFrmﾌﾟﾘﾝﾄ範囲.CntFP.cntsubFP_Disp(DISP_MSG_FRM)
        End With

        '指定された品種で商品マスタを設定し直す
        gblnItemTenpo = gFrmﾌﾟﾘﾝﾄ範囲.chk1_1.Checked
        '指定された顧客群に含まれる顧客で設定し直す
        gblnAllTenpo = gFrmﾌﾟﾘﾝﾄ範囲.chk1_2.Checked


        'ワークテーブルをクリア
        gdtbMain.Clear()
        ' Both work tables are emptied at the start, so rows from an earlier run cannot be merged
        ' into this one.
        gdtbTenpoTotal.Clear()
        '期首月の初期設定
        gobj日付管理.mint週開始 = gintIni週開始曜日
        gobj日付管理.mint期首 = gint期首

        '  締日の初期設定
        gobj日付管理.mint締日 = gint締日

        ' If the textbox does not hold a valid date, CDate throws at this point, after the work
        ' tables have already been cleared.
        dtWork = CDate(objFrm.txt日付From.Text)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        ' Both range calls must run after the start and end dates are set and before mintStart月日付
        ' and mintEnd月日付 are read below. Otherwise the detail form and the member query would get
        ' the previous step's period.
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 2
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        ' The same detail form object is reused for all 24 detail runs. Only parameters 1 and 12
        ' are written here, so every other parameter keeps whatever the common setup left in it.
        With gFrm集計明細
            ' Parameter 1 is limited to the month bounds that the range calls derived from the
            ' single day set above.
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            ' blnWhereFlag switches parameter 12 on. In this first pass its range is 1 to
            ' 9999999999999, and that range is the only thing that separates this pass's detail
            ' query from the second pass.
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 1
            ' 9999999999999 is larger than Integer.MaxValue (2147483647). lngFrom and lngTo must
            ' stay a 64-bit type, or this constant no longer compiles.
            .gPara基本(12).lngTo = 9999999999999
            ' ShowDialog is modal, so the next line runs only after the form closes, and
            ' gudtOutTable_1 then holds the result of this run.
            .ShowDialog()
            ' mdecRec_Cnt is a running total of the rows from each detail run. At the end it is
            ' replaced by the row count of the sorted gdtbMain.
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/本日/今回日付
        subdtbData_To_dtbMain_Syori(1)

        '■会員数(項目：店舗、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        ' gobjKmf gets the company and the same month bounds that the detail form used, so both
        ' results cover the same period.
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        ' The query fills gdtbMemberCount, and the very next call merges it, before the next
        ' step's query reuses that table.
        gobjKmf.fncSQL_Get_MemberCount(gdtbMemberCount)
        ' Merge codes follow a fixed pattern: codes 1-12 are the first-pass detail runs (months
        ' back + 1) and codes 25-36 are member counts (months back + 25), so this current-month
        ' step uses 1 and then 25.
        subdtbData_To_dtbMain_Syori(25)

        '日付-1か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 3
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        ' AddMonths keeps the day but clamps it to the target month's length, so day 31 moved into
        ' a 30-day month becomes day 30. Month 1 minus one month rolls back to month 12 of the
        ' previous year.
        dtWork = CDate(objFrm.txt日付From.Text)
        dtWork = dtWork.AddMonths(-1)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 3
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        ' Parameter 1 receives the month bounds derived from the shifted date, not from the
        ' entered date.
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 1
            .gPara基本(12).lngTo = 9999999999999
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/1か月/今回日付
        subdtbData_To_dtbMain_Syori(2)

        '■会員数(項目：1か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_MemberCount(gdtbMemberCount)
        ' One month back: the detail rows were merged under code 2 and the member count goes under
        ' code 26.
        subdtbData_To_dtbMain_Syori(26)

        '日付-2か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 3
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Two months back from the entered date, again parsed fresh from the textbox.
        dtWork = dtWork.AddMonths(-2)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 4
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 1
            .gPara基本(12).lngTo = 9999999999999
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/2か月/今回日付
        subdtbData_To_dtbMain_Syori(3)

        '■会員数(項目：2か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_MemberCount(gdtbMemberCount)
        ' Two months back, so the codes are 3 and 27, following months back + 1 and months back +
        ' 25.
        subdtbData_To_dtbMain_Syori(27)

        '日付-3か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 5
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Three months back; the same day clamping applies if the entered day does not exist in
        ' the target month.
        dtWork = dtWork.AddMonths(-3)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()


        '集計明細 単純集計
        sub集計明細_共通項目作成()

        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 6
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 1
            .gPara基本(12).lngTo = 9999999999999
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/3か月/今回日付
        subdtbData_To_dtbMain_Syori(4)

        '■会員数(項目：3か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_MemberCount(gdtbMemberCount)
        ' Three months back gives codes 4 and 28.
        subdtbData_To_dtbMain_Syori(28)

        '日付-4か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 7
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Four months back, which gives merge codes 5 and 29 below.
        dtWork = dtWork.AddMonths(-4)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()

        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 8
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 1
            .gPara基本(12).lngTo = 9999999999999
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/4か月/今回日付
        subdtbData_To_dtbMain_Syori(5)

        '■会員数(項目：4か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_MemberCount(gdtbMemberCount)
        ' Code 29 is the member count for the period four months back.
        subdtbData_To_dtbMain_Syori(29)

        '日付-5か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 9
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Five months back, which gives merge codes 6 and 30.
        dtWork = dtWork.AddMonths(-5)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 10
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 1
            .gPara基本(12).lngTo = 9999999999999
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/5か月/今回日付
        subdtbData_To_dtbMain_Syori(6)

        '■会員数(項目：5か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_MemberCount(gdtbMemberCount)
        ' Code 30 is the member count for the period five months back.
        subdtbData_To_dtbMain_Syori(30)

        '日付-6か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 11
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Six months back, which gives merge codes 7 and 31.
        dtWork = dtWork.AddMonths(-6)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 12
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 1
            .gPara基本(12).lngTo = 9999999999999
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/ 6か月/今回日付
        subdtbData_To_dtbMain_Syori(7)

        '■会員数(項目：6か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_MemberCount(gdtbMemberCount)
        ' Code 31 is the member count for the period six months back.
        subdtbData_To_dtbMain_Syori(31)

        '日付-7か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 13
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Seven months back, which gives merge codes 8 and 32.
        dtWork = dtWork.AddMonths(-7)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()

        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 14
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 1
            .gPara基本(12).lngTo = 9999999999999
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/7か月/今回日付
        subdtbData_To_dtbMain_Syori(8)

        '■会員数(項目：7か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_MemberCount(gdtbMemberCount)
        ' Code 32 is the member count for the period seven months back.
        subdtbData_To_dtbMain_Syori(32)

        '日付-8か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 15
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Eight months back, which gives merge codes 9 and 33.
        dtWork = dtWork.AddMonths(-8)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 16
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 1
            .gPara基本(12).lngTo = 9999999999999
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/8か月/今回日付
        subdtbData_To_dtbMain_Syori(9)

        '■会員数(項目：8か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_MemberCount(gdtbMemberCount)
        ' Code 33 is the member count for the period eight months back.
        subdtbData_To_dtbMain_Syori(33)

        '日付-9か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 17
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Nine months back, which gives merge codes 10 and 34.
        dtWork = dtWork.AddMonths(-9)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 18
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 1
            .gPara基本(12).lngTo = 9999999999999
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/9か月/今回日付
        subdtbData_To_dtbMain_Syori(10)

        '■会員数(項目：9か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_MemberCount(gdtbMemberCount)
        ' Code 34 is the member count for the period nine months back.
        subdtbData_To_dtbMain_Syori(34)

        '日付-10か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 19
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Ten months back, which gives merge codes 11 and 35.
        dtWork = dtWork.AddMonths(-10)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 20
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 1
            .gPara基本(12).lngTo = 9999999999999
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/10か月/今回日付
        subdtbData_To_dtbMain_Syori(11)

        '■会員数(項目：10か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_MemberCount(gdtbMemberCount)
        ' Code 35 is the member count for the period ten months back.
        subdtbData_To_dtbMain_Syori(35)

        '日付-11か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 21
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Eleven months back is the last step of the first pass, which gives merge codes 12 and
        ' 36.
        dtWork = dtWork.AddMonths(-11)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()


        '集計明細 単純集計
        sub集計明細_共通項目作成()

        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 22
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 1
            .gPara基本(12).lngTo = 9999999999999
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/11か月/今回日付
        subdtbData_To_dtbMain_Syori(12)

        '■会員数(項目：11か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_MemberCount(gdtbMemberCount)
        ' Code 36 ends the first pass. The second pass starts again at the entered date.
        subdtbData_To_dtbMain_Syori(36)

        '本日
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 23
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        ' The second pass begins by parsing the entered date again, with no month offset.
        dtWork = CDate(objFrm.txt日付From.Text)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        ' The progress value moves from 23 to 25 here.
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 25
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            ' In the second pass parameter 12 is still enabled but its range is 0 to 0. Every
            ' second-pass detail run uses this same range.
            .gPara基本(12).lngFrom = 0
            .gPara基本(12).lngTo = 0
            .ShowDialog()
            ' The rows from the second pass are added to the same running total as the first pass.
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/本日/今回日付
        subdtbData_To_dtbMain_Syori(13)

        '■新規会員数(項目：店舗、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        ' fncSQL_Get_NewMember writes into the same gdtbMemberCount table as the member-count
        ' query, so the merge that follows must run before the next step refills it.
        gobjKmf.fncSQL_Get_NewMember(gdtbMemberCount)
        ' Second-pass codes are months back + 13 for detail rows (13-24) and months back + 37 for
        ' new-member rows (37-48), so this step uses 13 and then 37.
        subdtbData_To_dtbMain_Syori(37)

        '日付-1か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 26
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' One month back in the second pass, which gives merge codes 14 and 38.
        dtWork = dtWork.AddMonths(-1)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 27
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 0
            .gPara基本(12).lngTo = 0
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/1か月/今回日付
        subdtbData_To_dtbMain_Syori(14)

        '■新規会員数(項目：1か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_NewMember(gdtbMemberCount)
        ' Code 38 is the new-member count for one month back.
        subdtbData_To_dtbMain_Syori(38)

        '日付-2か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 28
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Two months back in the second pass, which gives codes 15 and 39.
        dtWork = dtWork.AddMonths(-2)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 29
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 0
            .gPara基本(12).lngTo = 0
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/2か月/今回日付
        subdtbData_To_dtbMain_Syori(15)

        '■新規会員数(項目：2か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_NewMember(gdtbMemberCount)
        ' Code 39 is the new-member count for two months back.
        subdtbData_To_dtbMain_Syori(39)

        '日付-3か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 30
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Three months back in the second pass, which gives codes 16 and 40.
        dtWork = dtWork.AddMonths(-3)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 31
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 0
            .gPara基本(12).lngTo = 0
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/3か月/今回日付
        subdtbData_To_dtbMain_Syori(16)

        '■新規会員数(項目：3か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_NewMember(gdtbMemberCount)
        ' Code 40 is the new-member count for three months back.
        subdtbData_To_dtbMain_Syori(40)

        '日付-4か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 32
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Four months back in the second pass, which gives codes 17 and 41.
        dtWork = dtWork.AddMonths(-4)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 33
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 0
            .gPara基本(12).lngTo = 0
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/4か月/今回日付
        subdtbData_To_dtbMain_Syori(17)

        '■新規会員数(項目：4か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_NewMember(gdtbMemberCount)
        ' Code 41 is the new-member count for four months back.
        subdtbData_To_dtbMain_Syori(41)

        '日付-5か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 34
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Five months back in the second pass, which gives codes 18 and 42.
        dtWork = dtWork.AddMonths(-5)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 35
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 0
            .gPara基本(12).lngTo = 0
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/5か月/今回日付
        subdtbData_To_dtbMain_Syori(18)

        '■新規会員数(項目：5か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_NewMember(gdtbMemberCount)
        ' Code 42 is the new-member count for five months back.
        subdtbData_To_dtbMain_Syori(42)

        '日付-6か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 36
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Six months back in the second pass, which gives codes 19 and 43.
        dtWork = dtWork.AddMonths(-6)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 37
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 0
            .gPara基本(12).lngTo = 0
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/6か月/今回日付
        subdtbData_To_dtbMain_Syori(19)

        '■新規会員数(項目：6か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_NewMember(gdtbMemberCount)
        ' Code 43 is the new-member count for six months back.
        subdtbData_To_dtbMain_Syori(43)

        '日付-7か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 38
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Seven months back in the second pass, which gives codes 20 and 44.
        dtWork = dtWork.AddMonths(-7)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()


        '集計明細 単純集計
        sub集計明細_共通項目作成()

        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 39
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 0
            .gPara基本(12).lngTo = 0
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/7か月/今回日付
        subdtbData_To_dtbMain_Syori(20)

        '■新規会員数(項目：7か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_NewMember(gdtbMemberCount)
        ' Code 44 is the new-member count for seven months back.
        subdtbData_To_dtbMain_Syori(44)

        '日付-8か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 40
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Eight months back in the second pass, which gives codes 21 and 45.
        dtWork = dtWork.AddMonths(-8)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 41
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 0
            .gPara基本(12).lngTo = 0
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/8か月/今回日付
        subdtbData_To_dtbMain_Syori(21)

        '■新規会員数(項目：8か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_NewMember(gdtbMemberCount)
        ' Code 45 is the new-member count for eight months back.
        subdtbData_To_dtbMain_Syori(45)

        '日付-9か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 42
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Nine months back in the second pass, which gives codes 22 and 46.
        dtWork = dtWork.AddMonths(-9)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()

        '集計明細 単純集計
        sub集計明細_共通項目作成()
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 43
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 0
            .gPara基本(12).lngTo = 0
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/9か月/今回日付
        subdtbData_To_dtbMain_Syori(22)

        '■新規会員数(項目：9か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_NewMember(gdtbMemberCount)
        ' Code 46 is the new-member count for nine months back.
        subdtbData_To_dtbMain_Syori(46)

        '日付-10か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 44
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Ten months back in the second pass, which gives codes 23 and 47.
        dtWork = dtWork.AddMonths(-10)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()


        '集計明細 単純集計
        sub集計明細_共通項目作成()

        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 45
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 0
            .gPara基本(12).lngTo = 0
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/10か月/今回日付
        subdtbData_To_dtbMain_Syori(23)

        '■新規会員数(項目：10か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_NewMember(gdtbMemberCount)
        ' Code 47 is the new-member count for ten months back.
        subdtbData_To_dtbMain_Syori(47)

        '日付-11か月
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 46
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        dtWork = CDate(objFrm.txt日付From.Text)
        ' Eleven months back is the last step, which gives codes 24 and 48.
        dtWork = dtWork.AddMonths(-11)
        '「日付期間」今回日付設定
        gobj日付管理.mintStartDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.mintEndDate = Format(dtWork, "yyyyMMdd")
        gobj日付管理.Fnc日付範囲取得()
        gobj日付管理.Fnc年月範囲取得()


        '集計明細 単純集計
        sub集計明細_共通項目作成()

        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 47
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        With gFrm集計明細
            .gPara基本(1).lngFrom = gobj日付管理.mintStart月日付
            .gPara基本(1).lngTo = gobj日付管理.mintEnd月日付
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = 0
            .gPara基本(12).lngTo = 0
            .ShowDialog()
            mdecRec_Cnt += .gudtOutTable_1.Rows.Count
        End With

        '店舗/11か月/今回日付
        subdtbData_To_dtbMain_Syori(24)

        '■新規会員数(項目：11か月前1日時点、日付：今回日付)
        gobjKmf.mintKaisya = gintIni会社
        gobjKmf.StartDate = gobj日付管理.mintStart月日付
        gobjKmf.EndDate = gobj日付管理.mintEnd月日付
        gobjKmf.fncSQL_Get_NewMember(gdtbMemberCount)
        ' Code 48 is the last merge. After it, gdtbMain holds every row that the 48 merge calls
        ' added.
        subdtbData_To_dtbMain_Syori(48)

        ' The bar is moved to 48 and then to 50, each followed by a redraw, before the sort
        ' starts.
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 48
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)
        objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 50
        objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        ' The progress message is blanked and redrawn once all aggregation has finished.
        objFrm.CntFP.mcntFPstrMsg = ""
        objFrm.CntFP.cntsubFP_Disp(DISP_MSG_FRM)

        '並べ替え()
        Dim dtvOrder As DataView = gdtbMain.DefaultView
        ' Clone copies only the columns and constraints, so DT1 starts empty and receives rows
        ' only through ImportRow.
        Dim DT1 As DataTable = gdtbMain.Clone
        dtvOrder.Sort = strSort

        ' Enumerating the sorted view returns rows in TENPO order, and ImportRow copies each row's
        ' values and row state into DT1 in that order.
        For Each DRV1 As DataRowView In dtvOrder
            DT1.ImportRow(DRV1.Row)
        Next

        '      Delete：gdtbMain
        gdtbMain.Clear()
        ' The global now points to the sorted table. Any other reference still held to the old
        ' table sees it empty.
        gdtbMain = DT1

        '抽出件数設定
        mdecRec_Cnt = gdtbMain.Rows.Count

        ' The running total from the detail runs was just replaced by the sorted row count, so
        ' this check looks at what actually reached gdtbMain.
        If mdecRec_Cnt = 0 Then
            With gobjCommDB
                ' Message pair 15 is shown only if FncGET_MSG succeeds. Either way, focus and the
                ' progress bar are reset below.
                If .FncGET_MSG(15, 15) = True Then
                    MsgBox(.mstrMsg_1)
                End If
            End With
            ' Focus goes to the store field when it can take input, and to the date field
            ' otherwise, so the user can change the range and run again.
            If objFrm.txt店舗From.Enabled = True Then
                objFrm.txt店舗From.Focus()
            Else
                objFrm.txt日付From.Focus()
            End If
            ' The bar is set back to 0 only when nothing was found. A run with results leaves it
            ' at 50.
            objFrm.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 0
            objFrm.CntFP.cntsubFP_Disp(PBAR_REWRITE)

        End If

        ' This clears only the local alias. The form is still reachable through gFrmﾌﾟﾘﾝﾄ範囲.
        objFrm = Nothing
    End Sub
#End Region

End Class
