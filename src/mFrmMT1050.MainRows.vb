' Merges pre-aggregated source rows into gdtbMain, keyed by TENPO, for a type number from 1 to 48.
' subdtbData_To_dtbMain_Syori picks the source table from the type and passes each row, with the
' type, to subRowData_Syori. subRowData_Syori copies the row's figures into the shared gItemData
' and looks up the matching gdtbMain row. It updates that row if it exists, or else calls
' subMain_Insert, which zeroes every column, applies the update and then adds the row. When
' gblnAllTenpo is True, each source row is applied a second time to a row keyed 99999. gdtbMain
' must have a single-column primary key, and the source tables must be filled before the first
' call.
Option Strict Off
Option Explicit On 

Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports DataDynamics.ActiveReports.Export.Pdf
Imports MT1050.ModMT1050_Main
Imports MT1050.cls共通処理

Partial Public Class mFrmMT1050
    Inherits System.Windows.Forms.Form

#Region "定数定義"
    Private Const C_F設定 As Integer = 17
    Private Const C_ﾚﾎﾟｰﾄ As Integer = 14
    Private Const C_レジ As Integer = 15
#End Region

#Region "プライベート関数"
    ''' <summary>
    ''' 集計データをメインテーブルへ反映する
    ''' </summary>
    ''' <param name="Type"></param>
    ''' <remarks></remarks>
    Private Sub subdtbData_To_dtbMain_Syori(ByVal Type As Integer)
        ' Loop index shared by every branch below; each branch resets it to 0, so no state leaks
        ' between calls.
        Dim intIdx As Integer
        ' Row count captured once before looping, so the upper bound is Count - 1 and an empty
        ' table (Count = 0) runs the loop zero times.
        Dim Count As Integer
        With gFrm集計明細
            ' Every branch hands its own type number to subRowData_Syori.
            Select Case Type
                ' Types 1 through 24 all read the same source, gudtOutTable_1 on gFrm集計明細, so that
                ' table must hold the rows for whichever type is requested when this runs. Only
                ' the number passed on differs, and subRowData_Syori uses it to pick the column
                ' set.
                Case Is = 1
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(1, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case Is = 2
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(2, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case Is = 3
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(3, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case Is = 4
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(4, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case Is = 5
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(5, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case Is = 6
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(6, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case Is = 7
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(7, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case Is = 8
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(8, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case Is = 9
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(9, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                ' From here the cases are written as plain values instead of "Is =", but both
                ' forms match the same single value.
                Case 10
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(10, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case 11
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(11, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case 12
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(12, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case 13
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(13, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case 14
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(14, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case 15
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(15, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case 16
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(16, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case 17
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(17, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case 18
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(18, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case 19
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(19, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case 20
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(20, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case 21
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(21, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case 22
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(22, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case 23
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(23, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                Case 24
                    Count = .gudtOutTable_1.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(24, .gudtOutTable_1.Rows(intIdx))
                    Next intIdx
                ' Types 25 through 48 read gdtbMemberCount instead of gudtOutTable_1.
                ' subRowData_Syori treats every type of 25 or more with the other column layout
                ' (TENPO and MEMSUU). A type outside 1 to 48 matches no case and returns without
                ' touching gdtbMain.
                Case 25
                    ' gdtbMemberCount is used without the With prefix, so it is resolved on this
                    ' form or an imported module, not on gFrm集計明細.
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(25, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 26
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(26, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 27
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(27, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 28
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(28, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 29
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(29, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 30
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(30, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 31
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(31, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 32
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(32, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 33
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(33, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 34
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(34, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 35
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(35, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 36
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(36, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 37
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(37, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 38
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(38, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 39
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(39, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 40
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(40, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 41
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(41, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 42
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(42, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 43
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(43, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 44
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(44, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 45
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(45, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 46
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(46, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 47
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(47, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
                Case 48
                    Count = gdtbMemberCount.Rows.Count
                    For intIdx = 0 To Count - 1
                        Call subRowData_Syori(48, gdtbMemberCount.Rows(intIdx))
                    Next intIdx
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Applies one source row to gdtbMain for the given type. It fills gItemData from the row, then
    ''' finds or creates the main row for that TENPO and applies the type. If gblnAllTenpo is True,
    ''' it repeats the find-or-create for the 99999 row. For example, a row with GTENPO 12 and
    ''' gblnAllTenpo True touches both the row keyed 12 and the row keyed 99999. This can create up
    ''' to two new main rows per source row.
    ''' </summary>
    Private Sub subRowData_Syori(ByVal intTYpe As Integer, ByVal dROW As DataRow)
        ' One-element key array for DataRowCollection.Find, matching a primary key of exactly one
        ' column; a key with more columns would make Find throw.
        Dim obj(0) As Object
        'MOD 2014/01/28 FROM
        If intTYpe < 25 Then
            ' CInt and CDec throw on DBNull, so a source row with an empty GTENPO or figure column
            ' stops the whole merge at that row.
            gItemData.intTENPO = CInt(dROW("GTENPO"))
            gItemData.decKosu = CDec(dROW("URIALL_KOSU"))
            gItemData.decUrkei = CDec(dROW("URIALL_URKEI"))
            gItemData.decKyakuSuu = CDec(dROW("KYAKU_KSUU"))
        Else
            ' The key column is TENPO here but GTENPO in the sales layout, so the two source
            ' tables do not share column names.
            gItemData.intTENPO = CInt(dROW("TENPO"))
            ' Quantity and amount are forced to 0 for the member-count layout, so any leftover
            ' values from the previous row in gItemData do not carry into this one.
            gItemData.decKosu = 0
            gItemData.decUrkei = 0
            ' MEMSUU is carried in the decKyakuSuu field, the same field the sales layout fills
            ' from KYAKU_KSUU; the type number is what tells the two meanings apart.
            gItemData.decKyakuSuu = CDec(dROW("MEMSUU"))
        End If
        'MOD 2014/01/28 TO
        obj(0) = gItemData.intTENPO
        ' Find returns Nothing when no row has this key; it throws instead if gdtbMain has no
        ' primary key defined.
        Dim dRow2 As DataRow = gdtbMain.Rows.Find(obj)
        If dRow2 Is Nothing Then
            ' A new row is built from gItemData.intTENPO, which was set just above, so the insert
            ' gets the same key that Find failed to locate and cannot break the key's uniqueness.
            Call subMain_Insert(intTYpe)
        Else
            ' The existing row is passed straight in, so changes are made in place in gdtbMain
            ' with no re-add.
            Call subMain_Update(intTYpe, dRow2)
        End If
        ' The second pass sends the same gItemData figures to the 99999 row, so every source row
        ' reaches both its own store row and that shared row.
        If gblnAllTenpo = True Then
            ' This overwrites the key in the shared gItemData, and it stays 99999 after this
            ' method returns. The next call fixes it by setting intTENPO again from its own source
            ' row.
            gItemData.intTENPO = 99999
            obj(0) = gItemData.intTENPO
            ' dRow2 is looked up again rather than reused, because the 99999 row is a different
            ' row from the store row found above.
            dRow2 = gdtbMain.Rows.Find(obj)
            If dRow2 Is Nothing Then
                Call subMain_Insert(intTYpe)
            Else
                Call subMain_Update(intTYpe, dRow2)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a fresh gdtbMain row for gItemData.intTENPO and sets every figure column to 0. It
    ''' then applies the current type through subMain_Update and only then adds the row to the
    ''' table. Only subRowData_Syori calls it, and only after Find has returned Nothing for that
    ''' key.
    ''' </summary>
    Private Sub subMain_Insert(ByVal intType As Integer)
        Dim dRow As DataRow
        ' NewRow gives a detached row with the table's schema; it is not part of gdtbMain until
        ' the Add at the end.
        dRow = gdtbMain.NewRow
        ' The key is set first, before the row is added, so Add can check its uniqueness against
        ' the rows already there.
        dRow("TENPO") = gItemData.intTENPO

        ' First column group: three figures for each of the suffixes 01 to 12 plus TOTAL, 13 × 3 =
        ' 39 columns. They are set to 0 rather than left unset, so a new row holds numbers instead
        ' of DBNull unless a column default says otherwise.
        dRow("ALL_URKEI_01") = 0
        dRow("ALL_KOSU_01") = 0
        dRow("ALL_KSUU_01") = 0
        dRow("ALL_URKEI_02") = 0
        dRow("ALL_KOSU_02") = 0
        dRow("ALL_KSUU_02") = 0
        dRow("ALL_URKEI_03") = 0
        dRow("ALL_KOSU_03") = 0
        dRow("ALL_KSUU_03") = 0
        dRow("ALL_URKEI_04") = 0
        dRow("ALL_KOSU_04") = 0
        dRow("ALL_KSUU_04") = 0
        dRow("ALL_URKEI_05") = 0
        dRow("ALL_KOSU_05") = 0
        dRow("ALL_KSUU_05") = 0
        dRow("ALL_URKEI_06") = 0
        dRow("ALL_KOSU_06") = 0
        dRow("ALL_KSUU_06") = 0
        dRow("ALL_URKEI_07") = 0
        dRow("ALL_KOSU_07") = 0
        dRow("ALL_KSUU_07") = 0
        dRow("ALL_URKEI_08") = 0
        dRow("ALL_KOSU_08") = 0
        dRow("ALL_KSUU_08") = 0
        dRow("ALL_URKEI_09") = 0
        dRow("ALL_KOSU_09") = 0
        dRow("ALL_KSUU_09") = 0
        dRow("ALL_URKEI_10") = 0
        dRow("ALL_KOSU_10") = 0
        dRow("ALL_KSUU_10") = 0
        dRow("ALL_URKEI_11") = 0
        dRow("ALL_KOSU_11") = 0
        dRow("ALL_KSUU_11") = 0
        dRow("ALL_URKEI_12") = 0
        dRow("ALL_KOSU_12") = 0
        dRow("ALL_KSUU_12") = 0
        dRow("ALL_URKEI_TOTAL") = 0
        dRow("ALL_KOSU_TOTAL") = 0
        dRow("ALL_KSUU_TOTAL") = 0

        ' Second group: eight figures per suffix, 01 to 12 plus TOTAL, 13 × 8 = 104 columns. The
        ' PER columns use a three-digit suffix (the digits 0, 1 or 2, then the two-digit slot),
        ' and their TOTAL forms are PER_0_TOTAL, PER_1_TOTAL and PER_2_TOTAL. Any new column in
        ' this pattern has to be added here as well, or it stays unset on new rows.
        dRow("MEM_URKEI_01") = 0
        dRow("MEM_PER_001") = 0
        dRow("MEM_KOSU_01") = 0
        dRow("MEM_PER_101") = 0
        dRow("MEM_KSUU_01") = 0
        dRow("MEM_PER_201") = 0
        dRow("MEM_AVE_01") = 0
        dRow("MEM_KTAN_01") = 0
        dRow("MEM_URKEI_02") = 0
        dRow("MEM_PER_002") = 0
        dRow("MEM_KOSU_02") = 0
        dRow("MEM_PER_102") = 0
        dRow("MEM_KSUU_02") = 0
        dRow("MEM_PER_202") = 0
        dRow("MEM_AVE_02") = 0
        dRow("MEM_KTAN_02") = 0
        dRow("MEM_URKEI_03") = 0
        dRow("MEM_PER_003") = 0
        dRow("MEM_KOSU_03") = 0
        dRow("MEM_PER_103") = 0
        dRow("MEM_KSUU_03") = 0
        dRow("MEM_PER_203") = 0
        dRow("MEM_AVE_03") = 0
        dRow("MEM_KTAN_03") = 0
        dRow("MEM_URKEI_04") = 0
        dRow("MEM_PER_004") = 0
        dRow("MEM_KOSU_04") = 0
        dRow("MEM_PER_104") = 0
        dRow("MEM_KSUU_04") = 0
        dRow("MEM_PER_204") = 0
        dRow("MEM_AVE_04") = 0
        dRow("MEM_KTAN_04") = 0
        dRow("MEM_URKEI_05") = 0
        dRow("MEM_PER_005") = 0
        dRow("MEM_KOSU_05") = 0
        dRow("MEM_PER_105") = 0
        dRow("MEM_KSUU_05") = 0
        dRow("MEM_PER_205") = 0
        dRow("MEM_AVE_05") = 0
        dRow("MEM_KTAN_05") = 0
        dRow("MEM_URKEI_06") = 0
        dRow("MEM_PER_006") = 0
        dRow("MEM_KOSU_06") = 0
        dRow("MEM_PER_106") = 0
        dRow("MEM_KSUU_06") = 0
        dRow("MEM_PER_206") = 0
        dRow("MEM_AVE_06") = 0
        dRow("MEM_KTAN_06") = 0
        dRow("MEM_URKEI_07") = 0
        dRow("MEM_PER_007") = 0
        dRow("MEM_KOSU_07") = 0
        dRow("MEM_PER_107") = 0
        dRow("MEM_KSUU_07") = 0
        dRow("MEM_PER_207") = 0
        dRow("MEM_AVE_07") = 0
        dRow("MEM_KTAN_07") = 0
        dRow("MEM_URKEI_08") = 0
        dRow("MEM_PER_008") = 0
        dRow("MEM_KOSU_08") = 0
        dRow("MEM_PER_108") = 0
        dRow("MEM_KSUU_08") = 0
        dRow("MEM_PER_208") = 0
        dRow("MEM_AVE_08") = 0
        dRow("MEM_KTAN_08") = 0
        dRow("MEM_URKEI_09") = 0
        dRow("MEM_PER_009") = 0
        dRow("MEM_KOSU_09") = 0
        dRow("MEM_PER_109") = 0
        dRow("MEM_KSUU_09") = 0
        dRow("MEM_PER_209") = 0
        dRow("MEM_AVE_09") = 0
        dRow("MEM_KTAN_09") = 0
        dRow("MEM_URKEI_10") = 0
        dRow("MEM_PER_010") = 0
        dRow("MEM_KOSU_10") = 0
        dRow("MEM_PER_110") = 0
        dRow("MEM_KSUU_10") = 0
        dRow("MEM_PER_210") = 0
        dRow("MEM_AVE_10") = 0
        dRow("MEM_KTAN_10") = 0
        dRow("MEM_URKEI_11") = 0
        dRow("MEM_PER_011") = 0
        dRow("MEM_KOSU_11") = 0
        dRow("MEM_PER_111") = 0
        dRow("MEM_KSUU_11") = 0
        dRow("MEM_PER_211") = 0
        dRow("MEM_AVE_11") = 0
        dRow("MEM_KTAN_11") = 0
        dRow("MEM_URKEI_12") = 0
        dRow("MEM_PER_012") = 0
        dRow("MEM_KOSU_12") = 0
        dRow("MEM_PER_112") = 0
        dRow("MEM_KSUU_12") = 0
        dRow("MEM_PER_212") = 0
        dRow("MEM_AVE_12") = 0
        dRow("MEM_KTAN_12") = 0
        dRow("MEM_URKEI_TOTAL") = 0
        dRow("MEM_PER_0_TOTAL") = 0
        dRow("MEM_KOSU_TOTAL") = 0
        dRow("MEM_PER_1_TOTAL") = 0
        dRow("MEM_KSUU_TOTAL") = 0
        dRow("MEM_PER_2_TOTAL") = 0
        dRow("MEM_AVE_TOTAL") = 0
        dRow("MEM_KTAN_TOTAL") = 0

        ' Third group: five figures per suffix, 01 to 12 plus TOTAL, 13 × 5 = 65 columns, laid out
        ' like the second group but without the PER columns.
        dRow("NOM_URKEI_01") = 0
        dRow("NOM_KOSU_01") = 0
        dRow("NOM_KSUU_01") = 0
        dRow("NOM_AVE_01") = 0
        dRow("NOM_KTAN_01") = 0
        dRow("NOM_URKEI_02") = 0
        dRow("NOM_KOSU_02") = 0
        dRow("NOM_KSUU_02") = 0
        dRow("NOM_AVE_02") = 0
        dRow("NOM_KTAN_02") = 0
        dRow("NOM_URKEI_03") = 0
        dRow("NOM_KOSU_03") = 0
        dRow("NOM_KSUU_03") = 0
        dRow("NOM_AVE_03") = 0
        dRow("NOM_KTAN_03") = 0
        dRow("NOM_URKEI_04") = 0
        dRow("NOM_KOSU_04") = 0
        dRow("NOM_KSUU_04") = 0
        dRow("NOM_AVE_04") = 0
        dRow("NOM_KTAN_04") = 0
        dRow("NOM_URKEI_05") = 0
        dRow("NOM_KOSU_05") = 0
        dRow("NOM_KSUU_05") = 0
        dRow("NOM_AVE_05") = 0
        dRow("NOM_KTAN_05") = 0
        dRow("NOM_URKEI_06") = 0
        dRow("NOM_KOSU_06") = 0
        dRow("NOM_KSUU_06") = 0
        dRow("NOM_AVE_06") = 0
        dRow("NOM_KTAN_06") = 0
        dRow("NOM_URKEI_07") = 0
        dRow("NOM_KOSU_07") = 0
        dRow("NOM_KSUU_07") = 0
        dRow("NOM_AVE_07") = 0
        dRow("NOM_KTAN_07") = 0
        dRow("NOM_URKEI_08") = 0
        dRow("NOM_KOSU_08") = 0
        dRow("NOM_KSUU_08") = 0
        dRow("NOM_AVE_08") = 0
        dRow("NOM_KTAN_08") = 0
        dRow("NOM_URKEI_09") = 0
        dRow("NOM_KOSU_09") = 0
        dRow("NOM_KSUU_09") = 0
        dRow("NOM_AVE_09") = 0
        dRow("NOM_KTAN_09") = 0
        dRow("NOM_URKEI_10") = 0
        dRow("NOM_KOSU_10") = 0
        dRow("NOM_KSUU_10") = 0
        dRow("NOM_AVE_10") = 0
        dRow("NOM_KTAN_10") = 0
        dRow("NOM_URKEI_11") = 0
        dRow("NOM_KOSU_11") = 0
        dRow("NOM_KSUU_11") = 0
        dRow("NOM_AVE_11") = 0
        dRow("NOM_KTAN_11") = 0
        dRow("NOM_URKEI_12") = 0
        dRow("NOM_KOSU_12") = 0
        dRow("NOM_KSUU_12") = 0
        dRow("NOM_AVE_12") = 0
        dRow("NOM_KTAN_12") = 0
        dRow("NOM_URKEI_TOTAL") = 0
        dRow("NOM_KOSU_TOTAL") = 0
        dRow("NOM_KSUU_TOTAL") = 0
        dRow("NOM_AVE_TOTAL") = 0
        dRow("NOM_KTAN_TOTAL") = 0

        ' Single-figure series: 12 slots plus TOTAL, 13 columns. The 25-or-more types supply
        ' values from gdtbMemberCount.
        dRow("MEMSUU_01") = 0
        dRow("MEMSUU_02") = 0
        dRow("MEMSUU_03") = 0
        dRow("MEMSUU_04") = 0
        dRow("MEMSUU_05") = 0
        dRow("MEMSUU_06") = 0
        dRow("MEMSUU_07") = 0
        dRow("MEMSUU_08") = 0
        dRow("MEMSUU_09") = 0
        dRow("MEMSUU_10") = 0
        dRow("MEMSUU_11") = 0
        dRow("MEMSUU_12") = 0
        dRow("MEMSUU_TOTAL") = 0

        ' Last single-figure series, also 12 slots plus TOTAL. Across all groups this comes to 39
        ' + 104 + 65 + 13 + 13 = 234 zeroed columns besides TENPO.
        dRow("NEWMEM_01") = 0
        dRow("NEWMEM_02") = 0
        dRow("NEWMEM_03") = 0
        dRow("NEWMEM_04") = 0
        dRow("NEWMEM_05") = 0
        dRow("NEWMEM_06") = 0
        dRow("NEWMEM_07") = 0
        dRow("NEWMEM_08") = 0
        dRow("NEWMEM_09") = 0
        dRow("NEWMEM_10") = 0
        dRow("NEWMEM_11") = 0
        dRow("NEWMEM_12") = 0
        dRow("NEWMEM_TOTAL") = 0

        ' The type is applied while the row is still detached, so the row enters gdtbMain already
        ' holding this source row's figures on top of the zeros.
        Call subMain_Update(intType, dRow)
        ' Added last, after every column is set. Find then locates this row for later source rows
        ' with the same key, so they reach the update branch instead of inserting a duplicate.
        gdtbMain.Rows.Add(dRow)
    End Sub
#End Region
End Class
