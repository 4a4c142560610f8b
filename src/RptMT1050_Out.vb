' Declares the state and on-page controls of an ActiveReports report class, which is split across
' partial class parts. The constructor runs the base ActiveReport setup and then InitializeReport.
' Five band fields (page header, group header, detail, group footer and page footer) hold the
' report sections. The Label, TextBox and Line fields are the controls, grouped under the two
' marker comments. A few Integer counters, a Boolean flag, a current DataRow and a Decimal array
' carry state between the report's events. One counter is seeded from ModMT1050_Main.gdtbMain when
' the object is built, so that table must exist and be filled before New is called.
Imports System.Drawing.Printing
Imports DataDynamics.ActiveReports
Partial Public Class RptMT1050_Out
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' These counters are instance fields, so their values carry over between the report's
    ''' events within one run. They start fresh only when a new report object is created. mintI
    ''' counts the rows fetched, from 0; mintDetailCnt counts the details formatted, from 1.
    ''' </summary>
    Dim mintI As Integer = 0
    ''' <summary>
    ''' Because this starts at 1 and mintI starts at 0, the two are offset by one. If each is
    ''' advanced once per row, after three rows mintI reads 3 and this reads 4, so any comparison
    ''' between them must allow for that gap.
    ''' </summary>
    Dim mintDetailCnt As Integer = 1
    ''' <summary>
    ''' No initializer, so like any VB Integer field it starts at 0 for each new report object.
    ''' </summary>
    Dim mintGyo As Integer
    ''' <summary>
    ''' This field, mintMaxPage and mintPage all start at 0 because they have no initializer. Code
    ''' that divides by any of them or uses one as an upper bound must assign it first.
    ''' </summary>
    Dim mintDataMax As Integer
    ''' <summary>
    ''' VB runs field initializers during construction, right after MyBase.New and before
    ''' InitializeReport. This is therefore a snapshot of the row count at that moment: a table
    ''' holding 25 rows gives 25, and rows added or removed afterwards leave it at 25. If
    ''' ModMT1050_Main.gdtbMain is Nothing when New runs, reading Rows throws NullReferenceException
    ''' and the report object is never created.
    ''' </summary>
    Dim mintDitailMax As Integer = ModMT1050_Main.gdtbMain.Rows.Count
    Dim mintMaxPage As Integer

    Dim mintPage As Integer

    ''' <summary>
    ''' Starts False for every new report object, since a Boolean field without an initializer
    ''' defaults to False.
    ''' </summary>
    Dim mbln1LinePrint As Boolean

    '１レコード用データテーブル
    Dim mRow_Main As DataRow

    ''' <summary>
    ''' VB gives the upper bound, not the length, so this array has 13 Decimal slots, indices 0 to
    ''' 12, all starting at 0D. Index 12 is valid, and index 13 throws IndexOutOfRangeException.
    ''' Like the counters, the values last for the life of the report object and are not cleared
    ''' between events.
    ''' </summary>
    Dim mdecAraKin(12) As Decimal

    ''' <summary>
    ''' The section fields are declared WithEvents. When one of them is assigned, any handler
    ''' declared with a Handles clause on it is attached, and it is detached again when the field is
    ''' reassigned or set to Nothing. The "= Nothing" initializers run before InitializeReport, so
    ''' they do not undo a section it assigns. PageHeader alone is Public and can be reached from
    ''' outside the class; the other four bands are Private.
    ''' </summary>
    Public WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    ''' <summary>
    ''' With GroupHeader1 and GroupFooter1 both present, the detail band can be wrapped by one
    ''' grouping level. Any handler on either band runs only while its field refers to the section
    ''' object.
    ''' </summary>
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing

    '肩
    Private txtHead As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The header labels and text boxes below are plain control references. They hold Nothing until
    ''' assigned, so setting one of their properties earlier throws NullReferenceException.
    ''' </summary>
    Private lblDATE As DataDynamics.ActiveReports.Label
    Private Label1 As DataDynamics.ActiveReports.Label
    Private Label3 As DataDynamics.ActiveReports.Label
    Private Label4 As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' txtPGMID, txtVer, txtSEQ, txtPage and txtTotalPage are TextBox fields rather than Labels, so
    ''' their Text can be set at run time the same way as the detail boxes.
    ''' </summary>
    Private txtPGMID As DataDynamics.ActiveReports.TextBox
    Private txtVer As DataDynamics.ActiveReports.TextBox
    Private txtSEQ As DataDynamics.ActiveReports.TextBox
    Private txtPage As DataDynamics.ActiveReports.TextBox
    Private txtTotalPage As DataDynamics.ActiveReports.TextBox
    Private Label5 As DataDynamics.ActiveReports.Label
    Private Label6 As DataDynamics.ActiveReports.Label
    Private Label19 As DataDynamics.ActiveReports.Label
    Private lblH_TENPO_CD As DataDynamics.ActiveReports.Label
    Private lblH_TENPO_NM As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' lblH6 to lblH18 run without a gap and give thirteen labels. That is the same count as each
    ''' detail column group further down, which has columns 01 to 12 plus TOTAL.
    ''' </summary>
    Private lblH6 As DataDynamics.ActiveReports.Label
    Private lblH7 As DataDynamics.ActiveReports.Label
    Private lblH8 As DataDynamics.ActiveReports.Label
    Private lblH9 As DataDynamics.ActiveReports.Label
    Private lblH10 As DataDynamics.ActiveReports.Label
    Private lblH11 As DataDynamics.ActiveReports.Label
    Private lblH12 As DataDynamics.ActiveReports.Label
    Private lblH13 As DataDynamics.ActiveReports.Label
    Private lblH14 As DataDynamics.ActiveReports.Label
    Private lblH15 As DataDynamics.ActiveReports.Label
    Private lblH16 As DataDynamics.ActiveReports.Label
    Private lblH17 As DataDynamics.ActiveReports.Label
    Private lblH18 As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' Labels numbered 1 to 10 each come as a set of four: the plain label plus its Kara, From and
    ''' To variants. The sets are declared out of numeric order, with lbl9's set at the end of the
    ''' header block. lbl11 and lbl12 have no such variants, so loops over the sets should stop at
    ''' 10.
    ''' </summary>
    Private lbl1 As DataDynamics.ActiveReports.Label
    Private lbl2 As DataDynamics.ActiveReports.Label
    Private lbl3 As DataDynamics.ActiveReports.Label
    Private lbl4 As DataDynamics.ActiveReports.Label
    Private lbl5 As DataDynamics.ActiveReports.Label
    Private lbl6 As DataDynamics.ActiveReports.Label
    Private lbl1Kara As DataDynamics.ActiveReports.Label
    Private lbl2Kara As DataDynamics.ActiveReports.Label
    Private lbl4Kara As DataDynamics.ActiveReports.Label
    Private lbl3Kara As DataDynamics.ActiveReports.Label
    Private lbl1From As DataDynamics.ActiveReports.Label
    Private lbl1To As DataDynamics.ActiveReports.Label
    Private lbl2From As DataDynamics.ActiveReports.Label
    Private lbl2To As DataDynamics.ActiveReports.Label
    Private lbl3From As DataDynamics.ActiveReports.Label
    Private lbl4From As DataDynamics.ActiveReports.Label
    Private lbl3To As DataDynamics.ActiveReports.Label
    Private lbl4To As DataDynamics.ActiveReports.Label
    Private lbl5Kara As DataDynamics.ActiveReports.Label
    Private lbl6Kara As DataDynamics.ActiveReports.Label
    Private lbl5From As DataDynamics.ActiveReports.Label
    Private lbl6From As DataDynamics.ActiveReports.Label
    Private lbl5To As DataDynamics.ActiveReports.Label
    Private lbl6To As DataDynamics.ActiveReports.Label
    Private lbl7 As DataDynamics.ActiveReports.Label
    Private lbl8 As DataDynamics.ActiveReports.Label
    Private lbl7Kara As DataDynamics.ActiveReports.Label
    Private lbl8Kara As DataDynamics.ActiveReports.Label
    Private lbl7From As DataDynamics.ActiveReports.Label
    Private lbl8From As DataDynamics.ActiveReports.Label
    Private lbl7To As DataDynamics.ActiveReports.Label
    Private lbl8To As DataDynamics.ActiveReports.Label
    Private lbl10 As DataDynamics.ActiveReports.Label
    Private lbl10From As DataDynamics.ActiveReports.Label
    Private lbl10To As DataDynamics.ActiveReports.Label
    Private lbl10Kara As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' Line1 to Line4 here and Line5, Line6 and Line in the detail block are drawn rules, not
    ''' counters. They share the "Line" prefix with the field named Line itself, so rename or search
    ''' with care.
    ''' </summary>
    Private Line1 As DataDynamics.ActiveReports.Line
    Private lbl12 As DataDynamics.ActiveReports.Label
    Private lbl11 As DataDynamics.ActiveReports.Label
    Private Line4 As DataDynamics.ActiveReports.Line
    Private Line2 As DataDynamics.ActiveReports.Line
    Private lblNENDO As DataDynamics.ActiveReports.Label
    Private Line3 As DataDynamics.ActiveReports.Line
    Private lbl9 As DataDynamics.ActiveReports.Label
    Private lbl9Kara As DataDynamics.ActiveReports.Label
    Private lbl9From As DataDynamics.ActiveReports.Label
    Private lbl9To As DataDynamics.ActiveReports.Label

    '明細
    Private txtTITLE_01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Each ALL group lists columns from 12 down to 01, one per measure (URKEI, KOSU, KSUU), and
    ''' the three TOTAL boxes follow column 01. Taken together that is 13 boxes per measure.
    ''' </summary>
    Private txtALL_URKEI_12 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KOSU_12 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KSUU_12 As DataDynamics.ActiveReports.TextBox
    Private txtALL_URKEI_11 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Spelled KOAU here, unlike the KOSU of its neighbours. Code that reaches this control by name
    ''' must use this exact spelling.
    ''' </summary>
    Private txtALL_KOAU_11 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KSUU_11 As DataDynamics.ActiveReports.TextBox
    Private txtALL_URKEI_10 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KOSU_10 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KSUU_10 As DataDynamics.ActiveReports.TextBox
    Private txtALL_URKEI_09 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KOSU_09 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KSUU_09 As DataDynamics.ActiveReports.TextBox
    Private txtALL_URKEI_08 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KOSU_08 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KSUU_08 As DataDynamics.ActiveReports.TextBox
    Private txtALL_URKEI_07 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KOSU_07 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KSUU_07 As DataDynamics.ActiveReports.TextBox
    Private txtALL_URKEI_06 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KOSU_06 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KSUU_06 As DataDynamics.ActiveReports.TextBox
    Private txtALL_URKEI_05 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KOSU_05 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KSUU_05 As DataDynamics.ActiveReports.TextBox
    Private txtALL_URKEI_04 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KOSU_04 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KSUU_04 As DataDynamics.ActiveReports.TextBox
    Private txtALL_URKEI_03 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KOSU_03 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KSUU_03 As DataDynamics.ActiveReports.TextBox
    Private txtALL_URKEI_02 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KOSU_02 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KSUU_02 As DataDynamics.ActiveReports.TextBox
    Private txtALL_URKEI_01 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KOSU_01 As DataDynamics.ActiveReports.TextBox
    Private txtALL_KSUU_01 As DataDynamics.ActiveReports.TextBox
    Private txtALL_URKEI_TOTAL As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Spelled TATAL here, while the other two ALL totals end in TOTAL. A name built from the TOTAL
    ''' pattern will not match this field.
    ''' </summary>
    Private txtALL_KOSU_TATAL As DataDynamics.ActiveReports.TextBox
    Private txtALL_KSUU_TOTAL As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' txtTITLE_01 sits at the top of the detail block, and 02 to 05 follow here, giving five title
    ''' boxes numbered without a gap.
    ''' </summary>
    Private txtTITLE_02 As DataDynamics.ActiveReports.TextBox
    Private txtTITLE_03 As DataDynamics.ActiveReports.TextBox
    Private txtTITLE_04 As DataDynamics.ActiveReports.TextBox
    Private txtTITLE_05 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' TextBox and TextBox1 to TextBox15 make sixteen boxes with no measure or column in their
    ''' names, so their role can only be read from the code that sets them.
    ''' </summary>
    Private TextBox As DataDynamics.ActiveReports.TextBox
    Private TextBox1 As DataDynamics.ActiveReports.TextBox
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    Private TextBox4 As DataDynamics.ActiveReports.TextBox
    Private TextBox5 As DataDynamics.ActiveReports.TextBox
    Private TextBox6 As DataDynamics.ActiveReports.TextBox
    Private TextBox7 As DataDynamics.ActiveReports.TextBox
    Private TextBox8 As DataDynamics.ActiveReports.TextBox
    Private TextBox9 As DataDynamics.ActiveReports.TextBox
    Private TextBox10 As DataDynamics.ActiveReports.TextBox
    Private TextBox11 As DataDynamics.ActiveReports.TextBox
    Private TextBox12 As DataDynamics.ActiveReports.TextBox
    Private TextBox13 As DataDynamics.ActiveReports.TextBox
    Private TextBox14 As DataDynamics.ActiveReports.TextBox
    Private TextBox15 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The MEM block repeats a 12-columns-plus-TOTAL group for each measure: URKEI, then PER_0,
    ''' KOSU, PER_1, KSUU, PER_2, AVE and KTAN. Every group is declared from column 12 down to 01.
    ''' </summary>
    Private txtMEM_URKEI_12 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_URKEI_11 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_URKEI_10 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_URKEI_09 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_URKEI_08 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Column 07 of the URKEI group is named URKIN, not URKEI. A name built from the URKEI pattern
    ''' for column 7 will not find this control.
    ''' </summary>
    Private txtMEM_URKIN_07 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_URKEI_06 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_URKEI_05 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_URKEI_04 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_URKEI_03 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_URKEI_02 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_URKEI_01 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_URKEI_TOTAL As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' PER names carry a set digit followed by a two-digit column. For example, txtMEM_PER_107 is
    ''' set 1, column 07, and txtMEM_PER_210 is set 2, column 10. Each set ends with a separate box
    ''' named PER_&lt;set&gt;_TOTAL, such as txtMEM_PER_0_TOTAL.
    ''' </summary>
    Private txtMEM_PER_012 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_011 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_010 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_009 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_008 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_007 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_006 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_005 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_004 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_003 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_002 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_001 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_0_TOTAL As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KOSU_12 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KOSU_11 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KOSU_10 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KOSU_09 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KOSU_08 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KOSU_07 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KOSU_06 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KOSU_05 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KOSU_04 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KOSU_03 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KOSU_02 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KOSU_01 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KOSU_TOTAL As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_112 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_111 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_110 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_109 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_108 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_107 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_106 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_105 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_104 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_103 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_102 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_101 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_1_TOTAL As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KSUU_12 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KSUU_11 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KSUU_10 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KSUU_09 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KSUU_08 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KSUU_07 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KSUU_06 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KSUU_05 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KSUU_04 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KSUU_03 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KSUU_02 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KSUU_01 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KSUU_TOTAL As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_212 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_211 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_210 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_209 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_208 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_207 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_206 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_205 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_204 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_203 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_202 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_201 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_PER_2_TOTAL As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' AVE and KTAN follow the same layout as the groups above: columns 12 to 01, then TOTAL,
    ''' thirteen boxes each.
    ''' </summary>
    Private txtMEM_AVE_12 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_AVE_11 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_AVE_10 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_AVE_09 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_AVE_08 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_AVE_07 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_AVE_06 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_AVE_05 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_AVE_04 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_AVE_03 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_AVE_02 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_AVE_01 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_AVE_TOTAL As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KTAN_12 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KTAN_11 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KTAN_10 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KTAN_09 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KTAN_08 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KTAN_07 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KTAN_06 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KTAN_05 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KTAN_04 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KTAN_03 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KTAN_02 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KTAN_01 As DataDynamics.ActiveReports.TextBox
    Private txtMEM_KTAN_TOTAL As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The NOM block has URKEI, KOSU, KSUU, AVE and KTAN groups in that order but no PER groups.
    ''' Code that fills MEM and NOM columns side by side must skip the percentage boxes for NOM.
    ''' </summary>
    Private txtNOM_URKEI_12 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_URKEI_11 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_URKEI_10 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_URKEI_09 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_URKEI_08 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_URKEI_07 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_URKEI_06 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_URKEI_05 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_URKEI_04 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_URKEI_03 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_URKEI_02 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_URKEI_01 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_URKEI_TOTAL As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KOSU_12 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KOSU_11 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KOSU_10 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KOSU_09 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KOSU_08 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KOSU_07 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KOSU_06 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KOSU_05 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KOSU_04 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KOSU_03 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KOSU_02 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KOSU_01 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KOSU_TOTAL As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KSUU_12 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KSUU_11 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KSUU_10 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KSUU_09 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KSUU_08 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KSUU_07 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KSUU_06 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KSUU_05 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KSUU_04 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KSUU_03 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KSUU_02 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KSUU_01 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KSUU_TOTAL As DataDynamics.ActiveReports.TextBox
    Private txtNOM_AVE_12 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_AVE_11 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_AVE_10 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_AVE_09 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_AVE_08 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_AVE_07 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_AVE_06 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_AVE_05 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_AVE_04 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_AVE_03 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_AVE_02 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_AVE_01 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_AVE_TOTAL As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KTAN_12 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KTAN_11 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KTAN_10 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KTAN_09 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KTAN_08 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KTAN_07 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KTAN_06 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KTAN_05 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KTAN_04 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KTAN_03 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KTAN_02 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KTAN_01 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_KTAN_TOTAL As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' MEMSUU has thirteen boxes like the other groups, columns 12 to 01 and then TOTAL, but no MEM
    ''' or NOM prefix.
    ''' </summary>
    Private txtMEMSUU_12 As DataDynamics.ActiveReports.TextBox
    Private txtMEMSUU_11 As DataDynamics.ActiveReports.TextBox
    Private txtMEMSUU_10 As DataDynamics.ActiveReports.TextBox
    Private txtMEMSUU_09 As DataDynamics.ActiveReports.TextBox
    Private txtMEMSUU_08 As DataDynamics.ActiveReports.TextBox
    Private txtMEMSUU_07 As DataDynamics.ActiveReports.TextBox
    Private txtMEMSUU_06 As DataDynamics.ActiveReports.TextBox
    Private txtMEMSUU_05 As DataDynamics.ActiveReports.TextBox
    Private txtMEMSUU_04 As DataDynamics.ActiveReports.TextBox
    Private txtMEMSUU_03 As DataDynamics.ActiveReports.TextBox
    Private txtMEMSUU_02 As DataDynamics.ActiveReports.TextBox
    Private txtMEMSUU_01 As DataDynamics.ActiveReports.TextBox
    Private txtMEMSUU_TOTAL As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The NEWMEM group has the usual thirteen boxes, but its column 05 carries the name
    ''' txtNOM_NEWMEM_05. Addressing it by the NEWMEM pattern alone will miss that column.
    ''' </summary>
    Private txtNEWMEM_12 As DataDynamics.ActiveReports.TextBox
    Private txtNEWMEM_11 As DataDynamics.ActiveReports.TextBox
    Private txtNEWMEM_10 As DataDynamics.ActiveReports.TextBox
    Private txtNEWMEM_09 As DataDynamics.ActiveReports.TextBox
    Private txtNEWMEM_08 As DataDynamics.ActiveReports.TextBox
    Private txtNEWMEM_07 As DataDynamics.ActiveReports.TextBox
    Private txtNEWMEM_06 As DataDynamics.ActiveReports.TextBox
    Private txtNOM_NEWMEM_05 As DataDynamics.ActiveReports.TextBox
    Private txtNEWMEM_04 As DataDynamics.ActiveReports.TextBox
    Private txtNEWMEM_03 As DataDynamics.ActiveReports.TextBox
    Private txtNEWMEM_02 As DataDynamics.ActiveReports.TextBox
    Private txtNEWMEM_01 As DataDynamics.ActiveReports.TextBox
    Private txtNEWMEM_TOTAL As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Line5, Line6 and Line are the drawn rules declared in the detail block, in addition to the
    ''' four declared under the header marker.
    ''' </summary>
    Private Line5 As DataDynamics.ActiveReports.Line
    Private Line6 As DataDynamics.ActiveReports.Line
    Private Line As DataDynamics.ActiveReports.Line

    ''' <summary>
    ''' The order matters. MyBase.New must come first, and VB then runs the field initializers,
    ''' including the gdtbMain row count and the "= Nothing" section fields. InitializeReport runs
    ''' last, so whatever it assigns to those fields is not overwritten. Any exception from the
    ''' row-count initializer stops construction before InitializeReport is reached.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeReport()
    End Sub
End Class
