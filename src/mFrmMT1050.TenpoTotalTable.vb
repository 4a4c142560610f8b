Option Strict Off
Option Explicit On

Partial Public Class mFrmMT1050
    Inherits System.Windows.Forms.Form

#Region "書き出し用のテーブル作成"
    '************************************************************************************************
    '*　処理概要　　 書き出し用のテーブルに項目を追加します
    '*　関数名　　　  subTenpoTotalDataTable_Set
    '*　作成日時　　：2013/04/01
    '*　更新履歴　　：
    '*－－変更内容－－－－変更日－－担当者－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    '*　　　　　            ：
    '************************************************************************************************
    Private Sub subTenpoTotalDataTable_Set()

        '全体集計部（数値）
        gdtbTenpoTotal.Clear()

        ' The bound 0 in Dim PrimaryKey(0) gives a one-element array whose only slot, index 0, is
        ' filled by the TENPO column below. DataTable.PrimaryKey takes an array of columns, so a
        ' key over more columns would need a larger bound and one entry per column. Clear() above
        ' removes rows only and keeps columns. The Columns.Add calls below therefore succeed only
        ' when gdtbTenpoTotal has none of these column names yet. On a repeat call,
        ' DataColumnCollection.Add raises DuplicateNameException at the first repeated name, which
        ' is TENPO.
        Dim PrimaryKey(0) As DataColumn

        ' Columns.Add returns the new DataColumn, so this one line both creates the column and
        ' stores it as the key column. TENPO is the only Integer column; every column after it is
        ' Decimal. As the first column added it takes ordinal 0, and each later Add takes the next
        ' ordinal in call order. Moving or inserting a block anywhere below therefore shifts the
        ' index of every column after it, for any code that reads this table by position rather
        ' than by name.
        PrimaryKey(0) = gdtbTenpoTotal.Columns.Add("TENPO", GetType(Integer))
        ' With a default of 0, a row created by NewRow holds TENPO = 0 unless the caller sets it.
        ' The key set on the next line makes TENPO unique. So if two rows are added without an
        ' explicit TENPO, both carry 0 and the second Rows.Add fails with a ConstraintException.
        ' Each row must get its own TENPO before it is added.
        gdtbTenpoTotal.Columns("TENPO").DefaultValue = 0
        ' Assigning PrimaryKey makes TENPO unique and non-null and lets Rows.Find look up a row by
        ' its TENPO value. For example, Rows.Find(3) returns the row whose TENPO is 3, or Nothing
        ' when no such row exists. The key is assigned only after the column has been added,
        ' because a primary key column must already belong to this table's Columns collection.
        gdtbTenpoTotal.PrimaryKey = PrimaryKey

        '01月
        '売上計
        gdtbTenpoTotal.Columns.Add("ALL_URKEI_01", GetType(Decimal))
        ' Every column below is set up in two steps: Add creates it, then a lookup by name sets
        ' DefaultValue to 0. The lookup works only if the string exactly matches the one passed to
        ' Add. A mistyped name makes Columns(...) return Nothing, and the DefaultValue assignment
        ' then throws NullReferenceException. The 0 default means a newly created row holds 0
        ' rather than DBNull in each of these columns, so arithmetic on a fresh row's cells needs
        ' no null check.
        gdtbTenpoTotal.Columns("ALL_URKEI_01").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("ALL_KOSU_01", GetType(Decimal))
        ' The ALL_ block has three measures per month, URKEI, KOSU and KSUU, each with the month
        ' as a two-digit suffix from 01 to 12. For example, month 7 and KOSU give "ALL_KOSU_" &
        ' "07" = ALL_KOSU_07. Code that builds these names from a month number must pad it to two
        ' digits, because ALL_KOSU_7 is never created.
        gdtbTenpoTotal.Columns("ALL_KOSU_01").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("ALL_KSUU_01", GetType(Decimal))
        ' KSUU ends the three-column group for month 01. The same URKEI, KOSU, KSUU order repeats
        ' for every month, so ALL_URKEI_mm has ordinal 1 + 3 × (mm − 1). Month 01 gives 1, month
        ' 02 gives 4, and month 12 gives 34.
        gdtbTenpoTotal.Columns("ALL_KSUU_01").DefaultValue = 0
        '02月
        '売上計
        gdtbTenpoTotal.Columns.Add("ALL_URKEI_02", GetType(Decimal))
        ' Month 02 starts at ordinal 4, directly after ALL_KSUU_01 at 3. The months follow each
        ' other with no gap or extra column between them.
        gdtbTenpoTotal.Columns("ALL_URKEI_02").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("ALL_KOSU_02", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KOSU_02").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("ALL_KSUU_02", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KSUU_02").DefaultValue = 0
        '03月
        '売上計
        gdtbTenpoTotal.Columns.Add("ALL_URKEI_03", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_URKEI_03").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("ALL_KOSU_03", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KOSU_03").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("ALL_KSUU_03", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KSUU_03").DefaultValue = 0
        '04月
        '売上計
        gdtbTenpoTotal.Columns.Add("ALL_URKEI_04", GetType(Decimal))
        ' Month 04 group: ALL_URKEI_04 is ordinal 10, ALL_KOSU_04 is 11 and ALL_KSUU_04 is 12,
        ' following 1 + 3 × (4 − 1) = 10.
        gdtbTenpoTotal.Columns("ALL_URKEI_04").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("ALL_KOSU_04", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KOSU_04").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("ALL_KSUU_04", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KSUU_04").DefaultValue = 0
        '05月
        '売上計
        gdtbTenpoTotal.Columns.Add("ALL_URKEI_05", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_URKEI_05").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("ALL_KOSU_05", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KOSU_05").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("ALL_KSUU_05", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KSUU_05").DefaultValue = 0
        '06月
        '売上計
        gdtbTenpoTotal.Columns.Add("ALL_URKEI_06", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_URKEI_06").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("ALL_KOSU_06", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KOSU_06").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("ALL_KSUU_06", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KSUU_06").DefaultValue = 0
        '07月
        '売上計
        gdtbTenpoTotal.Columns.Add("ALL_URKEI_07", GetType(Decimal))
        ' Month 07 group, at ordinals 19 to 21. Like the other months, it adds only the three
        ' measures, with no percentage or average column.
        gdtbTenpoTotal.Columns("ALL_URKEI_07").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("ALL_KOSU_07", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KOSU_07").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("ALL_KSUU_07", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KSUU_07").DefaultValue = 0
        '08月
        '売上計
        gdtbTenpoTotal.Columns.Add("ALL_URKEI_08", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_URKEI_08").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("ALL_KOSU_08", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KOSU_08").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("ALL_KSUU_08", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KSUU_08").DefaultValue = 0
        '09月
        '売上計
        gdtbTenpoTotal.Columns.Add("ALL_URKEI_09", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_URKEI_09").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("ALL_KOSU_09", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KOSU_09").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("ALL_KSUU_09", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KSUU_09").DefaultValue = 0
        '10月
        '売上計
        gdtbTenpoTotal.Columns.Add("ALL_URKEI_10", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_URKEI_10").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("ALL_KOSU_10", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KOSU_10").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("ALL_KSUU_10", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KSUU_10").DefaultValue = 0
        '11月
        '売上計
        gdtbTenpoTotal.Columns.Add("ALL_URKEI_11", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_URKEI_11").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("ALL_KOSU_11", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KOSU_11").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("ALL_KSUU_11", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KSUU_11").DefaultValue = 0
        '12月
        '売上計
        gdtbTenpoTotal.Columns.Add("ALL_URKEI_12", GetType(Decimal))
        ' Month 12 group: ALL_URKEI_12 is ordinal 34 and ALL_KSUU_12 is 36. This is the last
        ' monthly group of the ALL_ block.
        gdtbTenpoTotal.Columns("ALL_URKEI_12").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("ALL_KOSU_12", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KOSU_12").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("ALL_KSUU_12", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KSUU_12").DefaultValue = 0
        '合計
        '売上計
        gdtbTenpoTotal.Columns.Add("ALL_URKEI_TOTAL", GetType(Decimal))
        ' The _TOTAL group comes after month 12 and takes ordinals 37 to 39. It is an ordinary
        ' column with a 0 default. Nothing in this method derives it from the twelve monthly
        ' columns, so it holds 0 in a new row until something assigns it.
        gdtbTenpoTotal.Columns("ALL_URKEI_TOTAL").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("ALL_KOSU_TOTAL", GetType(Decimal))
        gdtbTenpoTotal.Columns("ALL_KOSU_TOTAL").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("ALL_KSUU_TOTAL", GetType(Decimal))
        ' ALL_KSUU_TOTAL, at ordinal 39, closes the ALL_ block. The block holds 13 groups of 3
        ' columns, 39 in all, so the next block starts at ordinal 40.
        gdtbTenpoTotal.Columns("ALL_KSUU_TOTAL").DefaultValue = 0
        '01月
        '売上
        gdtbTenpoTotal.Columns.Add("MEM_URKEI_01", GetType(Decimal))
        ' The MEM_ block uses eight columns per month, in this order: URKEI, PER_0mm, KOSU,
        ' PER_1mm, KSUU, PER_2mm, AVE and KTAN. MEM_URKEI_mm therefore has ordinal 40 + 8 × (mm −
        ' 1), giving 40 for month 01 and 128 for month 12.
        gdtbTenpoTotal.Columns("MEM_URKEI_01").DefaultValue = 0
        'パーセント(MEM_PER_001)は計算で出してます
        gdtbTenpoTotal.Columns.Add("MEM_PER_001", GetType(Decimal))
        ' Percentage names join "MEM_PER_", a digit for the measure they follow, and the two-digit
        ' month. The digit is 0 after URKEI, 1 after KOSU and 2 after KSUU. For example, month 01
        ' after URKEI gives "MEM_PER_" & "0" & "01" = MEM_PER_001. This method only creates the
        ' column, so its value in a new row stays 0 until assigned.
        gdtbTenpoTotal.Columns("MEM_PER_001").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("MEM_KOSU_01", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KOSU_01").DefaultValue = 0
        ' Same rule with digit 1 for the column after KOSU: month 01 gives MEM_PER_101, at ordinal
        ' 43. The similar-looking 101 is not a month number. Only the last two digits carry the
        ' month.
        gdtbTenpoTotal.Columns.Add("MEM_PER_101", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_101").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("MEM_KSUU_01", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KSUU_01").DefaultValue = 0
        ' Digit 2 marks the column after KSUU: month 01 gives MEM_PER_201, at ordinal 45. A name
        ' built with the wrong digit refers to another measure's column rather than failing, so a
        ' mix-up here does not raise an error.
        gdtbTenpoTotal.Columns.Add("MEM_PER_201", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_201").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("MEM_AVE_01", GetType(Decimal))
        ' Two columns, AVE and KTAN, follow the percentages for each month. For month 01 they take
        ' ordinals 46 and 47, which closes the eight-column group.
        gdtbTenpoTotal.Columns("MEM_AVE_01").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_KTAN_01", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KTAN_01").DefaultValue = 0
        '02月
        '売上
        gdtbTenpoTotal.Columns.Add("MEM_URKEI_02", GetType(Decimal))
        ' Month 02 starts at ordinal 48 = 40 + 8 × 1. The same eight-column order repeats through
        ' month 12.
        gdtbTenpoTotal.Columns("MEM_URKEI_02").DefaultValue = 0
        'パーセント(MEM_PER_002)は計算で出してます
        gdtbTenpoTotal.Columns.Add("MEM_PER_002", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_002").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("MEM_KOSU_02", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KOSU_02").DefaultValue = 0
        ' Month 02 after KOSU: "MEM_PER_" & "1" & "02" = MEM_PER_102.
        gdtbTenpoTotal.Columns.Add("MEM_PER_102", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_102").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("MEM_KSUU_02", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KSUU_02").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_202", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_202").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("MEM_AVE_02", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_AVE_02").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_KTAN_02", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KTAN_02").DefaultValue = 0
        '03月
        '売上
        gdtbTenpoTotal.Columns.Add("MEM_URKEI_03", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_URKEI_03").DefaultValue = 0
        'パーセント(MEM_PER_003)は計算で出してます
        gdtbTenpoTotal.Columns.Add("MEM_PER_003", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_003").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("MEM_KOSU_03", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KOSU_03").DefaultValue = 0
        ' For month 03 the same pattern gives MEM_PER_103 at ordinal 40 + 16 + 3 = 59.
        gdtbTenpoTotal.Columns.Add("MEM_PER_103", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_103").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("MEM_KSUU_03", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KSUU_03").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_203", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_203").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("MEM_AVE_03", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_AVE_03").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_KTAN_03", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KTAN_03").DefaultValue = 0
        '04月
        '売上
        gdtbTenpoTotal.Columns.Add("MEM_URKEI_04", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_URKEI_04").DefaultValue = 0
        'パーセント(MEM_PER_004)は計算で出してます
        gdtbTenpoTotal.Columns.Add("MEM_PER_004", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_004").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("MEM_KOSU_04", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KOSU_04").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_104", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_104").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("MEM_KSUU_04", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KSUU_04").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_204", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_204").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("MEM_AVE_04", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_AVE_04").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_KTAN_04", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KTAN_04").DefaultValue = 0
        '05月
        '売上
        gdtbTenpoTotal.Columns.Add("MEM_URKEI_05", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_URKEI_05").DefaultValue = 0
        'パーセント(MEM_PER_005)は計算で出してます
        gdtbTenpoTotal.Columns.Add("MEM_PER_005", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_005").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("MEM_KOSU_05", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KOSU_05").DefaultValue = 0
        ' Month 05 after KOSU: MEM_PER_105. Its group starts with MEM_URKEI_05 at ordinal 72 = 40
        ' + 8 × 4.
        gdtbTenpoTotal.Columns.Add("MEM_PER_105", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_105").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("MEM_KSUU_05", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KSUU_05").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_205", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_205").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("MEM_AVE_05", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_AVE_05").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_KTAN_05", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KTAN_05").DefaultValue = 0
        '06月
        '売上
        gdtbTenpoTotal.Columns.Add("MEM_URKEI_06", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_URKEI_06").DefaultValue = 0
        'パーセント(MEM_PER_006)は計算で出してます
        gdtbTenpoTotal.Columns.Add("MEM_PER_006", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_006").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("MEM_KOSU_06", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KOSU_06").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_106", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_106").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("MEM_KSUU_06", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KSUU_06").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_206", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_206").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("MEM_AVE_06", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_AVE_06").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_KTAN_06", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KTAN_06").DefaultValue = 0
        '07月
        '売上
        gdtbTenpoTotal.Columns.Add("MEM_URKEI_07", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_URKEI_07").DefaultValue = 0
        'パーセント(MEM_PER_007)は計算で出してます
        gdtbTenpoTotal.Columns.Add("MEM_PER_007", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_007").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("MEM_KOSU_07", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KOSU_07").DefaultValue = 0
        ' Month 07 after KOSU: MEM_PER_107. Its group runs from MEM_URKEI_07 at 88 to MEM_KTAN_07
        ' at 95.
        gdtbTenpoTotal.Columns.Add("MEM_PER_107", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_107").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("MEM_KSUU_07", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KSUU_07").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_207", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_207").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("MEM_AVE_07", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_AVE_07").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_KTAN_07", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KTAN_07").DefaultValue = 0
        '08月
        '売上
        gdtbTenpoTotal.Columns.Add("MEM_URKEI_08", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_URKEI_08").DefaultValue = 0
        'パーセント(MEM_PER_008)は計算で出してます
        gdtbTenpoTotal.Columns.Add("MEM_PER_008", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_008").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("MEM_KOSU_08", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KOSU_08").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_108", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_108").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("MEM_KSUU_08", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KSUU_08").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_208", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_208").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("MEM_AVE_08", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_AVE_08").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_KTAN_08", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KTAN_08").DefaultValue = 0
        '09月
        '売上
        gdtbTenpoTotal.Columns.Add("MEM_URKEI_09", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_URKEI_09").DefaultValue = 0
        'パーセント(MEM_PER_009)は計算で出してます
        gdtbTenpoTotal.Columns.Add("MEM_PER_009", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_009").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("MEM_KOSU_09", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KOSU_09").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_109", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_109").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("MEM_KSUU_09", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KSUU_09").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_209", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_209").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("MEM_AVE_09", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_AVE_09").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_KTAN_09", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KTAN_09").DefaultValue = 0
        '10月
        '売上
        gdtbTenpoTotal.Columns.Add("MEM_URKEI_10", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_URKEI_10").DefaultValue = 0
        'パーセント(MEM_PER_010)は計算で出してます
        gdtbTenpoTotal.Columns.Add("MEM_PER_010", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_010").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("MEM_KOSU_10", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KOSU_10").DefaultValue = 0
        ' Month 10: the suffix is already two digits, so the name is MEM_PER_110. This name shape
        ' would collide with no other month, because the measure digit always sits in front of the
        ' two-digit month.
        gdtbTenpoTotal.Columns.Add("MEM_PER_110", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_110").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("MEM_KSUU_10", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KSUU_10").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_210", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_210").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("MEM_AVE_10", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_AVE_10").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_KTAN_10", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KTAN_10").DefaultValue = 0
        '11月
        '売上
        gdtbTenpoTotal.Columns.Add("MEM_URKEI_11", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_URKEI_11").DefaultValue = 0
        'パーセント(MEM_PER_011)は計算で出してます
        gdtbTenpoTotal.Columns.Add("MEM_PER_011", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_011").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("MEM_KOSU_11", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KOSU_11").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_111", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_111").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("MEM_KSUU_11", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KSUU_11").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_211", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_211").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("MEM_AVE_11", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_AVE_11").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_KTAN_11", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KTAN_11").DefaultValue = 0
        '12月
        '売上
        gdtbTenpoTotal.Columns.Add("MEM_URKEI_12", GetType(Decimal))
        ' Month 12 group: MEM_URKEI_12 is ordinal 128 and MEM_KTAN_12 is 135. This is the last
        ' monthly group of the MEM_ block.
        gdtbTenpoTotal.Columns("MEM_URKEI_12").DefaultValue = 0
        'パーセント(MEM_PER_012)は計算で出してます
        gdtbTenpoTotal.Columns.Add("MEM_PER_012", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_012").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("MEM_KOSU_12", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KOSU_12").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_112", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_112").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("MEM_KSUU_12", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KSUU_12").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_212", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_PER_212").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("MEM_AVE_12", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_AVE_12").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_KTAN_12", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KTAN_12").DefaultValue = 0
        '売上
        gdtbTenpoTotal.Columns.Add("MEM_URKEI_TOTAL", GetType(Decimal))
        ' The MEM_ totals follow the same eight-column order at ordinals 136 to 143. Unlike the
        ' monthly names, they write the percentage columns as MEM_PER_0_TOTAL, MEM_PER_1_TOTAL and
        ' MEM_PER_2_TOTAL, with an underscore after the digit.
        gdtbTenpoTotal.Columns("MEM_URKEI_TOTAL").DefaultValue = 0
        'パーセント(MEM_PER_0_TOTAL)は計算で出してます
        gdtbTenpoTotal.Columns.Add("MEM_PER_0_TOTAL", GetType(Decimal))
        ' A name built by joining "MEM_PER_0" and "TOTAL" without that underscore does not exist.
        ' Looking it up returns Nothing rather than this column.
        gdtbTenpoTotal.Columns("MEM_PER_0_TOTAL").DefaultValue = 0
        '客数
        gdtbTenpoTotal.Columns.Add("MEM_KOSU_TOTAL", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KOSU_TOTAL").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_1_TOTAL", GetType(Decimal))
        ' MEM_PER_1_TOTAL takes ordinal 139, between MEM_KOSU_TOTAL at 138 and MEM_KSUU_TOTAL at
        ' 140.
        gdtbTenpoTotal.Columns("MEM_PER_1_TOTAL").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("MEM_KSUU_TOTAL", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_KSUU_TOTAL").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_PER_2_TOTAL", GetType(Decimal))
        ' MEM_PER_2_TOTAL takes ordinal 141. Like the other total columns, it is only created here
        ' and defaults to 0.
        gdtbTenpoTotal.Columns("MEM_PER_2_TOTAL").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("MEM_AVE_TOTAL", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEM_AVE_TOTAL").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEM_KTAN_TOTAL", GetType(Decimal))
        ' MEM_KTAN_TOTAL, at ordinal 143, closes the MEM_ block. The block holds 13 groups of 8
        ' columns, 104 in all, so the NOM_ block starts at ordinal 144.
        gdtbTenpoTotal.Columns("MEM_KTAN_TOTAL").DefaultValue = 0
        '01月ー以外
        '上記項目と同じ項目を用意
        '売上
        gdtbTenpoTotal.Columns.Add("NOM_URKEI_01", GetType(Decimal))
        ' The NOM_ block repeats the MEM_ measures but drops the three percentage columns. That
        ' leaves five columns per month: URKEI, KOSU, KSUU, AVE and KTAN. NOM_URKEI_mm therefore
        ' has ordinal 144 + 5 × (mm − 1), giving 144 for month 01 and 199 for month 12.
        gdtbTenpoTotal.Columns("NOM_URKEI_01").DefaultValue = 0
        'パーセントの項目は用意していません
        '客数
        gdtbTenpoTotal.Columns.Add("NOM_KOSU_01", GetType(Decimal))
        ' NOM_KOSU_01 directly follows NOM_URKEI_01, at ordinal 145. Code that loops over both
        ' blocks cannot reuse the MEM_ offsets, because the MEM_ stride is 8 and the NOM_ stride
        ' is 5.
        gdtbTenpoTotal.Columns("NOM_KOSU_01").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("NOM_KSUU_01", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KSUU_01").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("NOM_AVE_01", GetType(Decimal))
        ' Month 01 AVE and KTAN take ordinals 147 and 148. As in the MEM_ block, each month keeps
        ' two columns after the counts.
        gdtbTenpoTotal.Columns("NOM_AVE_01").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NOM_KTAN_01", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KTAN_01").DefaultValue = 0
        '売上
        gdtbTenpoTotal.Columns.Add("NOM_URKEI_02", GetType(Decimal))
        ' From month 02 on, this block has no month header comment. Each month still follows the
        ' same five-column order; month 02 starts at ordinal 149.
        gdtbTenpoTotal.Columns("NOM_URKEI_02").DefaultValue = 0
        'パーセントの項目は用意していません
        '客数
        gdtbTenpoTotal.Columns.Add("NOM_KOSU_02", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KOSU_02").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("NOM_KSUU_02", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KSUU_02").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("NOM_AVE_02", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_AVE_02").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NOM_KTAN_02", GetType(Decimal))
        ' NOM_KTAN_02 is ordinal 153, the fifth and last column of month 02.
        gdtbTenpoTotal.Columns("NOM_KTAN_02").DefaultValue = 0
        '売上
        gdtbTenpoTotal.Columns.Add("NOM_URKEI_03", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_URKEI_03").DefaultValue = 0
        'パーセントの項目は用意していません
        '客数
        gdtbTenpoTotal.Columns.Add("NOM_KOSU_03", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KOSU_03").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("NOM_KSUU_03", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KSUU_03").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("NOM_AVE_03", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_AVE_03").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NOM_KTAN_03", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KTAN_03").DefaultValue = 0
        '売上
        gdtbTenpoTotal.Columns.Add("NOM_URKEI_04", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_URKEI_04").DefaultValue = 0
        'パーセントの項目は用意していません
        '客数
        gdtbTenpoTotal.Columns.Add("NOM_KOSU_04", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KOSU_04").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("NOM_KSUU_04", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KSUU_04").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("NOM_AVE_04", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_AVE_04").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NOM_KTAN_04", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KTAN_04").DefaultValue = 0
        '売上
        gdtbTenpoTotal.Columns.Add("NOM_URKEI_05", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_URKEI_05").DefaultValue = 0
        'パーセントの項目は用意していません
        '客数
        gdtbTenpoTotal.Columns.Add("NOM_KOSU_05", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KOSU_05").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("NOM_KSUU_05", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KSUU_05").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("NOM_AVE_05", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_AVE_05").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NOM_KTAN_05", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KTAN_05").DefaultValue = 0
        '売上
        gdtbTenpoTotal.Columns.Add("NOM_URKEI_06", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_URKEI_06").DefaultValue = 0
        'パーセントの項目は用意していません
        '客数
        gdtbTenpoTotal.Columns.Add("NOM_KOSU_06", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KOSU_06").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("NOM_KSUU_06", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KSUU_06").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("NOM_AVE_06", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_AVE_06").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NOM_KTAN_06", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KTAN_06").DefaultValue = 0
        '売上
        gdtbTenpoTotal.Columns.Add("NOM_URKEI_07", GetType(Decimal))
        ' Month 07 group: ordinals 174 to 178, following 144 + 5 × 6 = 174.
        gdtbTenpoTotal.Columns("NOM_URKEI_07").DefaultValue = 0
        'パーセントの項目は用意していません
        '客数
        gdtbTenpoTotal.Columns.Add("NOM_KOSU_07", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KOSU_07").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("NOM_KSUU_07", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KSUU_07").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("NOM_AVE_07", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_AVE_07").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NOM_KTAN_07", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KTAN_07").DefaultValue = 0
        '売上
        gdtbTenpoTotal.Columns.Add("NOM_URKEI_08", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_URKEI_08").DefaultValue = 0
        'パーセントの項目は用意していません
        '客数
        gdtbTenpoTotal.Columns.Add("NOM_KOSU_08", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KOSU_08").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("NOM_KSUU_08", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KSUU_08").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("NOM_AVE_08", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_AVE_08").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NOM_KTAN_08", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KTAN_08").DefaultValue = 0
        '売上
        gdtbTenpoTotal.Columns.Add("NOM_URKEI_09", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_URKEI_09").DefaultValue = 0
        'パーセントの項目は用意していません
        '客数
        gdtbTenpoTotal.Columns.Add("NOM_KOSU_09", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KOSU_09").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("NOM_KSUU_09", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KSUU_09").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("NOM_AVE_09", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_AVE_09").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NOM_KTAN_09", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KTAN_09").DefaultValue = 0
        '売上
        gdtbTenpoTotal.Columns.Add("NOM_URKEI_10", GetType(Decimal))
        ' Month 10 group starts at ordinal 189.
        gdtbTenpoTotal.Columns("NOM_URKEI_10").DefaultValue = 0
        'パーセントの項目は用意していません
        '客数
        gdtbTenpoTotal.Columns.Add("NOM_KOSU_10", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KOSU_10").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("NOM_KSUU_10", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KSUU_10").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("NOM_AVE_10", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_AVE_10").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NOM_KTAN_10", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KTAN_10").DefaultValue = 0
        '売上
        gdtbTenpoTotal.Columns.Add("NOM_URKEI_11", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_URKEI_11").DefaultValue = 0
        'パーセントの項目は用意していません
        '客数
        gdtbTenpoTotal.Columns.Add("NOM_KOSU_11", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KOSU_11").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("NOM_KSUU_11", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KSUU_11").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("NOM_AVE_11", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_AVE_11").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NOM_KTAN_11", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KTAN_11").DefaultValue = 0
        '売上
        gdtbTenpoTotal.Columns.Add("NOM_URKEI_12", GetType(Decimal))
        ' Month 12 group: NOM_URKEI_12 is ordinal 199 and NOM_KTAN_12 is 203.
        gdtbTenpoTotal.Columns("NOM_URKEI_12").DefaultValue = 0
        'パーセントの項目は用意していません
        '客数
        gdtbTenpoTotal.Columns.Add("NOM_KOSU_12", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KOSU_12").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("NOM_KSUU_12", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KSUU_12").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("NOM_AVE_12", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_AVE_12").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NOM_KTAN_12", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KTAN_12").DefaultValue = 0
        '売上計
        gdtbTenpoTotal.Columns.Add("NOM_URKEI_TOTAL", GetType(Decimal))
        ' The NOM_ totals take ordinals 204 to 208, in the same five-column order and with no
        ' percentage columns.
        gdtbTenpoTotal.Columns("NOM_URKEI_TOTAL").DefaultValue = 0
        'パーセントの項目は用意していません
        '客数
        gdtbTenpoTotal.Columns.Add("NOM_KOSU_TOTAL", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KOSU_TOTAL").DefaultValue = 0
        '個数
        gdtbTenpoTotal.Columns.Add("NOM_KSUU_TOTAL", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_KSUU_TOTAL").DefaultValue = 0
        '単価
        gdtbTenpoTotal.Columns.Add("NOM_AVE_TOTAL", GetType(Decimal))
        gdtbTenpoTotal.Columns("NOM_AVE_TOTAL").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NOM_KTAN_TOTAL", GetType(Decimal))
        ' NOM_KTAN_TOTAL, at ordinal 208, closes the NOM_ block. The block holds 13 groups of 5
        ' columns, 65 in all.
        gdtbTenpoTotal.Columns("NOM_KTAN_TOTAL").DefaultValue = 0

        '会員数
        '会員数
        gdtbTenpoTotal.Columns.Add("MEMSUU_01", GetType(Decimal))
        ' The MEMSUU_ block is one column per month plus a total: MEMSUU_01 to MEMSUU_12 at
        ' ordinals 209 to 220, then MEMSUU_TOTAL at 221. Its names use the same two-digit suffix,
        ' for example MEMSUU_09.
        gdtbTenpoTotal.Columns("MEMSUU_01").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEMSUU_02", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEMSUU_02").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEMSUU_03", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEMSUU_03").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEMSUU_04", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEMSUU_04").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEMSUU_05", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEMSUU_05").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEMSUU_06", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEMSUU_06").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEMSUU_07", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEMSUU_07").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEMSUU_08", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEMSUU_08").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEMSUU_09", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEMSUU_09").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEMSUU_10", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEMSUU_10").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEMSUU_11", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEMSUU_11").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("MEMSUU_12", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEMSUU_12").DefaultValue = 0
        ' MEMSUU_TOTAL is the thirteenth column of this block. It defaults to 0, and nothing here
        ' sums the monthly MEMSUU columns into it.
        gdtbTenpoTotal.Columns.Add("MEMSUU_TOTAL", GetType(Decimal))
        gdtbTenpoTotal.Columns("MEMSUU_TOTAL").DefaultValue = 0
        '新規会員数
        '新規会員数の項目部を用意
        gdtbTenpoTotal.Columns.Add("NEWMEM_01", GetType(Decimal))
        ' The NEWMEM_ block mirrors MEMSUU_: NEWMEM_01 to NEWMEM_12 at ordinals 222 to 233, then
        ' NEWMEM_TOTAL at 234.
        gdtbTenpoTotal.Columns("NEWMEM_01").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NEWMEM_02", GetType(Decimal))
        gdtbTenpoTotal.Columns("NEWMEM_02").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NEWMEM_03", GetType(Decimal))
        gdtbTenpoTotal.Columns("NEWMEM_03").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NEWMEM_04", GetType(Decimal))
        gdtbTenpoTotal.Columns("NEWMEM_04").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NEWMEM_05", GetType(Decimal))
        gdtbTenpoTotal.Columns("NEWMEM_05").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NEWMEM_06", GetType(Decimal))
        gdtbTenpoTotal.Columns("NEWMEM_06").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NEWMEM_07", GetType(Decimal))
        gdtbTenpoTotal.Columns("NEWMEM_07").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NEWMEM_08", GetType(Decimal))
        gdtbTenpoTotal.Columns("NEWMEM_08").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NEWMEM_09", GetType(Decimal))
        gdtbTenpoTotal.Columns("NEWMEM_09").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NEWMEM_10", GetType(Decimal))
        gdtbTenpoTotal.Columns("NEWMEM_10").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NEWMEM_11", GetType(Decimal))
        gdtbTenpoTotal.Columns("NEWMEM_11").DefaultValue = 0
        gdtbTenpoTotal.Columns.Add("NEWMEM_12", GetType(Decimal))
        gdtbTenpoTotal.Columns("NEWMEM_12").DefaultValue = 0
        ' NEWMEM_TOTAL is the last column added. The finished table has 235 columns at ordinals 0
        ' to 234: TENPO, 39 ALL_, 104 MEM_, 65 NOM_, 13 MEMSUU_ and 13 NEWMEM_.
        gdtbTenpoTotal.Columns.Add("NEWMEM_TOTAL", GetType(Decimal))
        ' After this line, every column holds 0 in any row that NewRow creates, so a row only
        ' needs its TENPO set before Rows.Add to satisfy the key.
        gdtbTenpoTotal.Columns("NEWMEM_TOTAL").DefaultValue = 0

    End Sub
#End Region

End Class
