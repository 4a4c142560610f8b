' Exports the monthly figures in gdtbMain to a CSV file that the user picks through gobjCommDB.
' subＣＳＶ書出処理 fills in the export settings on gobjCommDB and calls pfcCSV_Write_Main to choose the
' file. On status 0 it runs fncCSV_Write_Head, which writes the title line and then
' fncCSV_Write_Title's month header, and then fncCSV_Write_Item, which writes one line per row.
' Each step returns False on its first failed write, and the chain stops there. fncSetData formats
' one three-column block per month, and fnc月取得 turns the entered date plus an offset into the
' month number shown in the header.
Option Strict Off
Option Explicit On

Imports DataDynamics.ActiveReports
Imports cntFkeyPanel86

Partial Public Class mFrmMT1050
    Inherits System.Windows.Forms.Form

#Region " 変数宣言 "

    '画面定義Xmlファイル
    Private mstr画面定義_File As String = "\INI\MT1050_売上分析表.xml"
    Private Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

    Private serializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlData))

    Private mdecRec_Cnt As Decimal = 0                  'レコードカウンタ
    Private mdecRec_Cnt_M As Decimal = 0                'レコードカウンタ
    Private mdecRec_Cnt_T As Decimal = 0                'レコードカウンタ

    Private Const C_得意先 As Integer = 10
    Private Const C_担当者 As Integer = 11

#End Region

#Region " ＣＳＶ書出し "

    ''' <summary>
    ''' The status from the file dialog picks the branch: 0 writes the file, while 1, 2 and any
    ''' other value only show a status-bar message. The saved last path is updated only when the
    ''' header and every row were written, so a failed export keeps the previous default folder.
    ''' </summary>
    Private Sub subＣＳＶ書出処理()

        Dim strFileName As String
        Dim intStatus As Integer

        '処理メッセージ
        With gobjCommDB
            If .FncGET_MSG(26, 26) = True Then
                gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
            End If
        End With
        'ステータスバー表示
        gFrmﾌﾟﾘﾝﾄ範囲.CntFP.cntsubFP_Disp(DISP_MSG_FRM)

        'CSV書き出し処理
        'CSV項目設定
        gobjCommDB.mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "ＣＳＶ書出し"
        'ファイル位置
        If gintIniCSV_WRITE_Last = 1 Then
            ' When gintIniCSV_WRITE_Last is 1 the dialog starts in the folder of the last
            ' successful export; otherwise it starts in the configured default folder.
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATHLast
        Else
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATH
        End If
        ' The default name drops full-width and half-width spaces from gHeaderTitle, then adds "_"
        ' and gstrPGMID, so a title "A B" with ID X becomes AB_X.csv.
        gobjCommDB.mstrCSV_Write_Name = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "_" & gstrPGMID & ".csv"
        gobjCommDB.mstrCSV_Write_Filter = "CSVファイル(*.csv)|*.CSV"
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".CSV"

        'CSVファイル書き込み
        gobjCommDB.pfcCSV_Write_Main()

        strFileName = gobjCommDB.mstrCSV_Write_File_Name
        intStatus = gobjCommDB.mintCSV_Write_Status

        'ＣＳＶファイル書出判定
        If intStatus = 0 Then
            ' Rows are written only after the header succeeds. A header failure has already shown
            ' its own message box, so no status message is set on that path.
            If fncCSV_Write_Head() = True Then
                If fncCSV_Write_Item() = True Then
                    '処理メッセージ
                    With gobjCommDB
                        If .FncGET_MSG(27, 27) = True Then
                            gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                        End If
                    End With
                    'ステータスバー表示
                    gFrmﾌﾟﾘﾝﾄ範囲.CntFP.cntsubFP_Disp(DISP_MSG_FRM)

                    gstrIniCSV_WRITE_PATHLast = gobjCommDB.mstrCSV_Write_Path      '最終ファイル位置更新
                End If
            End If
        ElseIf intStatus = 1 Then
            'キャンセル
            With gobjCommDB
                If .FncGET_MSG(21, 21) = True Then
                    gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
                'ステータスバー表示
                gFrmﾌﾟﾘﾝﾄ範囲.CntFP.cntsubFP_Disp(DISP_MSG_FRM)
            End With
        ElseIf intStatus = 2 Then
            'ファイル重複
            With gobjCommDB
                If .FncGET_MSG(22, 22) = True Then
                    gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
                'ステータスバー表示
                gFrmﾌﾟﾘﾝﾄ範囲.CntFP.cntsubFP_Disp(DISP_MSG_FRM)
            End With
        Else
            'エラー終了
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then
                    gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
                'ステータスバー表示
                gFrmﾌﾟﾘﾝﾄ範囲.CntFP.cntsubFP_Disp(DISP_MSG_FRM)
            End With
        End If

    End Sub

    ''' <summary>
    ''' ＣＳＶタイトル書き込み
    ''' </summary>
    ''' <returns>True:成功  False:失敗</returns>
    ''' <remarks></remarks>
    Private Function fncCSV_Write_Head() As Boolean

        Dim strTitle As String

        ' The title line ends with vbCrLf, unlike the other lines passed to pfcCSV_Write_Item. It
        ' is also the only write that passes False as the second argument; every later line passes
        ' True.
        strTitle = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "(" & gstrPGMID & ")" & vbCrLf

        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, False, strTitle) = True Then
            If fncCSV_Write_Title() = True Then
                fncCSV_Write_Head = True
            Else
                fncCSV_Write_Head = False
            End If
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then
                    'エラー終了
                    MsgBox(.mstrMsg_1)
                End If
            End With
            fncCSV_Write_Head = False
        End If

    End Function

    ''' <summary>
    ''' ＣＳＶタイトル項目書き込み
    ''' </summary>
    ''' <returns>True:成功  False:失敗</returns>
    ''' <remarks></remarks>
    Private Function fncCSV_Write_Title() As Boolean

        Dim strTitle As String = "店舗,店舗名称,"

        ' Each call parses txt日付From.Text again, so that text must convert to a Date or building
        ' the header throws. Months are listed oldest first, offsets -11 to 0, each followed by
        ' two empty cells so the label sits over its three figures.
        strTitle = strTitle & fnc月取得(CType(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, Date), -11) & "月,,,"    '一番古い月
        strTitle = strTitle & fnc月取得(CType(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, Date), -10) & "月,,,"
        strTitle = strTitle & fnc月取得(CType(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, Date), -9) & "月,,,"
        strTitle = strTitle & fnc月取得(CType(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, Date), -8) & "月,,,"
        strTitle = strTitle & fnc月取得(CType(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, Date), -7) & "月,,,"
        strTitle = strTitle & fnc月取得(CType(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, Date), -6) & "月,,,"
        strTitle = strTitle & fnc月取得(CType(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, Date), -5) & "月,,,"
        strTitle = strTitle & fnc月取得(CType(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, Date), -4) & "月,,,"
        strTitle = strTitle & fnc月取得(CType(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, Date), -3) & "月,,,"
        strTitle = strTitle & fnc月取得(CType(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, Date), -2) & "月,,,"
        strTitle = strTitle & fnc月取得(CType(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, Date), -1) & "月,,,"
        strTitle = strTitle & fnc月取得(CType(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text, Date), 0) & "月,,,"   '最新の月
        ' Header width is 2 store cells + 12 × 3 month cells + 3 total cells = 41. This matches
        ' the 41 cells of each data row: two store cells and thirteen three-cell fncSetData
        ' blocks.
        strTitle = strTitle & "合計,,"

        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strTitle) = True Then
            fncCSV_Write_Title = True
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then
                    'エラー終了
                    MsgBox(.mstrMsg_1)
                End If
            End With
            fncCSV_Write_Title = False
        End If

    End Function

    ''' <summary>
    ''' 内容書き込み
    ''' </summary>
    ''' <returns>True:成功  False:失敗</returns>
    ''' <remarks></remarks>
    Private Function fncCSV_Write_Item() As Boolean

        Dim drw As DataRow
        Dim strBuff As String
        Dim intColCnt As Integer = gdtbMain.Columns.Count
        Dim intCnt As Integer = 0
        Dim arrWork(0) As Object
        Dim arrData(0) As Object

        'ステータスバー表示
        gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPintPbar(0) = gdtbMain.Rows.Count
        ' The progress bar maximum is the row count, and its value starts at 0. The value is
        ' advanced and redrawn once per row below.
        gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = intCnt

        ' Starts as True, so an empty gdtbMain writes no lines and still reports success.
        fncCSV_Write_Item = True

        For Each drw In gdtbMain.Rows

            intCnt += 1   'ステータスバー用カウント

            'ステータスバー表示
            gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPintPbar(PBAR_VAL_VAL) = intCnt
            gFrmﾌﾟﾘﾝﾄ範囲.CntFP.cntsubFP_Disp(PBAR_REWRITE)

            ' Each line is rebuilt from empty. TENPO must convert to Integer, both for the total
            ' check and for the name lookup.
            strBuff = ""

            '編集データ設定
            '店舗が99999の場合は店舗合計
            If CType(drw("TENPO"), Integer) = 99999 Then
                ' The total row leaves the store-code cell empty and puts its label in the name
                ' cell. This keeps the same two leading cells as a store row.
                strBuff = strBuff & ","

                strBuff = strBuff & "店舗合計,"
            Else
                strBuff = strBuff & drw("TENPO").ToString() & ","

                ' When no name is found, the message text from FncGET_MSG fills the name cell. If
                ' that lookup also fails the cell stays empty. The comma is added either way, so
                ' later columns do not shift.
                If gFrmﾌﾟﾘﾝﾄ範囲.fncTenpo_Nm_Get(CType(drw("TENPO"), Integer)) = "" Then
                    With gobjCommDB
                        If .FncGET_MSG(87, 87) = True Then
                            strBuff = strBuff & .mstrMsg_1
                        End If
                        strBuff = strBuff & ","
                    End With
                Else
                    strBuff = strBuff & gFrmﾌﾟﾘﾝﾄ範囲.fncTenpo_Nm_Get(CType(drw("TENPO"), Integer)) & ","
                End If

            End If

            ' Slots run from 12 down to 1 so the values line up with the header's oldest-to-newest
            ' month order. Slot 0, the totals, comes last.
            strBuff = strBuff & fncSetData(drw, 12)            '１１ヶ月前
            strBuff = strBuff & fncSetData(drw, 11)            '１０ヶ月前
            strBuff = strBuff & fncSetData(drw, 10)            '９ヶ月前
            strBuff = strBuff & fncSetData(drw, 9)             '８ヶ月前
            strBuff = strBuff & fncSetData(drw, 8)             '７ヶ月前
            strBuff = strBuff & fncSetData(drw, 7)             '６ヶ月前
            strBuff = strBuff & fncSetData(drw, 6)             '５ヶ月前
            strBuff = strBuff & fncSetData(drw, 5)             '４ヶ月前
            strBuff = strBuff & fncSetData(drw, 4)             '３ヶ月前
            strBuff = strBuff & fncSetData(drw, 3)             '２ヶ月前
            strBuff = strBuff & fncSetData(drw, 2)             '１ヶ月前
            strBuff = strBuff & fncSetData(drw, 1)             '当月
            strBuff = strBuff & fncSetData(drw, 0)             '合計

            'ＣＳＶファイル書込み
            If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strBuff) = True Then
            Else
                With gobjCommDB
                    If .FncGET_MSG(20, 20) = True Then
                        'エラー終了
                        MsgBox(.mstrMsg_1)
                    End If
                End With
                ' The loop stops at the first failed write. The caller then skips the completion
                ' message and the last-path update.
                fncCSV_Write_Item = False
                Exit For
            End If

        Next

    End Function

    ''' <summary>
    ''' 項目編集
    ''' </summary>
    ''' <param name="Row"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fncSetData(ByVal Row As DataRow, ByVal intIdx As Integer) As String

        Dim strBuff As String = Nothing
        Dim strKOSU As String
        Dim strKYAKUSUU As String
        Dim strURKEI As String

        ' Index 0 selects the ALL_*_TOTAL columns. Indexes 1-12 select the two-digit slots such as
        ' ALL_KOSU_12 or ALL_URKEI_01, slot nn being nn-1 months before the entered date.
        If intIdx = 0 Then
            strKOSU = "ALL_KOSU_TOTAL"
            strURKEI = "ALL_URKEI_TOTAL"
            strKYAKUSUU = "ALL_KSUU_TOTAL"
        Else
            strKOSU = "ALL_KOSU_" & Format(intIdx, "00")
            strURKEI = "ALL_URKEI_" & Format(intIdx, "00")
            strKYAKUSUU = "ALL_KSUU_" & Format(intIdx, "00")
        End If

        '数値整形
        strBuff = strBuff & Row(strKOSU).ToString & ","     '荷物個数
        strBuff = strBuff & Row(strURKEI).ToString & ","    '売上額
        strBuff = strBuff & Row(strKYAKUSUU).ToString       '客数
        ' Month blocks end with a comma because another block follows; the total block ends the
        ' line, so it gets none. For example, intIdx 3 reads ALL_KOSU_03, ALL_URKEI_03 and
        ' ALL_KSUU_03 and returns their three values followed by a comma.
        If intIdx <> 0 Then
            strBuff = strBuff & ","                         '区切り記号(クオートの有無用)
        End If

        Return strBuff

    End Function

    ''' <summary>
    ''' 月取得
    ''' </summary>
    ''' <param name="dtmDate"></param>
    ''' <param name="intMonth">月差分</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fnc月取得(ByVal dtmDate As Date, ByVal intMonth As Integer) As Integer

        Dim strDate As String
        Dim dtmBuff As Date
        Dim intBuff As Integer

        ' AddMonths crosses year boundaries, so from month 3 an offset of -11 gives month 4 of the
        ' previous year.
        dtmBuff = dtmDate.AddMonths(intMonth)
        ' Under Option Strict Off the Date is turned into text by implicit conversion, using the
        ' current short date format, before the slashes are removed.
        strDate = Replace(dtmBuff, "/", "")

        ' With a yyyy/MM/dd format the text is now yyyyMMdd, so characters 5-6 hold the month:
        ' month 4 gives "04", which converts to 4.
        intBuff = CType(Mid(strDate, 5, 2), Integer)

        fnc月取得 = intBuff

    End Function

#End Region

End Class
