Imports System.Data.OracleClient

Partial Public Class mFrmMT1050
    Inherits System.Windows.Forms.Form

#Region " Function / Sub "

    ''' <summary>
    ''' Adds the current gItemData record to one report row, choosing the group and month from
    ''' intType. Types 1 to 12 are member sales for months 01 to 12. Types 13 to 24 are non-member
    ''' sales, where the month is intType minus 12. Types 25 to 36 are the MEMSUU count (intType
    ''' minus 24) and 37 to 48 the NEWMEM count (intType minus 36). So intType 15 writes month 03 of
    ''' the NOM columns, and intType 40 writes NEWMEM_04. Every cell touched must already hold a
    ''' value CDec can convert. A DBNull cell makes CDec throw InvalidCastException, so rows need
    ''' zeros filled in before the first call. A column name missing from the row's table makes Item
    ''' throw ArgumentException. Nothing here stops the same record being passed twice. Each call
    ''' adds again, so only the caller decides that a record counts once.
    ''' </summary>
    Private Sub subMain_Update(intType As Integer, rowFind As DataRow)

        ' There is no Case Else, so any intType outside 1 to 48 leaves the row as it was and
        ' raises no error. That includes 0 and negative values. In that case rowFind is never
        ' read, so even a Nothing row passes without an exception. For 1 to 48, a Nothing row
        ' throws NullReferenceException on the first assignment.
        Select Case intType

            ' Values are added as given, with no check on sign. A negative decUrkei lowers both
            ' the month and the TOTAL cell. gItemData is read again on every line, so all three of
            ' its fields must be set before the call and left alone until it returns.
            Case 1
                ' Each line reads the stored cell, adds the new value and writes the sum back. If
                ' a later line in the same Case throws, the earlier cells keep their additions and
                ' the row is left part-updated, with month and total cells no longer matching. For
                ' example, a DBNull in MEM_KOSU_TOTAL leaves all four URKEI cells already
                ' increased. A Decimal sum past Decimal.MaxValue throws OverflowException at that
                ' point in the same way.
                rowFind.Item("MEM_URKEI_01") = CDec(rowFind.Item("MEM_URKEI_01")) + gItemData.decUrkei
                ' The TOTAL cell gets the same value added as the month cell rather than being
                ' recomputed from the twelve months. It equals their sum only while every change
                ' to a month cell goes through this method.
                rowFind.Item("MEM_URKEI_TOTAL") = CDec(rowFind.Item("MEM_URKEI_TOTAL")) + gItemData.decUrkei
                ' The ALL cells take member sales here and non-member sales in cases 13 to 24. If
                ' the row starts at zero and only this method changes it, ALL_URKEI_nn stays equal
                ' to MEM_URKEI_nn plus NOM_URKEI_nn. Example: a member record with decUrkei 1500
                ' under intType 3, then a non-member record with decUrkei 500 under intType 15.
                ' The result is MEM_URKEI_03 = 1500, NOM_URKEI_03 = 500, ALL_URKEI_03 = 2000 and
                ' ALL_URKEI_TOTAL = 2000. Dropping an ALL line from either group breaks that sum.
                rowFind.Item("ALL_URKEI_01") = CDec(rowFind.Item("ALL_URKEI_01")) + gItemData.decUrkei
                ' ALL_URKEI_TOTAL is written by every case from 1 to 24, member and non-member
                ' alike, and by none from 25 to 48. Starting from zero, it therefore ends as
                ' MEM_URKEI_TOTAL plus NOM_URKEI_TOTAL. Example: member sales of 1500 in month 03
                ' and non-member sales of 500 in month 07 give MEM_URKEI_TOTAL = 1500,
                ' NOM_URKEI_TOTAL = 500 and ALL_URKEI_TOTAL = 2000.
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                ' Item counts follow the same four-cell pattern as sales, using decKosu, so the
                ' member, ALL and TOTAL relations above hold for them too.
                rowFind.Item("MEM_KOSU_01") = CDec(rowFind.Item("MEM_KOSU_01")) + gItemData.decKosu
                ' MEM_KOSU_TOTAL is written only by cases 1 to 12, so starting from zero it is the
                ' sum of MEM_KOSU_01 to MEM_KOSU_12. Example: decKosu 3 under intType 1 and
                ' decKosu 2 under intType 12 give MEM_KOSU_01 = 3, MEM_KOSU_12 = 2 and
                ' MEM_KOSU_TOTAL = 5.
                rowFind.Item("MEM_KOSU_TOTAL") = CDec(rowFind.Item("MEM_KOSU_TOTAL")) + gItemData.decKosu
                ' Case 13 adds non-member item counts to this same cell. Example: decKosu 4 under
                ' intType 1 and decKosu 6 under intType 13 leave MEM_KOSU_01 = 4, NOM_KOSU_01 = 6
                ' and ALL_KOSU_01 = 10.
                rowFind.Item("ALL_KOSU_01") = CDec(rowFind.Item("ALL_KOSU_01")) + gItemData.decKosu
                ' ALL_KOSU_TOTAL is written by all 24 sales cases, so it moves on every call with
                ' intType 1 to 24 unless decKosu is zero. The count cases 25 to 48 never reach it.
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                ' The customer count uses decKyakuSuu. The same field also feeds MEMSUU and NEWMEM
                ' in cases 25 to 48, so what the value counts depends on the intType the caller
                ' pairs it with.
                rowFind.Item("MEM_KSUU_01") = CDec(rowFind.Item("MEM_KSUU_01")) + gItemData.decKyakuSuu
                ' The value is added once per call, so the total is the plain sum of every
                ' decKyakuSuu passed under types 1 to 12. Nothing removes overlap between months:
                ' two records of 1 under intType 1 and intType 2 give MEM_KSUU_TOTAL = 2.
                rowFind.Item("MEM_KSUU_TOTAL") = CDec(rowFind.Item("MEM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                ' ALL_KSUU_01 takes member values here and non-member values in case 13, with no
                ' overlap check. Example: decKyakuSuu 5 under intType 1 and 2 under intType 13
                ' give ALL_KSUU_01 = 7.
                rowFind.Item("ALL_KSUU_01") = CDec(rowFind.Item("ALL_KSUU_01")) + gItemData.decKyakuSuu
                ' The twelve writes of every sales case run in a fixed order: URKEI, then KOSU,
                ' then KSUU, each as member month, member total, ALL month, ALL total. An
                ' exception at one write means every write before it in that order has already
                ' been applied.
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Cases 2 to 12 repeat case 1 with only the month suffix changed. A new measure must
            ' go into all twelve member cases and the twelve matching non-member cases, with both
            ' its month and TOTAL cells, or the figures fall out of step.
            Case 2
                ' Case 2 adds into month 02. Example: intType 2 with decUrkei 800 on a row at zero
                ' gives MEM_URKEI_02, MEM_URKEI_TOTAL, ALL_URKEI_02 and ALL_URKEI_TOTAL all equal
                ' to 800. The month 01 cells are left alone.
                rowFind.Item("MEM_URKEI_02") = CDec(rowFind.Item("MEM_URKEI_02")) + gItemData.decUrkei
                ' All twelve member cases share MEM_URKEI_TOTAL. After intType 1 with 1000 and
                ' intType 2 with 800, it reads 1800, while MEM_URKEI_01 and MEM_URKEI_02 read 1000
                ' and 800.
                rowFind.Item("MEM_URKEI_TOTAL") = CDec(rowFind.Item("MEM_URKEI_TOTAL")) + gItemData.decUrkei
                ' Case 2 writes no ALL month cell other than ALL_URKEI_02. A wrong intType within
                ' the same group therefore moves sales into the wrong month cell, but both TOTAL
                ' cells still come out the same.
                rowFind.Item("ALL_URKEI_02") = CDec(rowFind.Item("ALL_URKEI_02")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                ' For a row in a DataTable that is in the Unchanged state, any assignment here
                ' moves it to Modified. A row touched by any case from 1 to 48 is then returned by
                ' the table's GetChanges.
                rowFind.Item("MEM_KOSU_02") = CDec(rowFind.Item("MEM_KOSU_02")) + gItemData.decKosu
                rowFind.Item("MEM_KOSU_TOTAL") = CDec(rowFind.Item("MEM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_02") = CDec(rowFind.Item("ALL_KOSU_02")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                ' MEM_KSUU_02 takes decKyakuSuu, not decKosu. If the two fields were swapped on
                ' any line, counts would move between the KOSU and KSUU columns without any error.
                rowFind.Item("MEM_KSUU_02") = CDec(rowFind.Item("MEM_KSUU_02")) + gItemData.decKyakuSuu
                rowFind.Item("MEM_KSUU_TOTAL") = CDec(rowFind.Item("MEM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_02") = CDec(rowFind.Item("ALL_KSUU_02")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 3 adds into month 03. Example: decUrkei 1500, decKosu 10 and decKyakuSuu 4
            ' under intType 3 raise MEM_URKEI_03 by 1500, MEM_KOSU_03 by 10 and MEM_KSUU_03 by 4.
            ' The matching ALL month cells and both TOTAL cells of each measure rise by the same
            ' amounts.
            Case 3
                ' If rowFind has been deleted from its table, reading its current value throws
                ' DeletedRowInaccessibleException here, before any cell of the case changes.
                rowFind.Item("MEM_URKEI_03") = CDec(rowFind.Item("MEM_URKEI_03")) + gItemData.decUrkei
                rowFind.Item("MEM_URKEI_TOTAL") = CDec(rowFind.Item("MEM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_03") = CDec(rowFind.Item("ALL_URKEI_03")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("MEM_KOSU_03") = CDec(rowFind.Item("MEM_KOSU_03")) + gItemData.decKosu
                rowFind.Item("MEM_KOSU_TOTAL") = CDec(rowFind.Item("MEM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_03") = CDec(rowFind.Item("ALL_KOSU_03")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("MEM_KSUU_03") = CDec(rowFind.Item("MEM_KSUU_03")) + gItemData.decKyakuSuu
                rowFind.Item("MEM_KSUU_TOTAL") = CDec(rowFind.Item("MEM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_03") = CDec(rowFind.Item("ALL_KSUU_03")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 4 adds into month 04. A call with intType 4 and all three fields at zero still
            ' reads and writes all twelve cells, so it still throws on any DBNull cell even though
            ' no value would change.
            Case 4
                ' Example: decUrkei 1000 and then -200, both under intType 4, leave MEM_URKEI_04
                ' at 800 and raise MEM_URKEI_TOTAL by 800 overall. A month cell goes below zero if
                ' the negative values passed outweigh the positive ones.
                rowFind.Item("MEM_URKEI_04") = CDec(rowFind.Item("MEM_URKEI_04")) + gItemData.decUrkei
                rowFind.Item("MEM_URKEI_TOTAL") = CDec(rowFind.Item("MEM_URKEI_TOTAL")) + gItemData.decUrkei
                ' The ALL pair is written after the MEM pair. If ALL_URKEI_04 is missing from the
                ' table, ArgumentException comes only after MEM_URKEI_04 and MEM_URKEI_TOTAL have
                ' already been raised.
                rowFind.Item("ALL_URKEI_04") = CDec(rowFind.Item("ALL_URKEI_04")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("MEM_KOSU_04") = CDec(rowFind.Item("MEM_KOSU_04")) + gItemData.decKosu
                rowFind.Item("MEM_KOSU_TOTAL") = CDec(rowFind.Item("MEM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_04") = CDec(rowFind.Item("ALL_KOSU_04")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("MEM_KSUU_04") = CDec(rowFind.Item("MEM_KSUU_04")) + gItemData.decKyakuSuu
                rowFind.Item("MEM_KSUU_TOTAL") = CDec(rowFind.Item("MEM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_04") = CDec(rowFind.Item("ALL_KSUU_04")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 5 adds into month 05. Each case spells its month suffix as fixed text, so
            ' renaming a column means changing the member case, the matching non-member case and
            ' the ALL lines of both.
            Case 5
                rowFind.Item("MEM_URKEI_05") = CDec(rowFind.Item("MEM_URKEI_05")) + gItemData.decUrkei
                rowFind.Item("MEM_URKEI_TOTAL") = CDec(rowFind.Item("MEM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_05") = CDec(rowFind.Item("ALL_URKEI_05")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("MEM_KOSU_05") = CDec(rowFind.Item("MEM_KOSU_05")) + gItemData.decKosu
                rowFind.Item("MEM_KOSU_TOTAL") = CDec(rowFind.Item("MEM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_05") = CDec(rowFind.Item("ALL_KOSU_05")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("MEM_KSUU_05") = CDec(rowFind.Item("MEM_KSUU_05")) + gItemData.decKyakuSuu
                rowFind.Item("MEM_KSUU_TOTAL") = CDec(rowFind.Item("MEM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_05") = CDec(rowFind.Item("ALL_KSUU_05")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 6 adds into month 06. Only intType 6 and intType 18 feed ALL_URKEI_06,
            ' ALL_KOSU_06 and ALL_KSUU_06; no other type writes them.
            Case 6
                rowFind.Item("MEM_URKEI_06") = CDec(rowFind.Item("MEM_URKEI_06")) + gItemData.decUrkei
                rowFind.Item("MEM_URKEI_TOTAL") = CDec(rowFind.Item("MEM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_06") = CDec(rowFind.Item("ALL_URKEI_06")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("MEM_KOSU_06") = CDec(rowFind.Item("MEM_KOSU_06")) + gItemData.decKosu
                rowFind.Item("MEM_KOSU_TOTAL") = CDec(rowFind.Item("MEM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_06") = CDec(rowFind.Item("ALL_KOSU_06")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("MEM_KSUU_06") = CDec(rowFind.Item("MEM_KSUU_06")) + gItemData.decKyakuSuu
                rowFind.Item("MEM_KSUU_TOTAL") = CDec(rowFind.Item("MEM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_06") = CDec(rowFind.Item("ALL_KSUU_06")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 7 adds into month 07. Example: intType 7 with decKosu 5, on a row where
            ' MEM_KOSU_07 is 20 and MEM_KOSU_TOTAL is 60, leaves them at 25 and 65.
            Case 7
                rowFind.Item("MEM_URKEI_07") = CDec(rowFind.Item("MEM_URKEI_07")) + gItemData.decUrkei
                rowFind.Item("MEM_URKEI_TOTAL") = CDec(rowFind.Item("MEM_URKEI_TOTAL")) + gItemData.decUrkei
                ' Example: intType 7 with decUrkei 2000, on a row whose ALL_URKEI_07 is 3000,
                ' leaves it at 5000. The cell only shrinks when a negative decUrkei is passed.
                rowFind.Item("ALL_URKEI_07") = CDec(rowFind.Item("ALL_URKEI_07")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("MEM_KOSU_07") = CDec(rowFind.Item("MEM_KOSU_07")) + gItemData.decKosu
                rowFind.Item("MEM_KOSU_TOTAL") = CDec(rowFind.Item("MEM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_07") = CDec(rowFind.Item("ALL_KOSU_07")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("MEM_KSUU_07") = CDec(rowFind.Item("MEM_KSUU_07")) + gItemData.decKyakuSuu
                rowFind.Item("MEM_KSUU_TOTAL") = CDec(rowFind.Item("MEM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_07") = CDec(rowFind.Item("ALL_KSUU_07")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 8 adds into month 08. The values come from gItemData rather than from
            ' parameters, so intType 8 adds whatever gItemData holds at that moment; nothing here
            ' checks that it was loaded for month 08.
            Case 8
                rowFind.Item("MEM_URKEI_08") = CDec(rowFind.Item("MEM_URKEI_08")) + gItemData.decUrkei
                rowFind.Item("MEM_URKEI_TOTAL") = CDec(rowFind.Item("MEM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_08") = CDec(rowFind.Item("ALL_URKEI_08")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("MEM_KOSU_08") = CDec(rowFind.Item("MEM_KOSU_08")) + gItemData.decKosu
                rowFind.Item("MEM_KOSU_TOTAL") = CDec(rowFind.Item("MEM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_08") = CDec(rowFind.Item("ALL_KOSU_08")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("MEM_KSUU_08") = CDec(rowFind.Item("MEM_KSUU_08")) + gItemData.decKyakuSuu
                rowFind.Item("MEM_KSUU_TOTAL") = CDec(rowFind.Item("MEM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_08") = CDec(rowFind.Item("ALL_KSUU_08")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 9 adds into month 09. CDec converts the stored value whether the column holds
            ' Decimal, Integer or Double. A string that does not parse as a number throws
            ' InvalidCastException at this line.
            Case 9
                rowFind.Item("MEM_URKEI_09") = CDec(rowFind.Item("MEM_URKEI_09")) + gItemData.decUrkei
                rowFind.Item("MEM_URKEI_TOTAL") = CDec(rowFind.Item("MEM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_09") = CDec(rowFind.Item("ALL_URKEI_09")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("MEM_KOSU_09") = CDec(rowFind.Item("MEM_KOSU_09")) + gItemData.decKosu
                rowFind.Item("MEM_KOSU_TOTAL") = CDec(rowFind.Item("MEM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_09") = CDec(rowFind.Item("ALL_KOSU_09")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("MEM_KSUU_09") = CDec(rowFind.Item("MEM_KSUU_09")) + gItemData.decKyakuSuu
                rowFind.Item("MEM_KSUU_TOTAL") = CDec(rowFind.Item("MEM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_09") = CDec(rowFind.Item("ALL_KSUU_09")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 10 adds into month 10. The matching non-member case is 22, since 10 plus 12 is
            ' 22.
            Case 10
                rowFind.Item("MEM_URKEI_10") = CDec(rowFind.Item("MEM_URKEI_10")) + gItemData.decUrkei
                rowFind.Item("MEM_URKEI_TOTAL") = CDec(rowFind.Item("MEM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_10") = CDec(rowFind.Item("ALL_URKEI_10")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("MEM_KOSU_10") = CDec(rowFind.Item("MEM_KOSU_10")) + gItemData.decKosu
                rowFind.Item("MEM_KOSU_TOTAL") = CDec(rowFind.Item("MEM_KOSU_TOTAL")) + gItemData.decKosu
                ' ALL_KOSU_10 takes member item counts here and non-member item counts from case
                ' 22.
                rowFind.Item("ALL_KOSU_10") = CDec(rowFind.Item("ALL_KOSU_10")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("MEM_KSUU_10") = CDec(rowFind.Item("MEM_KSUU_10")) + gItemData.decKyakuSuu
                rowFind.Item("MEM_KSUU_TOTAL") = CDec(rowFind.Item("MEM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_10") = CDec(rowFind.Item("ALL_KSUU_10")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 11 adds into month 11. The same month is written by non-member case 23, MEMSUU
            ' case 35 and NEWMEM case 47.
            Case 11
                rowFind.Item("MEM_URKEI_11") = CDec(rowFind.Item("MEM_URKEI_11")) + gItemData.decUrkei
                rowFind.Item("MEM_URKEI_TOTAL") = CDec(rowFind.Item("MEM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_11") = CDec(rowFind.Item("ALL_URKEI_11")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("MEM_KOSU_11") = CDec(rowFind.Item("MEM_KOSU_11")) + gItemData.decKosu
                rowFind.Item("MEM_KOSU_TOTAL") = CDec(rowFind.Item("MEM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_11") = CDec(rowFind.Item("ALL_KOSU_11")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("MEM_KSUU_11") = CDec(rowFind.Item("MEM_KSUU_11")) + gItemData.decKyakuSuu
                rowFind.Item("MEM_KSUU_TOTAL") = CDec(rowFind.Item("MEM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_11") = CDec(rowFind.Item("ALL_KSUU_11")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 12 is the last member month. intType 13 does not wrap to a further month here;
            ' it switches to the NOM columns for month 01.
            Case 12
                ' Example: decUrkei 1000 under intType 1, then 300 under intType 12, leave
                ' MEM_URKEI_TOTAL at 1300. ALL_URKEI_TOTAL is also 1300 if nothing else was added.
                rowFind.Item("MEM_URKEI_12") = CDec(rowFind.Item("MEM_URKEI_12")) + gItemData.decUrkei
                rowFind.Item("MEM_URKEI_TOTAL") = CDec(rowFind.Item("MEM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_12") = CDec(rowFind.Item("ALL_URKEI_12")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("MEM_KOSU_12") = CDec(rowFind.Item("MEM_KOSU_12")) + gItemData.decKosu
                rowFind.Item("MEM_KOSU_TOTAL") = CDec(rowFind.Item("MEM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_12") = CDec(rowFind.Item("ALL_KOSU_12")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("MEM_KSUU_12") = CDec(rowFind.Item("MEM_KSUU_12")) + gItemData.decKyakuSuu
                rowFind.Item("MEM_KSUU_TOTAL") = CDec(rowFind.Item("MEM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_12") = CDec(rowFind.Item("ALL_KSUU_12")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Non-member cases mirror cases 1 to 12 with NOM in place of MEM, so case 13 is month
            ' 01 and case 24 is month 12. No MEM cell is touched here.
            Case 13
                ' Case 13 adds non-member values for month 01. Example: decUrkei 500 under intType
                ' 13 on a zero row gives NOM_URKEI_01, NOM_URKEI_TOTAL, ALL_URKEI_01 and
                ' ALL_URKEI_TOTAL all equal to 500, with every MEM cell still at zero.
                rowFind.Item("NOM_URKEI_01") = CDec(rowFind.Item("NOM_URKEI_01")) + gItemData.decUrkei
                ' NOM_URKEI_TOTAL is written only by cases 13 to 24, so starting from zero it is
                ' the sum of NOM_URKEI_01 to NOM_URKEI_12.
                rowFind.Item("NOM_URKEI_TOTAL") = CDec(rowFind.Item("NOM_URKEI_TOTAL")) + gItemData.decUrkei
                ' These are the same ALL cells the member cases write, so one month's ALL figure
                ' holds member and non-member sales together.
                rowFind.Item("ALL_URKEI_01") = CDec(rowFind.Item("ALL_URKEI_01")) + gItemData.decUrkei
                ' Member case 1 writes this same total, so the order of member and non-member
                ' calls does not change it. Adding 1000 then 500, or 500 then 1000, both end at
                ' 1500.
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                ' The NOM_KOSU cells take decKosu in the same order as the member cases: month,
                ' total, then the ALL pair.
                rowFind.Item("NOM_KOSU_01") = CDec(rowFind.Item("NOM_KOSU_01")) + gItemData.decKosu
                rowFind.Item("NOM_KOSU_TOTAL") = CDec(rowFind.Item("NOM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_01") = CDec(rowFind.Item("ALL_KOSU_01")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                ' NOM_KSUU_01 and ALL_KSUU_01 both rise by decKyakuSuu. Starting from zero,
                ' ALL_KSUU_01 therefore equals MEM_KSUU_01 plus NOM_KSUU_01.
                rowFind.Item("NOM_KSUU_01") = CDec(rowFind.Item("NOM_KSUU_01")) + gItemData.decKyakuSuu
                rowFind.Item("NOM_KSUU_TOTAL") = CDec(rowFind.Item("NOM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_01") = CDec(rowFind.Item("ALL_KSUU_01")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 14 adds non-member values for month 02 and is the counterpart of case 2.
            ' Together, intType 2 and intType 14 make up ALL_URKEI_02, ALL_KOSU_02 and
            ' ALL_KSUU_02.
            Case 14
                rowFind.Item("NOM_URKEI_02") = CDec(rowFind.Item("NOM_URKEI_02")) + gItemData.decUrkei
                rowFind.Item("NOM_URKEI_TOTAL") = CDec(rowFind.Item("NOM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_02") = CDec(rowFind.Item("ALL_URKEI_02")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                ' Example: decKosu 2 under intType 14 raises NOM_KOSU_02, NOM_KOSU_TOTAL,
                ' ALL_KOSU_02 and ALL_KOSU_TOTAL by 2 each and leaves MEM_KOSU_02 as it was.
                rowFind.Item("NOM_KOSU_02") = CDec(rowFind.Item("NOM_KOSU_02")) + gItemData.decKosu
                rowFind.Item("NOM_KOSU_TOTAL") = CDec(rowFind.Item("NOM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_02") = CDec(rowFind.Item("ALL_KOSU_02")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("NOM_KSUU_02") = CDec(rowFind.Item("NOM_KSUU_02")) + gItemData.decKyakuSuu
                rowFind.Item("NOM_KSUU_TOTAL") = CDec(rowFind.Item("NOM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_02") = CDec(rowFind.Item("ALL_KSUU_02")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 15 adds non-member values for month 03. Example: decKosu 3 under intType 3,
            ' then decKosu 7 under intType 15, leave MEM_KOSU_03 = 3, NOM_KOSU_03 = 7 and
            ' ALL_KOSU_03 = 10.
            Case 15
                rowFind.Item("NOM_URKEI_03") = CDec(rowFind.Item("NOM_URKEI_03")) + gItemData.decUrkei
                rowFind.Item("NOM_URKEI_TOTAL") = CDec(rowFind.Item("NOM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_03") = CDec(rowFind.Item("ALL_URKEI_03")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("NOM_KOSU_03") = CDec(rowFind.Item("NOM_KOSU_03")) + gItemData.decKosu
                rowFind.Item("NOM_KOSU_TOTAL") = CDec(rowFind.Item("NOM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_03") = CDec(rowFind.Item("ALL_KOSU_03")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("NOM_KSUU_03") = CDec(rowFind.Item("NOM_KSUU_03")) + gItemData.decKyakuSuu
                rowFind.Item("NOM_KSUU_TOTAL") = CDec(rowFind.Item("NOM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_03") = CDec(rowFind.Item("ALL_KSUU_03")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 16 adds non-member values for month 04. Every line only adds, so a record
            ' already added here can be reversed by passing it again under intType 16 with every
            ' field negated.
            Case 16
                rowFind.Item("NOM_URKEI_04") = CDec(rowFind.Item("NOM_URKEI_04")) + gItemData.decUrkei
                rowFind.Item("NOM_URKEI_TOTAL") = CDec(rowFind.Item("NOM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_04") = CDec(rowFind.Item("ALL_URKEI_04")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("NOM_KOSU_04") = CDec(rowFind.Item("NOM_KOSU_04")) + gItemData.decKosu
                rowFind.Item("NOM_KOSU_TOTAL") = CDec(rowFind.Item("NOM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_04") = CDec(rowFind.Item("ALL_KOSU_04")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("NOM_KSUU_04") = CDec(rowFind.Item("NOM_KSUU_04")) + gItemData.decKyakuSuu
                rowFind.Item("NOM_KSUU_TOTAL") = CDec(rowFind.Item("NOM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_04") = CDec(rowFind.Item("ALL_KSUU_04")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 17 adds non-member values for month 05 and is the counterpart of member case 5
            ' (17 minus 12).
            Case 17
                rowFind.Item("NOM_URKEI_05") = CDec(rowFind.Item("NOM_URKEI_05")) + gItemData.decUrkei
                rowFind.Item("NOM_URKEI_TOTAL") = CDec(rowFind.Item("NOM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_05") = CDec(rowFind.Item("ALL_URKEI_05")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("NOM_KOSU_05") = CDec(rowFind.Item("NOM_KOSU_05")) + gItemData.decKosu
                rowFind.Item("NOM_KOSU_TOTAL") = CDec(rowFind.Item("NOM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_05") = CDec(rowFind.Item("ALL_KOSU_05")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("NOM_KSUU_05") = CDec(rowFind.Item("NOM_KSUU_05")) + gItemData.decKyakuSuu
                rowFind.Item("NOM_KSUU_TOTAL") = CDec(rowFind.Item("NOM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_05") = CDec(rowFind.Item("ALL_KSUU_05")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 18 adds non-member values for month 06. Example: decKyakuSuu 3 under intType
            ' 18, on a row where NOM_KSUU_06 is 9 and ALL_KSUU_06 is 20, leaves them at 12 and 23.
            Case 18
                rowFind.Item("NOM_URKEI_06") = CDec(rowFind.Item("NOM_URKEI_06")) + gItemData.decUrkei
                rowFind.Item("NOM_URKEI_TOTAL") = CDec(rowFind.Item("NOM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_06") = CDec(rowFind.Item("ALL_URKEI_06")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("NOM_KOSU_06") = CDec(rowFind.Item("NOM_KOSU_06")) + gItemData.decKosu
                rowFind.Item("NOM_KOSU_TOTAL") = CDec(rowFind.Item("NOM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_06") = CDec(rowFind.Item("ALL_KOSU_06")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("NOM_KSUU_06") = CDec(rowFind.Item("NOM_KSUU_06")) + gItemData.decKyakuSuu
                rowFind.Item("NOM_KSUU_TOTAL") = CDec(rowFind.Item("NOM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_06") = CDec(rowFind.Item("ALL_KSUU_06")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 19 adds non-member values for month 07. The method returns nothing, so the
            ' caller sees the result only by reading rowFind afterwards.
            Case 19
                rowFind.Item("NOM_URKEI_07") = CDec(rowFind.Item("NOM_URKEI_07")) + gItemData.decUrkei
                rowFind.Item("NOM_URKEI_TOTAL") = CDec(rowFind.Item("NOM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_07") = CDec(rowFind.Item("ALL_URKEI_07")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("NOM_KOSU_07") = CDec(rowFind.Item("NOM_KOSU_07")) + gItemData.decKosu
                rowFind.Item("NOM_KOSU_TOTAL") = CDec(rowFind.Item("NOM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_07") = CDec(rowFind.Item("ALL_KOSU_07")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("NOM_KSUU_07") = CDec(rowFind.Item("NOM_KSUU_07")) + gItemData.decKyakuSuu
                rowFind.Item("NOM_KSUU_TOTAL") = CDec(rowFind.Item("NOM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_07") = CDec(rowFind.Item("ALL_KSUU_07")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 20 adds non-member values for month 08 and is the counterpart of member case 8.
            Case 20
                rowFind.Item("NOM_URKEI_08") = CDec(rowFind.Item("NOM_URKEI_08")) + gItemData.decUrkei
                rowFind.Item("NOM_URKEI_TOTAL") = CDec(rowFind.Item("NOM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_08") = CDec(rowFind.Item("ALL_URKEI_08")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                ' ALL_KOSU_08 takes non-member item counts here and member item counts from case
                ' 8.
                rowFind.Item("NOM_KOSU_08") = CDec(rowFind.Item("NOM_KOSU_08")) + gItemData.decKosu
                rowFind.Item("NOM_KOSU_TOTAL") = CDec(rowFind.Item("NOM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_08") = CDec(rowFind.Item("ALL_KOSU_08")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("NOM_KSUU_08") = CDec(rowFind.Item("NOM_KSUU_08")) + gItemData.decKyakuSuu
                rowFind.Item("NOM_KSUU_TOTAL") = CDec(rowFind.Item("NOM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_08") = CDec(rowFind.Item("ALL_KSUU_08")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 21 adds non-member values for month 09. Apart from the four ALL cells the two
            ' cases share, its writes touch none of the cells member case 9 writes.
            Case 21
                rowFind.Item("NOM_URKEI_09") = CDec(rowFind.Item("NOM_URKEI_09")) + gItemData.decUrkei
                rowFind.Item("NOM_URKEI_TOTAL") = CDec(rowFind.Item("NOM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_09") = CDec(rowFind.Item("ALL_URKEI_09")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("NOM_KOSU_09") = CDec(rowFind.Item("NOM_KOSU_09")) + gItemData.decKosu
                rowFind.Item("NOM_KOSU_TOTAL") = CDec(rowFind.Item("NOM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_09") = CDec(rowFind.Item("ALL_KOSU_09")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("NOM_KSUU_09") = CDec(rowFind.Item("NOM_KSUU_09")) + gItemData.decKyakuSuu
                rowFind.Item("NOM_KSUU_TOTAL") = CDec(rowFind.Item("NOM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_09") = CDec(rowFind.Item("ALL_KSUU_09")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 22 adds non-member values for month 10 (22 minus 12).
            Case 22
                rowFind.Item("NOM_URKEI_10") = CDec(rowFind.Item("NOM_URKEI_10")) + gItemData.decUrkei
                rowFind.Item("NOM_URKEI_TOTAL") = CDec(rowFind.Item("NOM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_10") = CDec(rowFind.Item("ALL_URKEI_10")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("NOM_KOSU_10") = CDec(rowFind.Item("NOM_KOSU_10")) + gItemData.decKosu
                rowFind.Item("NOM_KOSU_TOTAL") = CDec(rowFind.Item("NOM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_10") = CDec(rowFind.Item("ALL_KOSU_10")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("NOM_KSUU_10") = CDec(rowFind.Item("NOM_KSUU_10")) + gItemData.decKyakuSuu
                rowFind.Item("NOM_KSUU_TOTAL") = CDec(rowFind.Item("NOM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_10") = CDec(rowFind.Item("ALL_KSUU_10")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 23 adds non-member values for month 11.
            Case 23
                rowFind.Item("NOM_URKEI_11") = CDec(rowFind.Item("NOM_URKEI_11")) + gItemData.decUrkei
                rowFind.Item("NOM_URKEI_TOTAL") = CDec(rowFind.Item("NOM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_11") = CDec(rowFind.Item("ALL_URKEI_11")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("NOM_KOSU_11") = CDec(rowFind.Item("NOM_KOSU_11")) + gItemData.decKosu
                rowFind.Item("NOM_KOSU_TOTAL") = CDec(rowFind.Item("NOM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_11") = CDec(rowFind.Item("ALL_KOSU_11")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("NOM_KSUU_11") = CDec(rowFind.Item("NOM_KSUU_11")) + gItemData.decKyakuSuu
                rowFind.Item("NOM_KSUU_TOTAL") = CDec(rowFind.Item("NOM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_11") = CDec(rowFind.Item("ALL_KSUU_11")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 24 is the last non-member month. intType 25 moves on to the MEMSUU cells, not
            ' to a further month.
            Case 24
                ' Example: decUrkei 250 under intType 12 and 250 under intType 24 give
                ' MEM_URKEI_12 = 250, NOM_URKEI_12 = 250 and ALL_URKEI_12 = 500.
                rowFind.Item("NOM_URKEI_12") = CDec(rowFind.Item("NOM_URKEI_12")) + gItemData.decUrkei
                rowFind.Item("NOM_URKEI_TOTAL") = CDec(rowFind.Item("NOM_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_12") = CDec(rowFind.Item("ALL_URKEI_12")) + gItemData.decUrkei
                rowFind.Item("ALL_URKEI_TOTAL") = CDec(rowFind.Item("ALL_URKEI_TOTAL")) + gItemData.decUrkei
                rowFind.Item("NOM_KOSU_12") = CDec(rowFind.Item("NOM_KOSU_12")) + gItemData.decKosu
                rowFind.Item("NOM_KOSU_TOTAL") = CDec(rowFind.Item("NOM_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_12") = CDec(rowFind.Item("ALL_KOSU_12")) + gItemData.decKosu
                rowFind.Item("ALL_KOSU_TOTAL") = CDec(rowFind.Item("ALL_KOSU_TOTAL")) + gItemData.decKosu
                rowFind.Item("NOM_KSUU_12") = CDec(rowFind.Item("NOM_KSUU_12")) + gItemData.decKyakuSuu
                rowFind.Item("NOM_KSUU_TOTAL") = CDec(rowFind.Item("NOM_KSUU_TOTAL")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_12") = CDec(rowFind.Item("ALL_KSUU_12")) + gItemData.decKyakuSuu
                rowFind.Item("ALL_KSUU_TOTAL") = CDec(rowFind.Item("ALL_KSUU_TOTAL")) + gItemData.decKyakuSuu


            ' From here on only decKyakuSuu is added, into one month cell and its TOTAL. decUrkei
            ' and decKosu are ignored, and no MEM or ALL cell changes. These counts therefore
            ' never mix with the customer counts in MEM_KSUU or ALL_KSUU.
            Case 25
                ' Case 25 is month 01 and case 36 is month 12. Example: two calls with intType 27
                ' and decKyakuSuu 4, then 6, leave MEMSUU_03 at 10 and add 10 to MEMSUU_TOTAL.
                rowFind.Item("MEMSUU_01") = CDec(rowFind.Item("MEMSUU_01")) + gItemData.decKyakuSuu
                ' MEMSUU_TOTAL is written only by cases 25 to 36, so starting from zero it is the
                ' sum of MEMSUU_01 to MEMSUU_12. Only two cells change here, so a failure on this
                ' line leaves just MEMSUU_01 updated.
                rowFind.Item("MEMSUU_TOTAL") = CDec(rowFind.Item("MEMSUU_TOTAL")) + gItemData.decKyakuSuu
            ' Case 26 is month 02 (26 minus 24).
            Case 26
                rowFind.Item("MEMSUU_02") = CDec(rowFind.Item("MEMSUU_02")) + gItemData.decKyakuSuu
                rowFind.Item("MEMSUU_TOTAL") = CDec(rowFind.Item("MEMSUU_TOTAL")) + gItemData.decKyakuSuu
            Case 27
                rowFind.Item("MEMSUU_03") = CDec(rowFind.Item("MEMSUU_03")) + gItemData.decKyakuSuu
                rowFind.Item("MEMSUU_TOTAL") = CDec(rowFind.Item("MEMSUU_TOTAL")) + gItemData.decKyakuSuu
            ' Case 28 is month 04. For any month m, the MEMSUU type is m plus 24 and the NEWMEM
            ' type is m plus 36.
            Case 28
                rowFind.Item("MEMSUU_04") = CDec(rowFind.Item("MEMSUU_04")) + gItemData.decKyakuSuu
                rowFind.Item("MEMSUU_TOTAL") = CDec(rowFind.Item("MEMSUU_TOTAL")) + gItemData.decKyakuSuu
            Case 29
                ' Case 29 is month 05 (29 minus 24).
                rowFind.Item("MEMSUU_05") = CDec(rowFind.Item("MEMSUU_05")) + gItemData.decKyakuSuu
                rowFind.Item("MEMSUU_TOTAL") = CDec(rowFind.Item("MEMSUU_TOTAL")) + gItemData.decKyakuSuu
            ' Case 30 is month 06. Example: decKyakuSuu 8 under intType 30 raises MEMSUU_06 and
            ' MEMSUU_TOTAL by 8 each and changes nothing else.
            Case 30
                rowFind.Item("MEMSUU_06") = CDec(rowFind.Item("MEMSUU_06")) + gItemData.decKyakuSuu
                rowFind.Item("MEMSUU_TOTAL") = CDec(rowFind.Item("MEMSUU_TOTAL")) + gItemData.decKyakuSuu
            ' Case 31 is month 07.
            Case 31
                rowFind.Item("MEMSUU_07") = CDec(rowFind.Item("MEMSUU_07")) + gItemData.decKyakuSuu
                rowFind.Item("MEMSUU_TOTAL") = CDec(rowFind.Item("MEMSUU_TOTAL")) + gItemData.decKyakuSuu
            Case 32
                rowFind.Item("MEMSUU_08") = CDec(rowFind.Item("MEMSUU_08")) + gItemData.decKyakuSuu
                rowFind.Item("MEMSUU_TOTAL") = CDec(rowFind.Item("MEMSUU_TOTAL")) + gItemData.decKyakuSuu
            ' Case 33 is month 09.
            Case 33
                rowFind.Item("MEMSUU_09") = CDec(rowFind.Item("MEMSUU_09")) + gItemData.decKyakuSuu
                rowFind.Item("MEMSUU_TOTAL") = CDec(rowFind.Item("MEMSUU_TOTAL")) + gItemData.decKyakuSuu
            Case 34
                rowFind.Item("MEMSUU_10") = CDec(rowFind.Item("MEMSUU_10")) + gItemData.decKyakuSuu
                rowFind.Item("MEMSUU_TOTAL") = CDec(rowFind.Item("MEMSUU_TOTAL")) + gItemData.decKyakuSuu
            ' Case 35 is month 11.
            Case 35
                rowFind.Item("MEMSUU_11") = CDec(rowFind.Item("MEMSUU_11")) + gItemData.decKyakuSuu
                rowFind.Item("MEMSUU_TOTAL") = CDec(rowFind.Item("MEMSUU_TOTAL")) + gItemData.decKyakuSuu
            ' Case 36 is the last MEMSUU month. intType 37 starts the NEWMEM cells at month 01.
            Case 36
                rowFind.Item("MEMSUU_12") = CDec(rowFind.Item("MEMSUU_12")) + gItemData.decKyakuSuu
                rowFind.Item("MEMSUU_TOTAL") = CDec(rowFind.Item("MEMSUU_TOTAL")) + gItemData.decKyakuSuu

            ' Case 37 is month 01 and case 48 is month 12. As with MEMSUU, only decKyakuSuu is
            ' taken and no ALL cell changes.
            Case 37
                ' NEWMEM and MEMSUU are separate cells. A record passed once under a type from 25
                ' to 36 and once under a type from 37 to 48 is counted in both.
                rowFind.Item("NEWMEM_01") = CDec(rowFind.Item("NEWMEM_01")) + gItemData.decKyakuSuu
                ' NEWMEM_TOTAL is written only by cases 37 to 48, so starting from zero it is the
                ' sum of NEWMEM_01 to NEWMEM_12. Example: decKyakuSuu 2 under intType 37 and 5
                ' under intType 48 give NEWMEM_01 = 2, NEWMEM_12 = 5 and NEWMEM_TOTAL = 7.
                rowFind.Item("NEWMEM_TOTAL") = CDec(rowFind.Item("NEWMEM_TOTAL")) + gItemData.decKyakuSuu
            ' Case 38 is month 02 (38 minus 36).
            Case 38
                rowFind.Item("NEWMEM_02") = CDec(rowFind.Item("NEWMEM_02")) + gItemData.decKyakuSuu
                rowFind.Item("NEWMEM_TOTAL") = CDec(rowFind.Item("NEWMEM_TOTAL")) + gItemData.decKyakuSuu
            Case 39
                rowFind.Item("NEWMEM_03") = CDec(rowFind.Item("NEWMEM_03")) + gItemData.decKyakuSuu
                rowFind.Item("NEWMEM_TOTAL") = CDec(rowFind.Item("NEWMEM_TOTAL")) + gItemData.decKyakuSuu
            ' Case 40 is month 04. Even with decKyakuSuu at zero, this case still reads both
            ' cells, so neither may hold DBNull.
            Case 40
                rowFind.Item("NEWMEM_04") = CDec(rowFind.Item("NEWMEM_04")) + gItemData.decKyakuSuu
                rowFind.Item("NEWMEM_TOTAL") = CDec(rowFind.Item("NEWMEM_TOTAL")) + gItemData.decKyakuSuu
            Case 41
                rowFind.Item("NEWMEM_05") = CDec(rowFind.Item("NEWMEM_05")) + gItemData.decKyakuSuu
                rowFind.Item("NEWMEM_TOTAL") = CDec(rowFind.Item("NEWMEM_TOTAL")) + gItemData.decKyakuSuu
            ' Case 42 is month 06.
            Case 42
                rowFind.Item("NEWMEM_06") = CDec(rowFind.Item("NEWMEM_06")) + gItemData.decKyakuSuu
                rowFind.Item("NEWMEM_TOTAL") = CDec(rowFind.Item("NEWMEM_TOTAL")) + gItemData.decKyakuSuu
            ' Case 43 is month 07 (43 minus 36).
            Case 43
                rowFind.Item("NEWMEM_07") = CDec(rowFind.Item("NEWMEM_07")) + gItemData.decKyakuSuu
                rowFind.Item("NEWMEM_TOTAL") = CDec(rowFind.Item("NEWMEM_TOTAL")) + gItemData.decKyakuSuu
            ' Case 44 is month 08.
            Case 44
                rowFind.Item("NEWMEM_08") = CDec(rowFind.Item("NEWMEM_08")) + gItemData.decKyakuSuu
                rowFind.Item("NEWMEM_TOTAL") = CDec(rowFind.Item("NEWMEM_TOTAL")) + gItemData.decKyakuSuu
            Case 45
                rowFind.Item("NEWMEM_09") = CDec(rowFind.Item("NEWMEM_09")) + gItemData.decKyakuSuu
                rowFind.Item("NEWMEM_TOTAL") = CDec(rowFind.Item("NEWMEM_TOTAL")) + gItemData.decKyakuSuu
            ' Case 46 is month 10.
            Case 46
                rowFind.Item("NEWMEM_10") = CDec(rowFind.Item("NEWMEM_10")) + gItemData.decKyakuSuu
                rowFind.Item("NEWMEM_TOTAL") = CDec(rowFind.Item("NEWMEM_TOTAL")) + gItemData.decKyakuSuu
            Case 47
                rowFind.Item("NEWMEM_11") = CDec(rowFind.Item("NEWMEM_11")) + gItemData.decKyakuSuu
                rowFind.Item("NEWMEM_TOTAL") = CDec(rowFind.Item("NEWMEM_TOTAL")) + gItemData.decKyakuSuu
            ' Case 48 is month 12 and the highest value handled. An intType of 49 or more falls
            ' through the Select Case and changes nothing.
            Case 48
                rowFind.Item("NEWMEM_12") = CDec(rowFind.Item("NEWMEM_12")) + gItemData.decKyakuSuu
                rowFind.Item("NEWMEM_TOTAL") = CDec(rowFind.Item("NEWMEM_TOTAL")) + gItemData.decKyakuSuu

        End Select

    End Sub

#End Region

End Class
