''' <summary>
''' MT1050 売上分析表 の共通変数。各オブジェクトはここで一度だけ作成する。
''' </summary>
Public Module ModMT1050_Main

#Region "プログラム情報"
    ''' <summary>
    ''' The report's DataInitialize copies this value into its PGMID field, so the program ID
    ''' printed on the report comes from here.
    ''' </summary>
    Public gstrPGMID As String = "MT1050"
    Public gstrName As String = "売上分析表"
    ''' <summary>
    ''' DataInitialize copies this into the VER field, which is registered next to PGMID.
    ''' </summary>
    Public gstrVER As String = "1.0.0"
    ''' <summary>
    ''' FetchData writes this into the TITLE field on every fetched row. Left empty, the report
    ''' title prints blank.
    ''' </summary>
    Public gHeaderTitle As String = ""
    Public gstrAPL_PATH As String = ""
#End Region

#Region "クラス"
    ''' <summary>
    ''' The report reads mintPrintSEQ_999 from this shared instance for the SEQ field. FetchData
    ''' uses FncGET_MSG and mstrMsg_1 on the same instance when a store code has no name.
    ''' </summary>
    Public gobjCommDB As New clsCommDB.mclsCommDB
    ''' <summary>
    ''' The gcntFP and gHandle properties below read their controls through this instance on every
    ''' access, and FetchData calls its fncTenpo_Nm_Get for store names. Replacing the instance
    ''' changes what all of them see.
    ''' </summary>
    Public gFrmﾌﾟﾘﾝﾄ範囲 As New Frmプリント範囲.mFrmプリント範囲
    Public gFrm集計明細 As New Frm集計明細.mFrm集計明細
    Public gobjKmf As New clsKmf.mclsKmf
    Public gobjSystm As New clsSystm.mclsSystm
    Public gobj日付管理 As New cls日付管理.mcls日付管理
    Public gobjPassWord As New FrmPassWord.mFrmPassWord
    Public gobjTenpo As New clsTenpo.mclsTenpo
    Public gobjBunri As New clsBunri.mclsBunri
    Public gobjBumon As New clsBumon.mclsBumon
    Public gobjTanto As New clsTanto.mclsTanto
    Public gobjSyohn As New clsSyohn.mclsSyohn
    Public gobjZipmf As New clsZipmf.mclsZipmf
    Public gFrmMs_Get As New FrmMs_Get.mFrmMs_Get

    'DBコネクション(Load で State を見る)
    Public mcnnMate As New Npgsql.NpgsqlConnection
#End Region

#Region "データテーブル"
    ''' <summary>
    ''' FetchData reads this table one row per fetch, by index. It expects TENPO plus ALL_, MEM_,
    ''' NOM_, MEMSUU_ and NEWMEM_ columns for months 01 to 12 and TOTAL. Every column used in a CDec
    ''' test or division must hold a number.
    ''' </summary>
    Public gdtbMain As New DataTable
    Public gdtbTenpoTotal As New DataTable
    Public gdtbMemberCount As New DataTable

    Public Structure udtItemData
        Dim intTENPO As Integer
        Dim decKosu As Decimal
        Dim decUrkei As Decimal
        Dim decKyakuSuu As Decimal
    End Structure
    Public gItemData As udtItemData
#End Region

#Region "画面定義"
    ''' <summary>
    ''' A VB array declared with upper bound 20 has 21 elements, indices 0 to 20. The three arrays
    ''' that follow hold 3, 4 and 6 elements.
    ''' </summary>
    Public gudt項目Data(20) As Frmプリント範囲.mFrmプリント範囲.udt項目Data
    Public gudtチェックボックス項目Data(2) As Frmプリント範囲.mFrmプリント範囲.udtボックス項目Data
    Public gudtラジオボックス項目Data(3) As Frmプリント範囲.mFrmプリント範囲.udtボックス項目Data
    Public gudtCommandData(5) As Frmプリント範囲.mFrmプリント範囲.udtCommandData

    Public Structure udt帳票ヘッダー項目Data
        Dim mstrHeaderNm1 As String
        Dim mstrHeaderNm2 As String
        Dim mstrHeaderNm3 As String
        Dim mstrHeaderNm4 As String
        Dim mstrHeaderNm5 As String
        Dim mstrHeaderNm6 As String
        Dim mstrHeaderNm7 As String
        Dim mstrHeaderNm8 As String
        Dim mstrHeaderNm9 As String
        Dim mstrHeaderNm10 As String
        Dim mstrHeaderNm11 As String
        Dim mstrHeaderNm12 As String
        Dim mstrHeaderNm13 As String
        Dim mstrHeaderNm14 As String
        Dim mstrHeaderNm15 As String
        Dim mstrHeaderNm16 As String
        Dim mstrHeaderNm17 As String
        Dim mstrHeaderNm18 As String
        Dim mstrHeaderNm19 As String
        Dim mstrHeaderNm20 As String
        Dim mstrHeaderNm21 As String
        Dim mstrHeaderNm22 As String
        Dim mstrHeaderNm23 As String
        Dim mstrHeaderNm24 As String
        Dim mstrHeaderNm25 As String
        Dim mstrHeaderNm26 As String
        Dim mstrHeaderNm27 As String
        Dim mstrHeaderNm28 As String
        Dim mstrHeaderNm29 As String
        Dim mstrHeaderNm30 As String
    End Structure
    ''' <summary>
    ''' Upper bound 4 gives five sets of header names, indices 0 to 4. Each set has 30 name slots.
    ''' </summary>
    Public gudt帳票ヘッダー項目Data(4) As udt帳票ヘッダー項目Data
#End Region

#Region "初期設定(INI)"
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    Public glngIni担当者 As Long
    Public gintIni複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    Public gintIni処理店舗 As Integer
    Public gstrIniプリンター As String
    Public gintIni週開始曜日 As Integer
    ''' <summary>
    ''' When this is 1, the report's DataInitialize hides the page number and its label, and it
    ''' moves Label6.
    ''' </summary>
    Public gintIniTotalPage As Integer

    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer
    Public gint期首 As Integer
    Public gint締日 As Integer
#End Region

#Region "Ｆキー色"
    Public gcolB表示 As Color = Color.LightSkyBlue
    Public gcolF表示 As Color = Color.Black
    Public gcolB即印字 As Color = Color.LightGreen
    Public gcolF即印字 As Color = Color.Black
    Public gcolBＰＤＦ As Color = Color.Khaki
    Public gcolFＰＤＦ As Color = Color.Black
    Public gcolBＣＳＶ As Color = Color.Wheat
    Public gcolFＣＳＶ As Color = Color.Black
#End Region

#Region "出力"
    Public gintPrintType As Integer
    Public gintRbnFlag1 As Integer
    Public gintRbnFlag2 As Integer
    Public gblnAllTenpo As Boolean
    Public gblnItemTenpo As Boolean
    Public gstrPrinterNm As String

    'フッターパネルの番号
    Public Const PBAR_VAL_VAL As Integer = 1
    Public Const DISP_MSG_FRM As Integer = 5
    ''' <summary>
    ''' FetchData passes this panel number to cntsubFP_Disp after each row to redraw the footer.
    ''' PBAR_VAL_VAL above is the slot that FetchData fills with the running row count.
    ''' </summary>
    Public Const PBAR_REWRITE As Integer = 6

    '帳票が作成行数を表示するパネル(画面のフッター)
    Public ReadOnly Property gcntFP As cntFkeyPanel86.cntFkeyPanel86
        Get
            ' The panel is looked up on the form each time the property is read and is not cached.
            ' The property therefore follows whatever CntFP the shared form holds at that moment.
            Return gFrmﾌﾟﾘﾝﾄ範囲.CntFP
        End Get
    End Property

    '即印字のプリンター名を表示するラベル(画面ヘッダーの11番)
    Public ReadOnly Property gHandle As IntPtr
        Get
            ' Slot 11 of mlblHP_NAME is read again on every access, so the array must have at
            ' least 12 elements or the index throws.
            Return gFrmﾌﾟﾘﾝﾄ範囲.CntHP.mlblHP_NAME(11).Handle
        End Get
    End Property
#End Region

End Module
