Option Strict Off
Option Explicit On

Partial Public Class RptMT1050_Out
    Inherits DataDynamics.ActiveReports.ActiveReport

#Region "メンバ変数宣言"

#End Region

#Region "DataInitialize"

    ''' <summary>
    ''' Runs once before the report reads its data. It sets up the single-page layout, registers
    ''' every unbound field, resets the counters and stamps the program ID, version, sequence number
    ''' and print time.
    ''' </summary>
    Private Sub RptMT1050_Out_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize

        '総頁数が１ページの場合
        If gintIniTotalPage = 1 Then

            ' Label6 is moved only when the report has a single page, the same case in which
            ' txtPage and Label5 are hidden below. Other page counts keep the designer position.
            Label6.Left = 9.66F
            ' SummaryRunning.All makes the total-page box keep a running value across the whole
            ' report instead of restarting each group. It is set only in the one-page case, so
            ' other runs keep the designer setting.
            txtTotalPage.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
            ' With one page only, the page number and Label5 are not printed.
            txtPage.Visible = False
            Label5.Visible = False

        End If

        '検索条件
        Call sub検索条件設定処理()

        'ヘッダー／フッター書き込み処理
        Call subヘッダー項目設定処理()

#Region "フィールドセット"
        'ヘッダー
        Fields.Add("PGMID")                     'レポートID
        Fields.Add("VER")                       'バージョン
        Fields.Add("SEQ")                       '存在しないSEQ
        Fields.Add("DATE")                      '印字日付時刻
        Fields.Add("TITLE")                     'レポートタイトル

        Fields.Add("H_TENPO_CD")                'ヘッダー店CD
        Fields.Add("H_TENPO_NM")                'ヘッダー店名

        '明細
        Fields.Add("ALL_URKEI_01")              '全体売上計
        Fields.Add("ALL_KOSU_01")               '全体個数計
        Fields.Add("ALL_KSUU_01")               '全体客数計

        Fields.Add("ALL_URKEI_02")              '全体売上計
        Fields.Add("ALL_KOSU_02")               '全体個数計
        Fields.Add("ALL_KSUU_02")               '全体客数計

        Fields.Add("ALL_URKEI_03")              '全体売上計
        Fields.Add("ALL_KOSU_03")               '全体個数計
        Fields.Add("ALL_KSUU_03")               '全体客数計

        Fields.Add("ALL_URKEI_04")              '全体売上計
        Fields.Add("ALL_KOSU_04")               '全体個数計
        Fields.Add("ALL_KSUU_04")               '全体客数計

        Fields.Add("ALL_URKEI_05")              '全体売上計
        Fields.Add("ALL_KOSU_05")               '全体個数計
        Fields.Add("ALL_KSUU_05")               '全体客数計

        Fields.Add("ALL_URKEI_06")              '全体売上計
        Fields.Add("ALL_KOSU_06")               '全体個数計
        Fields.Add("ALL_KSUU_06")               '全体客数計

        Fields.Add("ALL_URKEI_07")              '全体売上計
        Fields.Add("ALL_KOSU_07")               '全体個数計
        Fields.Add("ALL_KSUU_07")               '全体客数計

        Fields.Add("ALL_URKEI_08")              '全体売上計
        Fields.Add("ALL_KOSU_08")               '全体個数計
        Fields.Add("ALL_KSUU_08")               '全体客数計

        Fields.Add("ALL_URKEI_09")              '全体売上計
        Fields.Add("ALL_KOSU_09")               '全体個数計
        Fields.Add("ALL_KSUU_09")               '全体客数計

        Fields.Add("ALL_URKEI_10")              '全体売上計
        Fields.Add("ALL_KOSU_10")               '全体個数計
        Fields.Add("ALL_KSUU_10")               '全体客数計

        Fields.Add("ALL_URKEI_11")              '全体売上計
        Fields.Add("ALL_KOSU_11")               '全体個数計
        Fields.Add("ALL_KSUU_11")               '全体客数計

        Fields.Add("ALL_URKEI_12")              '全体売上計
        Fields.Add("ALL_KOSU_12")               '全体個数計
        Fields.Add("ALL_KSUU_12")               '全体客数計

        Fields.Add("ALL_URKEI_TOTAL")           '全体売上計
        Fields.Add("ALL_KOSU_TOTAL")            '全体個数計
        Fields.Add("ALL_KSUU_TOTAL")            '全体客数計


        Fields.Add("MEM_URKEI_01")              '会員売上計
        ' Share fields are numbered by kind and month. 0xx is the sales share, 1xx the item-count
        ' share and 2xx the customer-count share, with the last two digits as the month slot; 001
        ' is the entered month's sales share. The totals use MEM_PER_0_TOTAL, MEM_PER_1_TOTAL and
        ' MEM_PER_2_TOTAL instead.
        Fields.Add("MEM_PER_001")               '会員売上構成比
        Fields.Add("MEM_KOSU_01")               '会員個数計
        Fields.Add("MEM_PER_101")               '会員個数構成比
        Fields.Add("MEM_KSUU_01")               '会員客数計
        Fields.Add("MEM_PER_201")               '会員客数構成比
        Fields.Add("MEM_AVE_01")                '会員一人当たり
        Fields.Add("MEM_KTAN_01")               '会員客単価

        Fields.Add("MEM_URKEI_02")              '会員売上計
        Fields.Add("MEM_PER_002")               '会員売上構成比
        Fields.Add("MEM_KOSU_02")               '会員個数計
        Fields.Add("MEM_PER_102")               '会員個数構成比
        Fields.Add("MEM_KSUU_02")               '会員客数計
        Fields.Add("MEM_PER_202")               '会員客数構成比
        Fields.Add("MEM_AVE_02")                '会員一人当たり
        Fields.Add("MEM_KTAN_02")               '会員客単価

        Fields.Add("MEM_URKEI_03")              '会員売上計
        Fields.Add("MEM_PER_003")               '会員売上構成比
        Fields.Add("MEM_KOSU_03")               '会員個数計
        Fields.Add("MEM_PER_103")               '会員個数構成比
        Fields.Add("MEM_KSUU_03")               '会員客数計
        Fields.Add("MEM_PER_203")               '会員客数構成比
        Fields.Add("MEM_AVE_03")                '会員一人当たり
        Fields.Add("MEM_KTAN_03")               '会員客単価

        Fields.Add("MEM_URKEI_04")              '会員売上計
        Fields.Add("MEM_PER_004")               '会員売上構成比
        Fields.Add("MEM_KOSU_04")               '会員個数計
        Fields.Add("MEM_PER_104")               '会員個数構成比
        Fields.Add("MEM_KSUU_04")               '会員客数計
        Fields.Add("MEM_PER_204")               '会員客数構成比
        Fields.Add("MEM_AVE_04")                '会員一人当たり
        Fields.Add("MEM_KTAN_04")               '会員客単価

        Fields.Add("MEM_URKEI_05")              '会員売上計
        Fields.Add("MEM_PER_005")               '会員売上構成比
        Fields.Add("MEM_KOSU_05")               '会員個数計
        Fields.Add("MEM_PER_105")               '会員個数構成比
        Fields.Add("MEM_KSUU_05")               '会員客数計
        Fields.Add("MEM_PER_205")               '会員客数構成比
        Fields.Add("MEM_AVE_05")                '会員一人当たり
        Fields.Add("MEM_KTAN_05")               '会員客単価

        Fields.Add("MEM_URKEI_06")              '会員売上計
        Fields.Add("MEM_PER_006")               '会員売上構成比
        Fields.Add("MEM_KOSU_06")               '会員個数計
        Fields.Add("MEM_PER_106")               '会員個数構成比
        Fields.Add("MEM_KSUU_06")               '会員客数計
        Fields.Add("MEM_PER_206")               '会員客数構成比
        Fields.Add("MEM_AVE_06")                '会員一人当たり
        Fields.Add("MEM_KTAN_06")               '会員客単価

        Fields.Add("MEM_URKEI_07")              '会員売上計
        Fields.Add("MEM_PER_007")               '会員売上構成比
        Fields.Add("MEM_KOSU_07")               '会員個数計
        Fields.Add("MEM_PER_107")               '会員個数構成比
        Fields.Add("MEM_KSUU_07")               '会員客数計
        Fields.Add("MEM_PER_207")               '会員客数構成比
        Fields.Add("MEM_AVE_07")                '会員一人当たり
        Fields.Add("MEM_KTAN_07")               '会員客単価

        Fields.Add("MEM_URKEI_08")              '会員売上計
        Fields.Add("MEM_PER_008")               '会員売上構成比
        Fields.Add("MEM_KOSU_08")               '会員個数計
        Fields.Add("MEM_PER_108")               '会員個数構成比
        Fields.Add("MEM_KSUU_08")               '会員客数計
        Fields.Add("MEM_PER_208")               '会員客数構成比
        Fields.Add("MEM_AVE_08")                '会員一人当たり
        Fields.Add("MEM_KTAN_08")               '会員客単価

        Fields.Add("MEM_URKEI_09")              '会員売上計
        Fields.Add("MEM_PER_009")               '会員売上構成比
        Fields.Add("MEM_KOSU_09")               '会員個数計
        Fields.Add("MEM_PER_109")               '会員個数構成比
        Fields.Add("MEM_KSUU_09")               '会員客数計
        Fields.Add("MEM_PER_209")               '会員客数構成比
        Fields.Add("MEM_AVE_09")                '会員一人当たり
        Fields.Add("MEM_KTAN_09")               '会員客単価

        Fields.Add("MEM_URKEI_10")              '会員売上計
        Fields.Add("MEM_PER_010")               '会員売上構成比
        Fields.Add("MEM_KOSU_10")               '会員個数計
        Fields.Add("MEM_PER_110")               '会員個数構成比
        Fields.Add("MEM_KSUU_10")               '会員客数計
        Fields.Add("MEM_PER_210")               '会員客数構成比
        Fields.Add("MEM_AVE_10")                '会員一人当たり
        Fields.Add("MEM_KTAN_10")               '会員客単価

        Fields.Add("MEM_URKEI_11")              '会員売上計
        Fields.Add("MEM_PER_011")               '会員売上構成比
        Fields.Add("MEM_KOSU_11")               '会員個数計
        Fields.Add("MEM_PER_111")               '会員個数構成比
        Fields.Add("MEM_KSUU_11")               '会員客数計
        Fields.Add("MEM_PER_211")               '会員客数構成比
        Fields.Add("MEM_AVE_11")                '会員一人当たり
        Fields.Add("MEM_KTAN_11")               '会員客単価

        Fields.Add("MEM_URKEI_12")              '会員売上計
        Fields.Add("MEM_PER_012")               '会員売上構成比
        Fields.Add("MEM_KOSU_12")               '会員個数計
        Fields.Add("MEM_PER_112")               '会員個数構成比
        Fields.Add("MEM_KSUU_12")               '会員客数計
        Fields.Add("MEM_PER_212")               '会員客数構成比
        Fields.Add("MEM_AVE_12")                '会員一人当たり
        Fields.Add("MEM_KTAN_12")               '会員客単価

        Fields.Add("MEM_URKEI_TOTAL")           '会員売上計
        Fields.Add("MEM_PER_0_TOTAL")           '会員売上構成比
        Fields.Add("MEM_KOSU_TOTAL")            '会員個数計
        Fields.Add("MEM_PER_1_TOTAL")           '会員個数構成比
        Fields.Add("MEM_KSUU_TOTAL")            '会員客数計
        Fields.Add("MEM_PER_2_TOTAL")           '会員客数構成比
        Fields.Add("MEM_AVE_TOTAL")             '会員一人当たり
        Fields.Add("MEM_KTAN_TOTAL")            '会員客単価


        ' Non-member rows have no share fields; only member rows carry the share of the whole.
        Fields.Add("NOM_URKEI_01")              '一般売上計
        Fields.Add("NOM_KOSU_01")               '一般個数計
        Fields.Add("NOM_KSUU_01")               '一般客数計
        Fields.Add("NOM_AVE_01")                '一般一人当たり
        Fields.Add("NOM_KTAN_01")               '一般客単価

        Fields.Add("NOM_URKEI_02")              '一般売上計
        Fields.Add("NOM_KOSU_02")               '一般個数計
        Fields.Add("NOM_KSUU_02")               '一般客数計
        Fields.Add("NOM_AVE_02")                '一般一人当たり
        Fields.Add("NOM_KTAN_02")               '一般客単価

        Fields.Add("NOM_URKEI_03")              '一般売上計
        Fields.Add("NOM_KOSU_03")               '一般個数計
        Fields.Add("NOM_KSUU_03")               '一般客数計
        Fields.Add("NOM_AVE_03")                '一般一人当たり
        Fields.Add("NOM_KTAN_03")               '一般客単価

        Fields.Add("NOM_URKEI_04")              '一般売上計
        Fields.Add("NOM_KOSU_04")               '一般個数計
        Fields.Add("NOM_KSUU_04")               '一般客数計
        Fields.Add("NOM_AVE_04")                '一般一人当たり
        Fields.Add("NOM_KTAN_04")               '一般客単価

        Fields.Add("NOM_URKEI_05")              '一般売上計
        Fields.Add("NOM_KOSU_05")               '一般個数計
        Fields.Add("NOM_KSUU_05")               '一般客数計
        Fields.Add("NOM_AVE_05")                '一般一人当たり
        Fields.Add("NOM_KTAN_05")               '一般客単価

        Fields.Add("NOM_URKEI_06")              '一般売上計
        Fields.Add("NOM_KOSU_06")               '一般個数計
        Fields.Add("NOM_KSUU_06")               '一般客数計
        Fields.Add("NOM_AVE_06")                '一般一人当たり
        Fields.Add("NOM_KTAN_06")               '一般客単価

        Fields.Add("NOM_URKEI_07")              '一般売上計
        Fields.Add("NOM_KOSU_07")               '一般個数計
        Fields.Add("NOM_KSUU_07")               '一般客数計
        Fields.Add("NOM_AVE_07")                '一般一人当たり
        Fields.Add("NOM_KTAN_07")               '一般客単価

        Fields.Add("NOM_URKEI_08")              '一般売上計
        Fields.Add("NOM_KOSU_08")               '一般個数計
        Fields.Add("NOM_KSUU_08")               '一般客数計
        Fields.Add("NOM_AVE_08")                '一般一人当たり
        Fields.Add("NOM_KTAN_08")               '一般客単価

        Fields.Add("NOM_URKEI_09")              '一般売上計
        Fields.Add("NOM_KOSU_09")               '一般個数計
        Fields.Add("NOM_KSUU_09")               '一般客数計
        Fields.Add("NOM_AVE_09")                '一般一人当たり
        Fields.Add("NOM_KTAN_09")               '一般客単価

        Fields.Add("NOM_URKEI_10")              '一般売上計
        Fields.Add("NOM_KOSU_10")               '一般個数計
        Fields.Add("NOM_KSUU_10")               '一般客数計
        Fields.Add("NOM_AVE_10")                '一般一人当たり
        Fields.Add("NOM_KTAN_10")               '一般客単価

        Fields.Add("NOM_URKEI_11")              '一般売上計
        Fields.Add("NOM_KOSU_11")               '一般個数計
        Fields.Add("NOM_KSUU_11")               '一般客数計
        Fields.Add("NOM_AVE_11")                '一般一人当たり
        Fields.Add("NOM_KTAN_11")               '一般客単価

        Fields.Add("NOM_URKEI_12")              '一般売上計
        Fields.Add("NOM_KOSU_12")               '一般個数計
        Fields.Add("NOM_KSUU_12")               '一般客数計
        Fields.Add("NOM_AVE_12")                '一般一人当たり
        Fields.Add("NOM_KTAN_12")               '一般客単価

        Fields.Add("NOM_URKEI_TOTAL")           '一般売上計
        Fields.Add("NOM_KOSU_TOTAL")            '一般個数計
        Fields.Add("NOM_KSUU_TOTAL")            '一般客数計
        Fields.Add("NOM_AVE_TOTAL")             '一般一人当たり
        Fields.Add("NOM_KTAN_TOTAL")            '一般客単価


        'フッダー項目　



        Fields.Add("MEMSUU_01")                '上期会員数
        ' Twelve monthly member-count slots follow the same 01 to 12 suffixes as the detail
        ' fields, with MEMSUU_TOTAL for the year.
        Fields.Add("MEMSUU_02")
        Fields.Add("MEMSUU_03")
        Fields.Add("MEMSUU_04")
        Fields.Add("MEMSUU_05")
        Fields.Add("MEMSUU_06")
        Fields.Add("MEMSUU_07")
        Fields.Add("MEMSUU_08")
        Fields.Add("MEMSUU_09")
        Fields.Add("MEMSUU_10")
        Fields.Add("MEMSUU_11")
        Fields.Add("MEMSUU_12")
        Fields.Add("MEMSUU_TOTAL")        '累計会員数
        ' New-member counts use the same twelve monthly slots plus NEWMEM_TOTAL.
        Fields.Add("NEWMEM_01")             '新規会員数
        Fields.Add("NEWMEM_02")
        Fields.Add("NEWMEM_03")
        Fields.Add("NEWMEM_04")
        Fields.Add("NEWMEM_05")
        Fields.Add("NEWMEM_06")
        Fields.Add("NEWMEM_07")
        Fields.Add("NEWMEM_08")
        Fields.Add("NEWMEM_09")
        Fields.Add("NEWMEM_10")
        Fields.Add("NEWMEM_11")
        Fields.Add("NEWMEM_12")
        Fields.Add("NEWMEM_TOTAL")        '累計新規会員数


#End Region

        ' The page and line counters and the first-output flag are reset on every DataInitialize.
        ' A report run again then starts counting from zero instead of carrying over the previous
        ' run's values.
        mintPage = 0                                            'ページカウント
        mintGyo = 0
        mbln1LinePrint = True

#Region " PGID、VER、日付"
        ' These assignments look fields up by name, so they must stay after the Fields.Add calls
        ' above.
        Fields("PGMID").Value = gstrPGMID               'プログラムID
        Fields("VER").Value = gstrVER                'VER
        ' The pattern "#######0" prints the number with no padding and no group separators, but
        ' always at least one digit: 42 prints as "42", and 0 prints as "0" rather than blank.
        Fields("SEQ").Value = Format(gobjCommDB.mintPrintSEQ_999, "#######0")

        ' The Japanese text and ": " are copied as literals. MM is the month and mm the minutes,
        ' HH is the 24-hour clock. Now is read once here, so every page carries the same print
        ' time.
        Fields("DATE").Value = Format(Now, "印字日時 : yyyy年MM月dd日 HH:mm:ss")

        gcntFP.mcntFPintPbar(0) = mintDitailMax

#End Region

    End Sub
#End Region

End Class
