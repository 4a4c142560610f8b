' Turns output requests from the print-range form gFrmﾌﾟﾘﾝﾄ範囲 into one of these actions: a
' settings dialog, closing, preview, print, PDF or CSV output. Each output path runs fnc実行条件チェック
' first, then sub顧客実行処理, and goes on only when mdecRec_Cnt is above zero. The report dialog is
' told which mode to use through gintPrintType. The PDF path asks for a file through
' fncPDFFile_Out, and its status decides whether the report opens. Every outcome writes a
' gobjCommDB message into CntFP. sub集計明細_共通項目作成 fills the shared parameters of gFrm集計明細 and passes
' the store range on to gobjKmf.
Partial Public Class mFrmMT1050
    Inherits Form

    '出力条件ごとに処理を呼ぶファンクション
    ' 【引　数】  intフラグ : 1=アプリ終了
    '　　　　　　                5=プレビュー
    '　　　　　　                6=印刷
    '　　　　　　                7=PDF出力
    '   　                        8=CSV書出
    Private Sub gFrmﾌﾟﾘﾝﾄ範囲_Out(ByVal intフラグ As Integer)

        ' One report form is created up front for every call, though only the preview, print and
        ' PDF paths show it.
        Dim FrmRptPrint As New mFrmRptPrint
        Dim intResult As Integer
        Dim Frm設定 As FrmMT1050_設定

        With gFrmﾌﾟﾘﾝﾄ範囲
            '初期化
            .CntFP.mcntFPintPbar(PBAR_VAL_VAL) = 0
            .CntFP.cntsubFP_Disp(PBAR_REWRITE)
            .CntFP.mcntFPstrMsg = ""
            .CntFP.cntsubFP_Disp(DISP_MSG_FRM)
            ' Maps the checked radio button to 1 through 4. If none of the four is checked, the
            ' flag stays 0.
            gintRbnFlag1 = 0
            If gFrmﾌﾟﾘﾝﾄ範囲.rbn1_1.Checked = True Then
                gintRbnFlag1 = 1
            ElseIf gFrmﾌﾟﾘﾝﾄ範囲.rbn1_2.Checked = True Then
                gintRbnFlag1 = 2
            ElseIf gFrmﾌﾟﾘﾝﾄ範囲.rbn1_3.Checked = True Then
                gintRbnFlag1 = 3
            ElseIf gFrmﾌﾟﾘﾝﾄ範囲.rbn1_4.Checked = True Then
                gintRbnFlag1 = 4
            End If
            ' The data table is prepared before the Select, so it runs for every flag, including
            ' exit and settings.
            Call subMainDataTable_Set()
            Select Case intフラグ
                Case C_F設定
                    Frm設定 = New FrmMT1050_設定
                    Frm設定.ShowDialog()
                    Frm設定.Dispose()    ' Owns its message box (see FrmMT1050_Shown)
                    Frm設定 = Nothing
                    ' Redraws the form after the modal settings dialog closes.
                    .CntFP.cntsubFP_Disp(1)
                    '-----------------------
                    '   F10終了
                    '-----------------------
                Case C_F終了
                    ' The range form's value is copied to the global before both forms close, so
                    ' it outlives them.
                    glngIni担当者 = .glngIni担当者
                    .Close()
                    Me.Close()
                    '-----------------------
                    '　プレビュー
                    '-----------------------
                Case C_F印刷
                    ' When the check fails, fnc実行条件チェック has already shown its message, so nothing
                    ' more is done here.
                    If fnc実行条件チェック() = True Then
                        Call sub顧客実行処理()
                        If mdecRec_Cnt > 0 Then
                            ' 1 selects preview. gintPrintType is the only difference between this
                            ' path and the immediate-print path below (2).
                            gintPrintType = 1
                            FrmRptPrint.ShowDialog()
                            FrmRptPrint = Nothing
                        End If
                    End If
                    '-----------------------
                    '　印　刷
                    '-----------------------
                Case C_F即印刷
                    If fnc実行条件チェック() = True Then
                        Call sub顧客実行処理()
                        If mdecRec_Cnt > 0 Then
                            gintPrintType = 2
                            FrmRptPrint.ShowDialog()
                            FrmRptPrint = Nothing
                        End If
                    End If
                    '-----------------------------------------
                    ' PDFファイル作成(Ｆ10)  -> ﾌｧｲﾙ名決定後Preview
                    '-----------------------------------------
                Case C_FＰＤＦ
                    If fnc実行条件チェック() = True Then
                        Call sub顧客実行処理()

                        If mdecRec_Cnt > 0 Then

                            'ｴﾗｰﾒｯｾｰｼﾞ表示
                            With gobjCommDB
                                ' Message 28 is displayed before fncPDFFile_Out runs, so it stays
                                ' visible while the file is being chosen.
                                If .FncGET_MSG(28, 28) = True Then
                                    gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                                End If
                            End With
                            gFrmﾌﾟﾘﾝﾄ範囲.CntFP.cntsubFP_Disp(DISP_MSG_FRM)
                            intResult = fncPDFFile_Out()

                            ' The report opens in PDF mode (3) only on status 0. Cancel (1), error
                            ' (2) and other codes just leave the message set by fncPDFFile_Out.
                            If intResult = 0 Then
                                gintPrintType = 3
                                FrmRptPrint.ShowDialog()
                                FrmRptPrint = Nothing
                            End If
                        Else
                            With gobjCommDB
                                gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPstrMsg = ""
                            End With
                            ' With no records, the message area is cleared and nothing is written.
                            .CntFP.cntsubFP_Disp(DISP_MSG_FRM)
                        End If
                    End If
                    '-----------------------------------------
                    ' ＣＳＶファイル
                    '-----------------------------------------
                Case C_FＣＳＶ
                    If fnc実行条件チェック() = True Then
                        Call sub顧客実行処理()

                        If mdecRec_Cnt > 0 Then
                            ' CSV output needs at least one record; otherwise the message area is
                            ' simply cleared.
                            Call subＣＳＶ書出処理()
                        Else
                            .CntFP.mcntFPstrMsg = ""
                            .CntFP.cntsubFP_Disp(DISP_MSG_FRM)
                        End If
                    End If
            End Select
        End With
        intフラグ = 0
    End Sub

    Private Function fnc実行条件チェック() As Boolean
        ' Starts as True and turns False on the first failed check, which also exits, so at most
        ' one message is shown.
        fnc実行条件チェック = True
        With gFrmﾌﾟﾘﾝﾄ範囲

            'エラーが発生している場合
            If .mblnERR_On = True Then

                'ｴﾗｰﾒｯｾｰｼﾞ表示
                With gobjCommDB
                    ' An error flag already raised on the range form blocks all output, using
                    ' message 17.
                    If .FncGET_MSG(17, 17) = True Then
                        gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                End With
                .CntFP.cntsubFP_Disp(DISP_MSG_FRM)

                fnc実行条件チェック = False

                Exit Function

            End If
            '社外秘出力チェック
            If .chk1_1.Checked = False And .chk1_2.Checked = False Then
                'ｴﾗｰﾒｯｾｰｼﾞ表示
                With gobjCommDB
                    ' At least one of chk1_1 and chk1_2 must be ticked; if neither is, message 17
                    ' is shown and False is returned.
                    If .FncGET_MSG(17, 17) = True Then
                        gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                End With
                .CntFP.cntsubFP_Disp(DISP_MSG_FRM)

                fnc実行条件チェック = False

                Exit Function

            End If
        End With
    End Function


    Private Sub sub集計明細_共通項目作成()
        With gFrm集計明細

            ' subPara_new runs first, and every setting below overrides its values.
            .subPara_new()

            'データテーブルパターン
            .gintDataTableNo = 1

            '-------------------------------
            '　バラ区分
            '        (0: バラデータ)
            '        (1: 陳列)
            '-------------------------------
            .gintBaraType = 0

            'フォーム表示･非表示フラグ
            .gblnFrmDisp = True

            '棚卸表 出力対象区分 (1=通常の棚卸表 9=我孫子等 4=特殊(小売以外))
            .gintTanaDate = 0

            '出力対象範囲を顧客以外の時に、指定できるようにする
            .gblnCCD_To_KYAKU = False

            '可視 True, 不可視 False ***(デバッグ優先項目)***
            .WindowState = FormWindowState.Minimized

            'グループ設定 0:GROUP BYなし 1:順序はキーの順番通り 2:順序は下の階層(明細)から
            .gPara基本(3).intGroup = 0

            '取得項目設定 True:取得する False:取得しない
            .gPara取得(39).blnGetFlag = True
            '取得項目設定 True:取得する False:取得しない
            .gPara取得(51).blnGetFlag = True

            '表示項目設定 True:取得する False:取得しない
            .gPara明細(1).blnGetFlag = True
            '表示項目設定 True:取得する False:取得しない
            .gPara明細(4).blnGetFlag = True
            '表示項目設定 True:取得する False:取得しない
            .gPara明細(6).blnGetFlag = True

            'インデックス設定 任意のヒントを設定する
            .gParaヒント(4).strHinto = " /*+ INDEX(urtzm urtzm_idx_1) */ "

            '入力項目／TNコンボ印刷項目用
            If gudt項目Data(1).mintFlag = 1 Then
                ' Only a global processing store (99999) reads the store range from the text
                ' boxes. Any other store is pinned as both From and To.
                If gintIni処理店舗 = 99999 Then
                    '処理店舗が全社の場合
                    If CLng(gFrmﾌﾟﾘﾝﾄ範囲.txt店舗From.Text) = 0 And CLng(gFrmﾌﾟﾘﾝﾄ範囲.txt店舗To.Text) >= 99999 Then
                        '全店の場合上と同じ扱い
                        '条件をセットしない
                        .gPara基本(3).blnWhereFlag = False
                    Else
                        ' For example, From "100" and To "200" set the condition to 100–200, while
                        ' 0 to 99999 or higher sets no condition. CLng raises an exception on
                        ' empty or non-numeric text.
                        .gPara基本(3).blnWhereFlag = True
                        .gPara基本(3).lngFrom = gFrmﾌﾟﾘﾝﾄ範囲.txt店舗From.Text
                        .gPara基本(3).lngTo = gFrmﾌﾟﾘﾝﾄ範囲.txt店舗To.Text
                    End If
                Else
                    '処理店舗が全社以外の場合
                    .gPara基本(3).blnWhereFlag = True
                    .gPara基本(3).lngFrom = gintIni処理店舗
                    .gPara基本(3).lngTo = gintIni処理店舗
                End If
            End If

            ' The range goes to gobjKmf even when blnWhereFlag is False, so whatever values the
            ' parameter currently holds are passed on.
            gobjKmf.StartTenpo = .gPara基本(3).lngFrom
            gobjKmf.EndTenpo = .gPara基本(3).lngTo
            .gPara基本(1).blnWhereFlag = True

        End With
    End Sub

    ' *******************************************************
    '　機能：PDFファイル出力処理
    '　戻値：0..正常終了の場合
    '　　　：1..キャンセルの場合
    '　　　：2..エラーの場合
    ' *******************************************************
    Private Function fncPDFFile_Out() As Integer

        ' Both full-width and half-width spaces are removed from the title. A title "売上 一覧" gives
        ' "売上一覧ＰＤＦ書出し" here and "売上一覧_" & gstrPGMID & ".PDF" as the default file name.
        gobjCommDB.mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "ＰＤＦ書出し"
        gobjCommDB.mstrCSV_Write_Path = gstrIniPDF_PATH
        gobjCommDB.mstrCSV_Write_Name = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "_" & gstrPGMID & ".PDF"
        gobjCommDB.mstrCSV_Write_Filter = "PDFファイル(*.pdf)|*.PDF"
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".PDF"
        ' Reuses the CSV writer's save-dialog routine with a PDF filter. Its result is read
        ' afterwards from mintCSV_Write_Status.
        gobjCommDB.pfcCSV_Write_Main()

        Dim intRtn As Integer

        intRtn = gobjCommDB.mintCSV_Write_Status
        Select Case intRtn
            Case 0  '正常終了の場合 
                With gobjCommDB
                    If .FncGET_MSG(29, 29) = True Then
                        gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                End With
                gFrmﾌﾟﾘﾝﾄ範囲.CntFP.cntsubFP_Disp(DISP_MSG_FRM)
            Case 1  'キャンセルの場合
                With gobjCommDB
                    If .FncGET_MSG(21, 21) = True Then
                        gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    gFrmﾌﾟﾘﾝﾄ範囲.CntFP.cntsubFP_Disp(DISP_MSG_FRM)
                End With
            ' Status 2 shows message 23. Any code other than 0, 1 or 2 falls to Case Else and
            ' message 20.
            Case 2
                With gobjCommDB
                    If .FncGET_MSG(23, 23) = True Then
                        gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    gFrmﾌﾟﾘﾝﾄ範囲.CntFP.cntsubFP_Disp(DISP_MSG_FRM)
                End With
            Case Else
                With gobjCommDB
                    If .FncGET_MSG(20, 20) = True Then
                        gFrmﾌﾟﾘﾝﾄ範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    gFrmﾌﾟﾘﾝﾄ範囲.CntFP.cntsubFP_Disp(DISP_MSG_FRM)
                End With
        End Select

        ' The raw status is returned unchanged, and the caller compares it only against 0.
        Return intRtn

    End Function

End Class
