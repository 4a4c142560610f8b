Option Strict Off
Option Explicit On

Partial Public Class mFrmMT1050
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' メインのDataTableスキーマを定義
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subMainDataTable_Set()

        ' Holds the columns that make up the primary key. DataTable.PrimaryKey only accepts an
        ' array, so even a key of one column has to go through this array.
        Dim colwork() As DataColumn

        ' Reset removes every column, row and constraint, including the primary key. This lets the
        ' method run again on the same table: otherwise the first Columns.Add call below would
        ' find TENPO already present and throw DuplicateNameException.
        gdtbMain.Reset()
        ' Clear removes any rows that are left. After Reset the table has none, so each call ends
        ' with a rowless table that has exactly the columns defined below.
        gdtbMain.Clear()

        ' In Visual Basic, ReDim takes an upper bound, not a length. An upper bound of 0 gives an
        ' array with exactly one slot for the single key column.
        ReDim colwork(0)

        ' Columns.Add returns the DataColumn it creates, and that object goes into the key array.
        ' TENPO is the only Integer column; every later column is Decimal.
        colwork(0) = gdtbMain.Columns.Add("TENPO", GetType(Integer))
        ' A default on a key column is risky. If two rows are added through NewRow and neither
        ' sets TENPO, both get 0, and the second Rows.Add fails with a ConstraintException because
        ' key values must be unique.
        gdtbMain.Columns("TENPO").DefaultValue = 0
        ' Setting the key makes TENPO unique and non-null. It also lets callers look up a row with
        ' Rows.Find and a TENPO value, which is not possible on a table without a primary key.
        gdtbMain.PrimaryKey = colwork

        '全体［'01,02,03', 04,05,06, 07,08,09, 10,11,12, 計］
        gdtbMain.Columns.Add("ALL_URKEI_01", GetType(Decimal)).DefaultValue = 0
        ' Every measure column gets a default of 0, so a new row reads 0 instead of DBNull in
        ' cells nobody fills. Arithmetic on unfilled months then works instead of failing on
        ' DBNull.
        gdtbMain.Columns.Add("ALL_KOSU_01", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KSUU_01", GetType(Decimal)).DefaultValue = 0
        ' The ALL block repeats three measures per month, URKEI, KOSU and KSUU, with a two-digit
        ' suffix. A name built from a month number must be zero-padded: month 2 is ALL_URKEI_02,
        ' not ALL_URKEI_2.
        gdtbMain.Columns.Add("ALL_URKEI_02", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KOSU_02", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KSUU_02", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_URKEI_03", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KOSU_03", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KSUU_03", GetType(Decimal)).DefaultValue = 0
        ' The schema has no Expression columns, so no value here is computed by the table. Any
        ' code that fills a month must write each of its cells itself.
        gdtbMain.Columns.Add("ALL_URKEI_04", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KOSU_04", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KSUU_04", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_URKEI_05", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KOSU_05", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KSUU_05", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_URKEI_06", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KOSU_06", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KSUU_06", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_URKEI_07", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KOSU_07", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KSUU_07", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_URKEI_08", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KOSU_08", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KSUU_08", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_URKEI_09", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KOSU_09", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KSUU_09", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_URKEI_10", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KOSU_10", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KSUU_10", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_URKEI_11", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KOSU_11", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KSUU_11", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_URKEI_12", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KOSU_12", GetType(Decimal)).DefaultValue = 0
        ' The last monthly triple of the ALL block closes twelve groups of three, which is 36
        ' columns before the totals.
        gdtbMain.Columns.Add("ALL_KSUU_12", GetType(Decimal)).DefaultValue = 0

        ' The TOTAL columns hold only what is written into them. Nothing here ties them to the
        ' twelve months, so ALL_URKEI_TOTAL stays 0 until code stores a sum there. The ALL block
        ' comes to 36 + 3 = 39 columns.
        gdtbMain.Columns.Add("ALL_URKEI_TOTAL", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KOSU_TOTAL", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("ALL_KSUU_TOTAL", GetType(Decimal)).DefaultValue = 0

        '会員客［金額、客数、客単価、'01,02,03', 04,05,06, 07,08,09, 10,11,12, 計］
        gdtbMain.Columns.Add("MEM_URKEI_01", GetType(Decimal)).DefaultValue = 0
        ' The MEM block has eight columns per month, against three in ALL. A PER column follows
        ' each of the first three measures. In its name, the first digit tells which measure it
        ' follows and the last two digits give the month.
        gdtbMain.Columns.Add("MEM_PER_001", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KOSU_01", GetType(Decimal)).DefaultValue = 0
        ' Following that pattern, MEM_PER_101 follows MEM_KOSU_01 and MEM_PER_201 follows
        ' MEM_KSUU_01. For example, MEM_PER_105 sits after MEM_KOSU_05.
        gdtbMain.Columns.Add("MEM_PER_101", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KSUU_01", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_201", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_AVE_01", GetType(Decimal)).DefaultValue = 0
        ' AVE and KTAN end each month group. They are plain stored Decimals like the rest, so any
        ' ratio they hold must be computed and written elsewhere. With the default of 0, an
        ' unfilled month shows 0 rather than an error.
        gdtbMain.Columns.Add("MEM_KTAN_01", GetType(Decimal)).DefaultValue = 0

        ' Column ordinals follow the order of Add calls. Inserting or moving a column shifts the
        ' index of every later column, so anything that reads cells by position rather than by
        ' name depends on this order.
        gdtbMain.Columns.Add("MEM_URKEI_02", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_002", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KOSU_02", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_102", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KSUU_02", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_202", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_AVE_02", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KTAN_02", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("MEM_URKEI_03", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_003", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KOSU_03", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_103", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KSUU_03", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_203", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_AVE_03", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KTAN_03", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("MEM_URKEI_04", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_004", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KOSU_04", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_104", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KSUU_04", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_204", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_AVE_04", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KTAN_04", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("MEM_URKEI_05", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_005", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KOSU_05", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_105", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KSUU_05", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_205", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_AVE_05", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KTAN_05", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("MEM_URKEI_06", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_006", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KOSU_06", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_106", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KSUU_06", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_206", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_AVE_06", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KTAN_06", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("MEM_URKEI_07", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_007", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KOSU_07", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_107", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KSUU_07", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_207", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_AVE_07", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KTAN_07", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("MEM_URKEI_08", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_008", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KOSU_08", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_108", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KSUU_08", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_208", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_AVE_08", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KTAN_08", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("MEM_URKEI_09", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_009", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KOSU_09", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_109", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KSUU_09", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_209", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_AVE_09", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KTAN_09", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("MEM_URKEI_10", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_010", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KOSU_10", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_110", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KSUU_10", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_210", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_AVE_10", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KTAN_10", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("MEM_URKEI_11", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_011", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KOSU_11", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_111", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KSUU_11", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_211", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_AVE_11", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KTAN_11", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("MEM_URKEI_12", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_012", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KOSU_12", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_112", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KSUU_12", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_212", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_AVE_12", GetType(Decimal)).DefaultValue = 0
        ' The twelfth MEM group completes 12 × 8 = 96 monthly columns.
        gdtbMain.Columns.Add("MEM_KTAN_12", GetType(Decimal)).DefaultValue = 0

        ' The MEM totals keep the same eight-column order as a month group. There are eight of
        ' them, so the MEM block has 104 columns.
        gdtbMain.Columns.Add("MEM_URKEI_TOTAL", GetType(Decimal)).DefaultValue = 0
        ' The TOTAL-row PER names do not follow the three-digit monthly pattern. They are
        ' MEM_PER_0_TOTAL, MEM_PER_1_TOTAL and MEM_PER_2_TOTAL, so code that builds names from a
        ' month suffix needs a separate case for the total.
        gdtbMain.Columns.Add("MEM_PER_0_TOTAL", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KOSU_TOTAL", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_1_TOTAL", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_KSUU_TOTAL", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_PER_2_TOTAL", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEM_AVE_TOTAL", GetType(Decimal)).DefaultValue = 0
        ' Column names in a DataTable must be unique, ignoring case. Copying one of these lines
        ' without changing its suffix makes Columns.Add throw DuplicateNameException, and the
        ' columns after it are never added.
        gdtbMain.Columns.Add("MEM_KTAN_TOTAL", GetType(Decimal)).DefaultValue = 0

        '非会員客［金額、客数、客単価、'01,02,03', 04,05,06, 07,08,09, 10,11,12, 計］
        gdtbMain.Columns.Add("NOM_URKEI_01", GetType(Decimal)).DefaultValue = 0
        ' The NOM block has five columns per month: the MEM set without the three PER columns.
        ' Code that handles both blocks cannot reuse the same list of name prefixes.
        gdtbMain.Columns.Add("NOM_KOSU_01", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KSUU_01", GetType(Decimal)).DefaultValue = 0
        ' Like the MEM block, NOM_AVE and NOM_KTAN follow the three base measures within each
        ' month.
        gdtbMain.Columns.Add("NOM_AVE_01", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KTAN_01", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("NOM_URKEI_02", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KOSU_02", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KSUU_02", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_AVE_02", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KTAN_02", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("NOM_URKEI_03", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KOSU_03", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KSUU_03", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_AVE_03", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KTAN_03", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("NOM_URKEI_04", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KOSU_04", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KSUU_04", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_AVE_04", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KTAN_04", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("NOM_URKEI_05", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KOSU_05", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KSUU_05", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_AVE_05", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KTAN_05", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("NOM_URKEI_06", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KOSU_06", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KSUU_06", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_AVE_06", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KTAN_06", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("NOM_URKEI_07", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KOSU_07", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KSUU_07", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_AVE_07", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KTAN_07", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("NOM_URKEI_08", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KOSU_08", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KSUU_08", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_AVE_08", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KTAN_08", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("NOM_URKEI_09", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KOSU_09", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KSUU_09", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_AVE_09", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KTAN_09", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("NOM_URKEI_10", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KOSU_10", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KSUU_10", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_AVE_10", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KTAN_10", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("NOM_URKEI_11", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KOSU_11", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KSUU_11", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_AVE_11", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KTAN_11", GetType(Decimal)).DefaultValue = 0

        gdtbMain.Columns.Add("NOM_URKEI_12", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KOSU_12", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KSUU_12", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_AVE_12", GetType(Decimal)).DefaultValue = 0
        ' The last NOM month brings the block's monthly columns to 12 × 5 = 60.
        gdtbMain.Columns.Add("NOM_KTAN_12", GetType(Decimal)).DefaultValue = 0

        ' The five NOM totals mirror the monthly layout, making 65 NOM columns in all.
        gdtbMain.Columns.Add("NOM_URKEI_TOTAL", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KOSU_TOTAL", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_KSUU_TOTAL", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NOM_AVE_TOTAL", GetType(Decimal)).DefaultValue = 0
        ' After this column, the table has one key column plus 39 ALL, 104 MEM and 65 NOM columns,
        ' which is 209 so far.
        gdtbMain.Columns.Add("NOM_KTAN_TOTAL", GetType(Decimal)).DefaultValue = 0

        '会員数［'01,02,03', 04,05,06, 07,08,09, 10,11,12, 計］
        gdtbMain.Columns.Add("MEMSUU_01", GetType(Decimal)).DefaultValue = 0
        ' MEMSUU has one column per month and no companion measures, so month n maps straight to
        ' MEMSUU_ with n zero-padded to two digits.
        gdtbMain.Columns.Add("MEMSUU_02", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEMSUU_03", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEMSUU_04", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEMSUU_05", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEMSUU_06", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEMSUU_07", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEMSUU_08", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEMSUU_09", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEMSUU_10", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEMSUU_11", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("MEMSUU_12", GetType(Decimal)).DefaultValue = 0
        ' MEMSUU_TOTAL is a stored value like the other totals and is not derived from the twelve
        ' monthly cells. MEMSUU adds 13 columns, for 222 in all.
        gdtbMain.Columns.Add("MEMSUU_TOTAL", GetType(Decimal)).DefaultValue = 0

        '新規会員数［'01,02,03', 04,05,06, 07,08,09, 10,11,12, 計］
        gdtbMain.Columns.Add("NEWMEM_01", GetType(Decimal)).DefaultValue = 0
        ' NEWMEM repeats the MEMSUU layout: twelve two-digit month columns and a total.
        gdtbMain.Columns.Add("NEWMEM_02", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NEWMEM_03", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NEWMEM_04", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NEWMEM_05", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NEWMEM_06", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NEWMEM_07", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NEWMEM_08", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NEWMEM_09", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NEWMEM_10", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NEWMEM_11", GetType(Decimal)).DefaultValue = 0
        gdtbMain.Columns.Add("NEWMEM_12", GetType(Decimal)).DefaultValue = 0
        ' With the 13 NEWMEM columns, the schema ends with 235 columns: one Integer key and 234
        ' Decimal columns, all defaulting to 0. Each call rebuilds the table to exactly this
        ' shape.
        gdtbMain.Columns.Add("NEWMEM_TOTAL", GetType(Decimal)).DefaultValue = 0
    End Sub

End Class
