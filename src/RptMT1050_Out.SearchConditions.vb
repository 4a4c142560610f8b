' Fills the search-condition header of a DataDynamics ActiveReports report from state held on
' other forms, and sets nothing else. sub検索条件設定処理 first puts the year of the From date on
' lblNENDO. It then walks item slots 1 to 20 of gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data and copies each switched-on
' item into the label row picked by its mintIndex. Each row has a name label, a From label, a "から"
' separator (Kara) and a To label. Values come from the date text boxes or from gFrm集計明細.gPara基本.
' Last, it writes a radio-button choice to lbl11. It only turns labels on and never hides one, so
' the forms' state must be final before the report runs it.
Imports System.Drawing.Printing
Imports System.Data.OracleClient
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Partial Public Class RptMT1050_Out
    Inherits DataDynamics.ActiveReports.ActiveReport

    ' 検索条件設定処理
    Private Sub sub検索条件設定処理()

        ' Shared counter for both loops. In the first loop it is the slot position in gudt項目Data,
        ' and the inner Select Case i blocks test that position, not the item's mintIndex. In the
        ' second loop it indexes gudtラジオボックス項目Data.
        Dim i As Integer

        ' CDate parses the From date text with the current culture, and an empty or non-date
        ' string raises an InvalidCastException that this routine does not catch. The "yyyy"
        ' format keeps only the calendar year. A From date in year N prints as N followed by 年度,
        ' with no shift for a fiscal year that starts mid-year.
        lblNENDO.Value = Format(CDate(gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text), "yyyy") & "年度"

        '抽出条件
        For i = 1 To 20
            ' Row mapping is mintIndex n to label set lbl(n-1), for n from 3 to 11. For example,
            ' mintIndex 7 fills lbl6, lbl6From, lbl6Kara and lbl6To. Values outside 3 to 11 fall
            ' through with no effect. If two slots share a mintIndex, the later slot overwrites
            ' the earlier slot's text, because slots run in ascending order. The array must accept
            ' indexes 1 to 20.
            Select Case gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintIndex
                ' The ON flag is tested here, but the branch is empty, so an item with mintIndex 1
                ' never reaches the report header.
                Case 1 '店・所
                    If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintFlag = 1 Then 'ON
                    End If
                ' mintIndex 2 has no label row and is ignored whether or not it is switched on.
                Case 2

                ' This block fills the lbl2 row. The eight blocks that follow repeat its steps
                ' with another label set, so a change to the rules here has to be copied into all
                ' nine. The steps are: reveal the range labels, write the To value, show the name
                ' and From, write the From value, then apply the placeholder values for all-zero
                ' ranges.
                Case 3      'ｵｰﾀﾞｰﾅﾝﾊﾞｰ
                    ' Nothing in the row changes unless the item is switched on. A row whose item
                    ' is off keeps the visibility and text it had before the routine ran.
                    If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintFlag = 1 Then 'ON
                        ' mintToTxtFlag = 1 marks an item that has an upper bound. Without it,
                        ' only the name and From labels are shown, unless the date-slot rule
                        ' further down reveals the To side.
                        If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintToTxtFlag = 1 Then '範囲項目あり？

                            ' The separator and To label are shown as a pair, so a range never
                            ' prints without its "から" between the bounds.
                            Me.lbl2Kara.Visible = True
                            Me.lbl2To.Visible = True

                            '検針日とフリー以外はテキストボックスから取得
                            Select Case i
                                ' The test is on the slot position i, not on mintIndex. The date
                                ' text box feeds only the item stored in slot 3, whichever label
                                ' row that item maps to.
                                Case 3       '日付時間
                                    Me.lbl2To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text

                                ' Slots 8 and 10 are left alone on purpose by these empty cases.
                                ' Their To label keeps whatever text it already had, even though
                                ' it was just made visible.
                                Case 8

                                Case 10
                                Case Else
                                    ' The bound is read from gPara基本 at the index given by
                                    ' mintKey, so mintKey must be a valid index into that array.
                                    ' The value is written as is, with no padding or fixed width.
                                    Me.lbl2To.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo
                            End Select

                        End If

                        ' The name and From labels are shown for every switched-on item, with or
                        ' without a range.
                        Me.lbl2.Visible = True                                      '項目辺名
                        Me.lbl2From.Visible = True                                  '項目

                        ' Asterisks are stripped from the item name before display, so a name
                        ' stored as "*X*" prints as "X". Every asterisk is removed, not only
                        ' leading or trailing ones.
                        Me.lbl2.Text = Replace(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mstrName, "*", "")

                        '検針日とフリー以外はテキストボックスから取得
                        Select Case i
                            Case 3      '日付時間
                                ' For the item in slot 3, From comes straight from the date text
                                ' box as typed, not from gPara基本.
                                Me.lbl2From.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text

                                '-- 2010.01.21 Add Start
                                If gintRbnFlag2 = 6 Then
                                    ' 検針日時
                                    Me.lbl2Kara.Visible = True
                                    ' With gintRbnFlag2 = 6, the date slot shows a To side even
                                    ' when mintToTxtFlag is not 1, so a date item without the
                                    ' range flag still prints as a range.
                                    Me.lbl2To.Visible = True

                                    Me.lbl2To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text
                                End If
                                '-- 2010.01.21 Add End
                            Case 8

                            ' Slot 10, like slot 8, leaves From with its previous text.
                            Case 10
                            Case Else
                                ' Lower bound from gPara基本 for every slot other than 3, 8 and 10,
                                ' keyed by mintKey exactly as the To value above.
                                Me.lbl2From.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom
                        End Select

                        '2009/03/04 ｽﾗｯｼｭ追加対応↓---------------------------------------------------------
                        Select Case gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey
                            ' This placeholder step keys on mintKey, not on i or mintIndex. When
                            ' both bounds of the item are zero, it replaces the From and To text
                            ' with the fixed strings below. It runs after the earlier assignments,
                            ' so it overrides them, including the date text of slot 3 if that
                            ' item's mintKey is in this list. It writes the To text even when the
                            ' To label stayed hidden, and then the new text does not print.
                            Case 3       '顧客コード''１２桁のFromを10桁で表示するため
                                ' Both bounds must be zero. For example, with mintKey 3, lngFrom
                                ' 120 and lngTo 0, the test fails and the labels keep 120 and 0.
                                ' With mintKey 3 and both bounds 0, they become "0" and "99999".
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl2From.Text = "0"
                                    Me.lbl2To.Text = "99999"
                                End If
                            ' For mintKey 5, an all-zero range prints as "0" to "9999".
                            Case 5      '郵便番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl2From.Text = "0"
                                    Me.lbl2To.Text = "9999"
                                End If
                            ' mintKey 6 gets the same "0" to "9999" pair as mintKey 5.
                            Case 6      ''９桁のFromを7桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl2From.Text = "0"
                                    Me.lbl2To.Text = "9999"
                                End If
                            ' mintKey 10 and mintKey 12 both print an all-zero range as "0" to a
                            ' thirteen-digit run of nines.
                            Case 10     ''１３桁のFromを11桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl2From.Text = "0"
                                    Me.lbl2To.Text = "9999999999999"
                                End If
                            Case 12
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl2From.Text = "0"
                                    Me.lbl2To.Text = "9999999999999"
                                End If
                            ' For mintKey 22, an all-zero range becomes "0" to "99999", the same
                            ' pair as mintKey 3.
                            Case 22    '地区   ''5桁のFromを4桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl2From.Text = "0"
                                    Me.lbl2To.Text = "99999"
                                End If
                            ' For mintKey 24, an all-zero range becomes "0" to "99".
                            Case 24     ''２桁のFromを１桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl2From.Text = "0"
                                    Me.lbl2To.Text = "99"
                                End If
                            ' mintKey 25 is the only key whose placeholders contain a hyphen,
                            ' "000-0000" to "999-9999". Both strings are fixed text, not built
                            ' from the bounds.
                            Case 25     '電話番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    ' Any mintKey not listed in this Select keeps the raw values,
                                    ' so an all-zero range prints "0" for both bounds.
                                    Me.lbl2From.Text = "000-0000"
                                    Me.lbl2To.Text = "999-9999"
                                End If
                        End Select
                        '2009/03/04 ｽﾗｯｼｭ追加対応↑---------------------------------------------------------

                    End If


                ' Same steps as the lbl2 block, aimed at the lbl3 row, for items whose mintIndex
                ' is 4.
                Case 4      '期間報告年月
                    If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintFlag = 1 Then 'ON
                        ' With the range flag off, lbl3Kara and lbl3To keep their previous
                        ' visibility, unless the date-slot rule below turns them on.
                        If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintToTxtFlag = 1 Then '範囲項目あり？

                            Me.lbl3Kara.Visible = True
                            Me.lbl3To.Visible = True

                            '検針日とフリー以外はテキストボックスから取得
                            Select Case i
                                Case 3      '日付時間
                                    Me.lbl3To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text

                                Case 8

                                Case 10
                                Case Else
                                    ' Example: an item in slot 5 with mintIndex 4, mintKey 12 and
                                    ' gPara基本(12).lngTo = 500 puts "500" in lbl3To.
                                    Me.lbl3To.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo
                            End Select

                        End If

                        Me.lbl3.Visible = True                                      '項目辺名
                        Me.lbl3From.Visible = True                                  '項目

                        ' The lbl3 name is derived the same way as lbl2, by removing asterisks
                        ' from mstrName.
                        Me.lbl3.Text = Replace(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mstrName, "*", "")

                        '検針日とフリー以外はテキストボックスから取得
                        Select Case i
                            Case 3      '日付時間
                                ' Reached only when slot 3 holds the item with mintIndex 4. The
                                ' slot test and the row test are independent.
                                Me.lbl3From.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text

                                '-- 2010.01.21 Add Start
                                If gintRbnFlag2 = 6 Then
                                    ' 検針日時
                                    Me.lbl3Kara.Visible = True
                                    Me.lbl3To.Visible = True

                                    ' Same gintRbnFlag2 = 6 rule as the lbl2 row: the date To is
                                    ' shown and filled whatever mintToTxtFlag says.
                                    Me.lbl3To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text
                                End If
                                '-- 2010.01.21 Add End
                            Case 8

                            Case 10
                            Case Else
                                Me.lbl3From.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom
                        End Select

                        '2009/03/04 ｽﾗｯｼｭ追加対応↓---------------------------------------------------------
                        Select Case gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey
                            ' The placeholder override is identical to the lbl2 row and again
                            ' depends only on mintKey and the two bounds, so every row behaves the
                            ' same way.
                            Case 3       '顧客コード''１２桁のFromを10桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl3From.Text = "0"
                                    Me.lbl3To.Text = "99999"
                                End If
                            Case 5      '郵便番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl3From.Text = "0"
                                    Me.lbl3To.Text = "9999"
                                End If
                            ' mintKey 6 here also yields "0" to "9999".
                            Case 6      'Fromを7桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl3From.Text = "0"
                                    Me.lbl3To.Text = "9999"
                                End If
                            Case 10     ''１３桁のFromを11桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl3From.Text = "0"
                                    Me.lbl3To.Text = "9999999999999"
                                End If
                            Case 12
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl3From.Text = "0"
                                    Me.lbl3To.Text = "9999999999999"
                                End If
                            Case 22    '地区   ''5桁のFromを4桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl3From.Text = "0"
                                    Me.lbl3To.Text = "99999"
                                End If
                            Case 24     ''２桁のFromを１桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl3From.Text = "0"
                                    Me.lbl3To.Text = "99"
                                End If
                            Case 25     '電話番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl3From.Text = "000-0000"
                                    Me.lbl3To.Text = "999-9999"
                                End If
                        End Select
                        '2009/03/04 ｽﾗｯｼｭ追加対応↑---------------------------------------------------------
                    End If

                ' lbl4 row, driven by items with mintIndex 5. The steps and the slot-based
                ' exceptions for 3, 8 and 10 are the same as in the lbl2 block.
                Case 5      '期間入金年月
                    If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintFlag = 1 Then 'ON
                        ' The range flag reveals lbl4Kara and lbl4To before either bound is
                        ' written, so a visible To with no value can occur for slots 8 and 10.
                        If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintToTxtFlag = 1 Then '範囲項目あり？
                            Me.lbl4Kara.Visible = True
                            Me.lbl4To.Visible = True
                            '検針日とフリー以外はテキストボックスから取得
                            Select Case i
                                Case 3      '日付時間
                                    Me.lbl4To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text

                                Case 8

                                Case 10
                                Case Else
                                    Me.lbl4To.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo
                            End Select

                        End If

                        Me.lbl4.Visible = True                                      '項目辺名
                        Me.lbl4From.Visible = True                                  '項目

                        ' If two switched-on slots both map to mintIndex 5, the name written last,
                        ' from the higher slot, is the one printed.
                        Me.lbl4.Text = Replace(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mstrName, "*", "")

                        '検針日とフリー以外はテキストボックスから取得
                        Select Case i
                            Case 3      '日付時間
                                Me.lbl4From.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text

                                '-- 2010.01.21 Add Start
                                If gintRbnFlag2 = 6 Then
                                    ' 検針日時
                                    Me.lbl4Kara.Visible = True
                                    Me.lbl4To.Visible = True

                                    ' The date To for this row is filled only when gintRbnFlag2
                                    ' equals 6 exactly, and no other value of that flag has an
                                    ' effect here.
                                    Me.lbl4To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text
                                End If
                                '-- 2010.01.21 Add End
                            Case 8

                            Case 10
                            Case Else
                                Me.lbl4From.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom
                        End Select

                        '2009/03/04 ｽﾗｯｼｭ追加対応↓---------------------------------------------------------
                        Select Case gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey
                            Case 3      '顧客コード''１２桁のFromを10桁で表示するため
                                ' Zero test for the lbl4 row. Example: mintKey 24 with both bounds
                                ' 0 prints "0" and "99" in lbl4From and lbl4To.
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl4From.Text = "0"
                                    Me.lbl4To.Text = "99999"
                                End If
                            Case 5      '郵便番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl4From.Text = "0"
                                    Me.lbl4To.Text = "9999"
                                End If
                            Case 6      '９桁のFromを7桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl4From.Text = "0"
                                    Me.lbl4To.Text = "9999"
                                End If
                            Case 10     ''１３桁のFromを11桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl4From.Text = "0"
                                    Me.lbl4To.Text = "9999999999999"
                                End If
                            Case 12
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl4From.Text = "0"
                                    Me.lbl4To.Text = "9999999999999"
                                End If
                            Case 22    '地区   ''5桁のFromを4桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl4From.Text = "0"
                                    Me.lbl4To.Text = "99999"
                                End If
                            Case 24     ''２桁のFromを１桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl4From.Text = "0"
                                    Me.lbl4To.Text = "99"
                                End If
                            Case 25     '電話番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl4From.Text = "000-0000"
                                    Me.lbl4To.Text = "999-9999"
                                End If
                        End Select
                        '2009/03/04 ｽﾗｯｼｭ追加対応↑---------------------------------------------------------

                    End If

                ' lbl5 row, for items with mintIndex 6. The steps are the same as in the lbl2
                ' block.
                Case 6   '処理区分
                    If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintFlag = 1 Then 'ON
                        If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintToTxtFlag = 1 Then '範囲項目あり？
                            Me.lbl5Kara.Visible = True
                            Me.lbl5To.Visible = True
                            '検針日とフリー以外はテキストボックスから取得
                            Select Case i
                                Case 3      '日付時間
                                    Me.lbl5To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text

                                Case 8

                                Case 10
                                Case Else
                                    ' To value for the lbl5 row, written only when the range flag
                                    ' is set and the slot is not 3, 8 or 10.
                                    Me.lbl5To.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo
                            End Select

                        End If

                        Me.lbl5.Visible = True                                      '項目辺名
                        Me.lbl5From.Visible = True                                  '項目

                        ' The name label is filled only here and only for a switched-on item, so
                        ' with the item off it keeps its earlier text.
                        Me.lbl5.Text = Replace(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mstrName, "*", "")

                        '検針日とフリー以外はテキストボックスから取得
                        Select Case i
                            Case 3      '日付時間
                                Me.lbl5From.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text

                                '-- 2010.01.21 Add Start
                                If gintRbnFlag2 = 6 Then
                                    ' 検針日時
                                    Me.lbl5Kara.Visible = True
                                    Me.lbl5To.Visible = True

                                    Me.lbl5To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text
                                End If
                                '-- 2010.01.21 Add End
                            Case 8

                            Case 10
                            Case Else
                                ' From value for the lbl5 row. It can still be replaced by the
                                ' placeholder step that follows.
                                Me.lbl5From.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom
                        End Select

                        '2009/03/04 ｽﾗｯｼｭ追加対応↓---------------------------------------------------------
                        Select Case gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey
                            Case 3       '顧客コード''１２桁のFromを10桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl5From.Text = "0"
                                    Me.lbl5To.Text = "99999"
                                End If
                            Case 5      '郵便番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl5From.Text = "0"
                                    Me.lbl5To.Text = "9999"
                                End If
                            Case 6      ''９桁のFromを7桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl5From.Text = "0"
                                    Me.lbl5To.Text = "9999"
                                End If
                            Case 10     ''１３桁のFromを11桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl5From.Text = "0"
                                    Me.lbl5To.Text = "9999999999999"
                                End If
                            Case 12
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl5From.Text = "0"
                                    Me.lbl5To.Text = "9999999999999"
                                End If
                            Case 22    '地区   ''5桁のFromを4桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl5From.Text = "0"
                                    Me.lbl5To.Text = "99999"
                                End If
                            Case 24     ''２桁のFromを１桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl5From.Text = "0"
                                    Me.lbl5To.Text = "99"
                                End If
                            Case 25     '電話番号
                                ' Example: an item with mintKey 25 and lngFrom = lngTo = 0 shows
                                ' "000-0000" and "999-9999", not "0" and "0".
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl5From.Text = "000-0000"
                                    Me.lbl5To.Text = "999-9999"
                                End If
                        End Select
                        '2009/03/04 ｽﾗｯｼｭ追加対応↑---------------------------------------------------------

                    End If

                ' lbl6 row, for items with mintIndex 7. The steps are the same as in the lbl2
                ' block.
                Case 7   '入金区分
                    If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintFlag = 1 Then 'ON
                        If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintToTxtFlag = 1 Then '範囲項目あり？
                            Me.lbl6Kara.Visible = True
                            Me.lbl6To.Visible = True
                            '検針日とフリー以外はテキストボックスから取得
                            Select Case i
                                Case 3      '日付時間
                                    Me.lbl6To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text

                                Case 8

                                Case 10
                                Case Else
                                    ' To value for the lbl6 row, taken from gPara基本 at mintKey.
                                    Me.lbl6To.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo
                            End Select

                        End If

                        Me.lbl6.Visible = True                                      '項目辺名
                        Me.lbl6From.Visible = True                                  '項目

                        Me.lbl6.Text = Replace(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mstrName, "*", "")

                        '検針日とフリー以外はテキストボックスから取得
                        Select Case i
                            Case 3      '日付時間
                                ' The date text goes to lbl6From only when the item for this row
                                ' sits in slot 3.
                                Me.lbl6From.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text

                                '-- 2010.01.21 Add Start
                                If gintRbnFlag2 = 6 Then
                                    ' 検針日時
                                    Me.lbl6Kara.Visible = True
                                    Me.lbl6To.Visible = True

                                    Me.lbl6To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text
                                End If
                                '-- 2010.01.21 Add End
                            Case 8

                            Case 10
                            Case Else
                                Me.lbl6From.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom
                        End Select

                        '2009/03/04 ｽﾗｯｼｭ追加対応↓---------------------------------------------------------
                        Select Case gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey
                            Case 3       '顧客コード''１２桁のFromを10桁で表示するため
                                ' Placeholder test for the lbl6 row. The earlier assignments have
                                ' already run, so this step wins whenever it applies.
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl6From.Text = "0"
                                    Me.lbl6To.Text = "99999"
                                End If
                            Case 5      '郵便番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl6From.Text = "0"
                                    Me.lbl6To.Text = "9999"
                                End If
                            Case 6      'Fromを7桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl6From.Text = "0"
                                    Me.lbl6To.Text = "9999"
                                End If
                            Case 10     ''１３桁のFromを11桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl6From.Text = "0"
                                    Me.lbl6To.Text = "9999999999999"
                                End If
                            Case 12
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl6From.Text = "0"
                                    Me.lbl6To.Text = "9999999999999"
                                End If
                            Case 22    '地区   ''5桁のFromを4桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl6From.Text = "0"
                                    Me.lbl6To.Text = "99999"
                                End If
                            Case 24     ''２桁のFromを１桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl6From.Text = "0"
                                    Me.lbl6To.Text = "99"
                                End If
                            Case 25     '電話番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl6From.Text = "000-0000"
                                    Me.lbl6To.Text = "999-9999"
                                End If
                        End Select
                        '2009/03/04 ｽﾗｯｼｭ追加対応↑---------------------------------------------------------

                    End If

                ' lbl7 row, for items with mintIndex 8. Only the slot test (Select Case i) skips
                ' slot 8; an item with mintIndex 8 stored in any other slot still gets its gPara基本
                ' values.
                Case 8   '伺い区分
                    If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintFlag = 1 Then 'ON
                        If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintToTxtFlag = 1 Then '範囲項目あり？
                            Me.lbl7Kara.Visible = True
                            Me.lbl7To.Visible = True
                            '検針日とフリー以外はテキストボックスから取得
                            Select Case i
                                Case 3      '日付時間
                                    Me.lbl7To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text

                                ' Empty case by slot position. It does not refer to this row's
                                ' mintIndex, which is also 8.
                                Case 8

                                Case 10
                                Case Else
                                    Me.lbl7To.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo
                            End Select

                        End If

                        Me.lbl7.Visible = True                                      '項目辺名
                        Me.lbl7From.Visible = True                                  '項目

                        Me.lbl7.Text = Replace(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mstrName, "*", "")

                        '検針日とフリー以外はテキストボックスから取得
                        Select Case i
                            Case 3      '日付時間
                                Me.lbl7From.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text

                                '-- 2010.01.21 Add Start
                                If gintRbnFlag2 = 6 Then
                                    ' 検針日時
                                    Me.lbl7Kara.Visible = True
                                    Me.lbl7To.Visible = True

                                    Me.lbl7To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text
                                End If
                                '-- 2010.01.21 Add End
                            Case 8

                            Case 10
                            Case Else
                                ' From value for the lbl7 row, read from the gPara基本 element at
                                ' mintKey.
                                Me.lbl7From.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom
                        End Select

                        '2009/03/04 ｽﾗｯｼｭ追加対応↓---------------------------------------------------------
                        Select Case gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey
                            Case 3       '顧客コード''１２桁のFromを10桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl7From.Text = "0"
                                    Me.lbl7To.Text = "99999"
                                End If
                            Case 5      '郵便番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl7From.Text = "0"
                                    Me.lbl7To.Text = "9999"
                                End If
                            Case 6      'Fromを7桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl7From.Text = "0"
                                    Me.lbl7To.Text = "9999"
                                End If
                            Case 10     ''１３桁のFromを11桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl7From.Text = "0"
                                    Me.lbl7To.Text = "9999999999999"
                                End If
                            Case 12
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl7From.Text = "0"
                                    Me.lbl7To.Text = "9999999999999"
                                End If
                            Case 22    '地区   ''5桁のFromを4桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl7From.Text = "0"
                                    Me.lbl7To.Text = "99999"
                                End If
                            Case 24     ''２桁のFromを１桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl7From.Text = "0"
                                    Me.lbl7To.Text = "99"
                                End If
                            ' mintKey 25 in the lbl7 row gives the same hyphenated placeholders as
                            ' in every other row.
                            Case 25     '電話番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl7From.Text = "000-0000"
                                    Me.lbl7To.Text = "999-9999"
                                End If
                        End Select
                        '2009/03/04 ｽﾗｯｼｭ追加対応↑---------------------------------------------------------

                    End If

                ' lbl8 row, for items with mintIndex 9. The steps are the same as in the lbl2
                ' block.
                Case 9   '担当所
                    If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintFlag = 1 Then 'ON
                        If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintToTxtFlag = 1 Then '範囲項目あり？
                            Me.lbl8Kara.Visible = True
                            Me.lbl8To.Visible = True
                            '検針日とフリー以外はテキストボックスから取得
                            Select Case i
                                Case 3      '日付時間
                                    Me.lbl8To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text

                                Case 8

                                Case 10
                                Case Else
                                    ' To value for the lbl8 row. It has the same index-range
                                    ' requirement on mintKey as the other rows.
                                    Me.lbl8To.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo
                            End Select

                        End If

                        Me.lbl8.Visible = True                                      '項目辺名
                        Me.lbl8From.Visible = True                                  '項目

                        Me.lbl8.Text = Replace(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mstrName, "*", "")

                        '検針日とフリー以外はテキストボックスから取得
                        Select Case i
                            Case 3      '日付時間
                                Me.lbl8From.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text

                                '-- 2010.01.21 Add Start
                                If gintRbnFlag2 = 6 Then
                                    ' 検針日時
                                    Me.lbl8Kara.Visible = True
                                    Me.lbl8To.Visible = True

                                    Me.lbl8To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text
                                End If
                                '-- 2010.01.21 Add End
                            Case 8

                            Case 10
                            Case Else
                                ' From value for the lbl8 row. For slots 8 and 10 it keeps the
                                ' label's previous text.
                                Me.lbl8From.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom
                        End Select

                        '2009/03/04 ｽﾗｯｼｭ追加対応↓---------------------------------------------------------
                        Select Case gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey
                            Case 3       '顧客コード''１２桁のFromを10桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl8From.Text = "0"
                                    Me.lbl8To.Text = "99999"
                                End If
                            Case 5      '郵便番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl8From.Text = "0"
                                    Me.lbl8To.Text = "9999"
                                End If
                            Case 6      'Fromを7桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl8From.Text = "0"
                                    Me.lbl8To.Text = "9999"
                                End If
                            Case 10     ''１３桁のFromを11桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl8From.Text = "0"
                                    Me.lbl8To.Text = "9999999999999"
                                End If
                            Case 12
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl8From.Text = "0"
                                    Me.lbl8To.Text = "9999999999999"
                                End If
                            ' mintKey 22 in the lbl8 row yields "0" to "99999".
                            Case 22    '地区   ''5桁のFromを4桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl8From.Text = "0"
                                    Me.lbl8To.Text = "99999"
                                End If
                            Case 24     ''２桁のFromを１桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl8From.Text = "0"
                                    Me.lbl8To.Text = "99"
                                End If
                            Case 25     '電話番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl8From.Text = "000-0000"
                                    Me.lbl8To.Text = "999-9999"
                                End If
                        End Select
                        '2009/03/04 ｽﾗｯｼｭ追加対応↑---------------------------------------------------------

                    End If

                ' lbl9 row, for items with mintIndex 10. The steps are the same as in the lbl2
                ' block.
                Case 10   '担当者名
                    If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintFlag = 1 Then 'ON
                        If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintToTxtFlag = 1 Then '範囲項目あり？
                            Me.lbl9Kara.Visible = True
                            Me.lbl9To.Visible = True
                            '検針日とフリー以外はテキストボックスから取得
                            Select Case i
                                Case 3      '日付時間
                                    Me.lbl9To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text

                                Case 8

                                Case 10
                                Case Else
                                    ' To value for the lbl9 row. It is skipped for slots 3, 8 and
                                    ' 10, which are handled by the date rule or left unchanged.
                                    Me.lbl9To.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo
                            End Select

                        End If

                        Me.lbl9.Visible = True                                      '項目辺名
                        Me.lbl9From.Visible = True                                  '項目

                        Me.lbl9.Text = Replace(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mstrName, "*", "")

                        '検針日とフリー以外はテキストボックスから取得
                        Select Case i
                            Case 3      '日付時間
                                Me.lbl9From.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text

                                '-- 2010.01.21 Add Start
                                If gintRbnFlag2 = 6 Then
                                    ' 検針日時
                                    Me.lbl9Kara.Visible = True
                                    Me.lbl9To.Visible = True

                                    Me.lbl9To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text
                                End If
                                '-- 2010.01.21 Add End
                            Case 8

                            ' Slot 10 writes nothing to lbl9From, so a switched-on item in slot 10
                            ' shows its name beside whatever the From label already held.
                            Case 10
                            Case Else
                                Me.lbl9From.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom
                        End Select

                        '2009/03/04 ｽﾗｯｼｭ追加対応↓---------------------------------------------------------
                        Select Case gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey
                            Case 3       '顧客コード''１２桁のFromを10桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl9From.Text = "0"
                                    Me.lbl9To.Text = "99999"
                                End If
                            Case 5      '郵便番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl9From.Text = "0"
                                    Me.lbl9To.Text = "9999"
                                End If
                            Case 6      'Fromを7桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl9From.Text = "0"
                                    Me.lbl9To.Text = "9999"
                                End If
                            ' All-zero bounds with mintKey 10 give "0" and a thirteen-digit run of
                            ' nines in the lbl9 row.
                            Case 10     ''１３桁のFromを11桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl9From.Text = "0"
                                    Me.lbl9To.Text = "9999999999999"
                                End If
                            Case 12
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl9From.Text = "0"
                                    Me.lbl9To.Text = "9999999999999"
                                End If
                            Case 22    '地区   ''5桁のFromを4桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl9From.Text = "0"
                                    Me.lbl9To.Text = "99999"
                                End If
                            Case 24     ''２桁のFromを１桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl9From.Text = "0"
                                    Me.lbl9To.Text = "99"
                                End If
                            Case 25     '電話番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl9From.Text = "000-0000"
                                    Me.lbl9To.Text = "999-9999"
                                End If
                        End Select
                        '2009/03/04 ｽﾗｯｼｭ追加対応↑---------------------------------------------------------

                    End If

                ' lbl10 row, for items with mintIndex 11, the last row this loop fills. Any
                ' mintIndex above 11 is ignored.
                Case 11   '検針員
                    If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintFlag = 1 Then 'ON
                        If gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintToTxtFlag = 1 Then '範囲項目あり？
                            Me.lbl10Kara.Visible = True
                            Me.lbl10To.Visible = True
                            '検針日とフリー以外はテキストボックスから取得
                            Select Case i
                                Case 3      '日付時間
                                    Me.lbl10To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text

                                Case 8

                                Case 10
                                Case Else
                                    ' To value for the lbl10 row, read from gPara基本 at mintKey.
                                    Me.lbl10To.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo
                            End Select

                        End If

                        Me.lbl10.Visible = True                                      '項目辺名
                        Me.lbl10From.Visible = True                                  '項目

                        Me.lbl10.Text = Replace(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mstrName, "*", "")

                        '検針日とフリー以外はテキストボックスから取得
                        Select Case i
                            Case 3      '日付時間
                                Me.lbl10From.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付From.Text

                                '-- 2010.01.21 Add Start
                                If gintRbnFlag2 = 6 Then
                                    ' 検針日時
                                    Me.lbl10Kara.Visible = True
                                    Me.lbl10To.Visible = True

                                    Me.lbl10To.Text = gFrmﾌﾟﾘﾝﾄ範囲.txt日付To.Text
                                End If
                                '-- 2010.01.21 Add End
                            Case 8

                            Case 10
                            Case Else
                                ' From value for the lbl10 row, taken from the same gPara基本
                                ' element as its To.
                                Me.lbl10From.Text = gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom
                        End Select

                        '2009/03/04 ｽﾗｯｼｭ追加対応↓---------------------------------------------------------
                        Select Case gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey
                            Case 3       '顧客コード''１２桁のFromを10桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl10From.Text = "0"
                                    Me.lbl10To.Text = "99999"
                                End If
                            Case 5      '郵便番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl10From.Text = "0"
                                    Me.lbl10To.Text = "9999"
                                End If
                            Case 6      'Fromを7桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl10From.Text = "0"
                                    Me.lbl10To.Text = "9999"
                                End If
                            Case 10     ''１３桁のFromを11桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl10From.Text = "0"
                                    Me.lbl10To.Text = "9999999999999"
                                End If
                            Case 12
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl10From.Text = "0"
                                    Me.lbl10To.Text = "9999999999999"
                                End If
                            Case 22    '地区   ''5桁のFromを4桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl10From.Text = "0"
                                    Me.lbl10To.Text = "99999"
                                End If
                            Case 24     ''２桁のFromを１桁で表示するため
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl10From.Text = "0"
                                    Me.lbl10To.Text = "99"
                                End If
                            ' Last placeholder case of the last row. After it, the loop moves on
                            ' to the next slot and ends after slot 20.
                            Case 25     '電話番号
                                If gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngFrom = 0 And gFrm集計明細.gPara基本(gFrmﾌﾟﾘﾝﾄ範囲.gudt項目Data(i).mintKey).lngTo = 0 Then
                                    Me.lbl10From.Text = "000-0000"
                                    Me.lbl10To.Text = "999-9999"
                                End If
                        End Select
                        '2009/03/04 ｽﾗｯｼｭ追加対応↑---------------------------------------------------------
                    End If
            End Select
        Next i

        ' Second pass over the radio-button items. Only slot 1 has any code; the slot 2 branch is
        ' empty, so a second radio group never appears on the report.
        For i = 1 To 2
            If i = 1 Then
                ' The group must be switched on. Otherwise lbl11 is left exactly as it was.
                If gudtラジオボックス項目Data(i).mintFlag = 1 Then 'ON

                    ' lbl11 is made visible before its text is chosen. If gintRbnFlag1 is not
                    ' between 1 and 4, the label shows with its previous text.
                    Me.lbl11.Visible = True     '項目

                    ' gintRbnFlag1 selects which of the four choice names is appended. The values
                    ' 1, 2, 3 and 4 pick mstrchkNm1 to mstrchkNm4 in order.
                    If gintRbnFlag1 = 1 Then
                        ' The text is the group name, two spaces, then the chosen name. For
                        ' example, group "G" with choice "A" prints "G  A".
                        Me.lbl11.Text = gudtラジオボックス項目Data(i).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(i).mstrchkNm1

                    ElseIf gintRbnFlag1 = 2 Then
                        Me.lbl11.Text = gudtラジオボックス項目Data(i).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(i).mstrchkNm2

                    ElseIf gintRbnFlag1 = 3 Then
                        Me.lbl11.Text = gudtラジオボックス項目Data(i).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(i).mstrchkNm3

                    ElseIf gintRbnFlag1 = 4 Then
                        ' Fourth and last choice. No Else branch follows, so other flag values add
                        ' no text.
                        Me.lbl11.Text = gudtラジオボックス項目Data(i).mstrGbxNm & Space(2) & gudtラジオボックス項目Data(i).mstrchkNm4

                    End If
                End If
            ElseIf i = 2 Then

            End If

        Next i

    End Sub

End Class
