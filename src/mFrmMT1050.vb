' Starts a report application whose small, disabled host form only prepares and launches the
' shared print-range dialog. Load loads the common settings, opens or reuses the database
' connection, reads the screen definition XML and fetches the system record. Shown then fills that
' dialog's header, footer keys and default check and radio choices, applies the command line and
' shows it modally. When the dialog returns, the host enables and closes itself, and FormClosed
' writes settings back and releases the shared objects. State passes through module-level globals,
' so Load must finish before Shown runs.
Imports System.Text
Imports System.IO
Imports System.Xml.Serialization
Imports WelvolorTextBox    'ボタン押下処理

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mFrmMT1050
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    '画面項目定義(Xml)
    Public mXml画面定義 As mFrmMT1050.XmlData

    Private mTxtBox As WelvolorTextBox.WelvolorTextBox     'スーパークラス
    Private mintTag As Integer                   'Fキー判定用
    Private mstrCommand As String           'コマンドライン

    'Fキー定義
    Const C_F終了 As Integer = 1
    ''' <summary>
    ''' Key numbers index both the footer's parallel arrays and the dialog's Fkey array, so F1 is
    ''' slot 1 and F12 slot 12; slot 13 is captioned "F1 " with a trailing space in Shown.
    ''' </summary>
    Const C_F中止 As Integer = 3
    Const C_F印刷 As Integer = 5
    Const C_F即印刷 As Integer = 6
    Const C_FＰＤＦ As Integer = 7          '項目追加
    Const C_FＣＳＶ As Integer = 8          '項目追加
    Const C_F実行 As Integer = 12
    Const C_F担当 As Integer = 13

    ''' <summary>
    ''' True only when Load opened the connection itself; FormClosed closes it only then, leaving an
    ''' already-open connection to whoever opened it.
    ''' </summary>
    Private mblnDBOpen As Boolean

    ''' <summary>
    ''' Full path of the screen definition file, built in subXml_画面定義_Read from the startup path.
    ''' </summary>
    Private mstrXml画面定義_File As String

    'ラジオ区分定数
    Const C_店舗 As Integer = 1
    Const C_年月 As Integer = 2
    Const C_日付 As Integer = 3
    Const C_大分類 As Integer = 4
    Const C_分類 As Integer = 5
    Const C_部門 As Integer = 6
    Const C_仕入先 As Integer = 7
    Const C_ﾒｰｶｰ As Integer = 8
    Const C_商品 As Integer = 9
    Const C_クラス As Integer = 12
    Const C_委託 As Integer = 13


    Const C_担当者変更 As Integer = 91

    'チェックボックス
    Const C_ﾁｪｯｸ1 As Integer = 1 '日別
    ''' <summary>
    ''' Indexes into gudtチェックボックス項目Data; Shown ticks both name flags of entry 1 as the default.
    ''' </summary>
    Const C_ﾁｪｯｸ2 As Integer = 2 '年月

    'ラジオボックス
    Const C_ﾗｼﾞｵ1 As Integer = 1 '発注入数(基本入数) / 発注入数(店発)
    ''' <summary>
    ''' Indexes into gudtラジオボックス項目Data; entry 2 is the one whose choice the command line can change
    ''' in subCommand_処理.
    ''' </summary>
    Const C_ﾗｼﾞｵ2 As Integer = 2 '欠品数(納品数欠品数) / 欠品数(発注欠品数)
    Const C_ﾗｼﾞｵ3 As Integer = 3 '金額(基本入数) / 金額(店発)

    'Header区分定数
    Const C_ﾍｯﾀﾞ1 As Integer = 1
    Const C_ﾍｯﾀﾞ2 As Integer = 2
    Const C_ﾍｯﾀﾞ3 As Integer = 3
    Const C_ﾍｯﾀﾞ4 As Integer = 4

    'データソース取得区分
    Const C_基本 As Integer = 0  '基本トランデータ
    Const C_バラ As Integer = 1  'トランデータ(バラ)

    <STAThread()> _
    Public Shared Sub Main()
        ' The message loop lives only as long as this host form; the visible work happens in the
        ' dialog opened from Shown, and closing the host ends the loop.
        Application.Run(New mFrmMT1050)
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'mFrmMT1050
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(108, 19)
        Me.ControlBox = False
        Me.Enabled = False
        Me.ForeColor = System.Drawing.Color.White
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "mFrmMT1050"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.TransparencyKey = System.Drawing.Color.White
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Runs after Shown closes the form or after a failed XML read closes it. The operator code,
    ''' operator level and last CSV write path are put back into the shared initial settings before
    ''' the common end routine is called, so they are in place when it runs.
    ''' </summary>
    Private Sub mFrmMT1050_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        '2010/05/07　パスワードの最大処理区分をセットする
        gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "#0")
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast

        gobjCommDB.psb共通終了()

        'DBオープンを行っていたら
        If mblnDBOpen Then
            ' Closing a connection this form did not open would break its other user, hence the
            ' ownership flag.
            gobjCommDB.mcnnMate.Close()
        End If

        '各クラスの破棄
        gobjCommDB = Nothing
        gobjSystm = Nothing
        gobjTenpo = Nothing
        gobjBunri = Nothing
        gobjBumon = Nothing
        gobjTanto = Nothing
        gobjKmf = Nothing
        gobjZipmf = Nothing

        gFrmMs_Get = Nothing
        gFrm集計明細 = Nothing
        gFrmﾌﾟﾘﾝﾄ範囲 = Nothing

    End Sub

    '-----------------------------------------------------------------------'
    ' 機能      : ロード処理                                                '
    '                                                                       '
    ' 機能説明  : 初期処理を行う                                            '
    '-----------------------------------------------------------------------'
    Private Sub mFrmMT1050_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' DataTable.PrimaryKey takes an array of columns; this one-element array makes TENPO the
        ' single key column.
        Dim clmYUDO(0) As DataColumn

        ' The path must be in place before the common start routine runs, since it is handed over
        ' through mstrPATH.
        gstrAPL_PATH = System.Windows.Forms.Application.StartupPath
        gobjCommDB.mstrPATH = gstrAPL_PATH

        ' End stops the process at once, so FormClosed does not run and nothing is written back.
        If gobjCommDB.pfc共通開始(Nothing) = False Then
            MsgBox("プログラム開始できませんでした。強制終了いたします。")
            End
        End If

        'データベースに接続されていなければ
        If mcnnMate.State = ConnectionState.Closed Then
            'データベースオープン処理
            If gobjCommDB.pfcDBOpen() = False Then
                MsgBox("データベースに接続できませんでした。強制終了いたします。")
                End
            End If
            'コネクション変数をセット
            mcnnMate = gobjCommDB.mcnnMate
            ' Connection opened here, so this form owns it and closes it at exit.
            mblnDBOpen = True
        Else
            'コネクション変数をセット
            gobjCommDB.mcnnMate = mcnnMate
            ' An already-open connection is reused and marked as not owned.
            mblnDBOpen = False
        End If

        '各クラスのコネクションのセット
        gobjTenpo.mcnnMate = gobjCommDB.mcnnMate
        gobjBunri.mcnnMate = gobjCommDB.mcnnMate
        gobjBumon.mcnnMate = gobjCommDB.mcnnMate
        gobjTanto.mcnnMate = gobjCommDB.mcnnMate
        gobjSyohn.mcnnMate = gobjCommDB.mcnnMate
        gobjKmf.mcnnMate = gobjCommDB.mcnnMate
        gobjZipmf.mcnnMate = gobjCommDB.mcnnMate
        gobjSystm.mcnnMate = gobjCommDB.mcnnMate

        gFrmMs_Get.mcnnMate = gobjCommDB.mcnnMate
        gFrm集計明細.gcnnMate = gobjCommDB.mcnnMate
        gFrmﾌﾟﾘﾝﾄ範囲.mcnnMate = gobjCommDB.mcnnMate


        '各クラスの設定
        gobjTenpo.mobjcommDB = gobjCommDB
        gobjBunri.mobjcommDB = gobjCommDB
        gobjBumon.mobjcommDB = gobjCommDB
        gobjTanto.mobjcommDB = gobjCommDB
        gobjSystm.mobjcommDB = gobjCommDB

        gobjSyohn.mobjcommDB = gobjCommDB
        gobjKmf.mobjcommDB = gobjCommDB
        gobjZipmf.mobjcommDB = gobjCommDB

        gFrmﾌﾟﾘﾝﾄ範囲.gobjCommDB = gobjCommDB


        ' Fills mintSYSDATE and mintSYSDATE_Time, which the next two lines read as the start date
        ' and time; it must run first.
        gobjCommDB.pfcGetSysdate()

        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time

        '2010/05/07　起動時の会社コードをセット
        gintIni会社 = gobjCommDB.Xml初期設定.Xml会社   '会社
        '2010/05/07　起動時の店舗コードをセット
        gintIni店舗 = gobjCommDB.Xml初期設定.Xml店舗   '店舗
        '2010/05/07　起動時の店舗名称をセット
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        '2010/05/07　起動時の端末コードをセット
        gintIni端末 = gobjCommDB.Xml初期設定.Xml端末
        '2010/05/07　起動時の端末名をセット
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
        '2010/05/07　起動時の担当者コードをセット
        glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者
        '2012/09/18 複数起動をセット
        gintIni複数起動 = gobjCommDB.Xml初期設定.Xml複数起動

        ' Each of these lines copies one value of the loaded initial settings into a global for
        ' the other objects and screens to read.
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル  'Oracle使用可否
        'CSV読込PATH関連
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = gobjCommDB.Xml初期設定.XmlCSV_READ_Last
        'CSV書込PATH関連
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last
        'EXCEL関連
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        'PDF関連
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
        'LOG関連
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG
        gintIni端末Level = gobjCommDB.Xml初期設定.Xml端末Level
        gintIni担当Level = gobjCommDB.Xml初期設定.Xml担当Level
        'メンテMode関連
        gintIniメンテMode = gobjCommDB.Xml初期設定.XmlメンテMode
        '実行Check関連
        gblnIni実行chk = gobjCommDB.Xml初期設定.Xml実行チェック
        'Super PassWord関連
        gintIniSuperPassWord = gobjCommDB.Xml初期設定.XmlSuperPassWord

        gintIniPrintNo = gobjCommDB.Xml初期設定.XmlPrintNo

        gintIni検索 = gobjCommDB.Xml初期設定.Xml検索
        gintIni処理店舗 = gobjCommDB.Xml初期設定.Xml処理店舗

        gstrIniプリンター = gobjCommDB.Xml初期設定.Xmlプリンター

        gintIni週開始曜日 = gobjCommDB.Xml初期設定.Xml週開始曜日

        gintIniTotalPage = gobjCommDB.Xml初期設定.XmlTotalPage

        'コマンドラインの取得
        mstrCommand = Command()

        ' The XML must be read before Shown uses mXml画面定義 and the item arrays; a failed read
        ' closes the form, and the IsDisposed check then stops Load before it touches missing
        ' definitions.
        subXml_画面定義_Read()
        If Me.IsDisposed Then Exit Sub

        ' Slot 0 of the system array is cleared and keyed by the company code before the fetch;
        ' the fiscal start and closing day come from that same slot.
        gobjSystm.subシステム_Clear_All()
        gobjSystm.mudtSYSTM(0).mintKAISYA = gintIni会社

        gobjSystm.fncシステム_get()

        gint期首 = gobjSystm.mudtSYSTM(0).mintHAJIME
        gint締日 = gobjSystm.mudtSYSTM(0).mintSIME

        'メインテーブルデータテーブルの初期化
        subMainDataTable_Set()

        ' With TENPO as primary key and default 0, rows are unique per store and Rows.Find can
        ' locate one by store code; adding a second row for the same store raises
        ' ConstraintException.
        clmYUDO(0) = gdtbMemberCount.Columns.Add("TENPO", GetType(Integer))

        gdtbMemberCount.Columns("TENPO").DefaultValue = 0
        gdtbMemberCount.PrimaryKey = clmYUDO

    End Sub


    '-----------------------------------------------------------------------'
    ' 機能      : フォームオープン時、ポインタをセット                                          '
    '-----------------------------------------------------------------------'
    Private Sub FrmMT1050_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        If Me.IsDisposed Then Exit Sub  ' Mono は Load で閉じたフォームにも Shown を起こす

        'ヘッダーのタイトルを設定
        With gFrmﾌﾟﾘﾝﾄ範囲
            ' Subscribed before ShowDialog so the handler receives the dialog's output while it is
            ' open.
            AddHandler .Frmプリント範囲_Out, AddressOf gFrmﾌﾟﾘﾝﾄ範囲_Out
            .mstr画面定義_File = mstr画面定義_File
            ReDim .gudtCommandData(gudtCommandData.Length)
            ' Arrays are reference types, so the dialog now shares these very arrays; choices it
            ' records are visible through the globals too.
            .gudtCommandData = gudtCommandData
            ReDim .gudtチェックボックス項目Data(gudtチェックボックス項目Data.Length)
            .gudtチェックボックス項目Data = gudtチェックボックス項目Data
            ReDim .gudtラジオボックス項目Data(gudtラジオボックス項目Data.Length)
            .gudtラジオボックス項目Data = gudtラジオボックス項目Data
            ReDim .gudt項目Data(gudt項目Data.Length)
            .gudt項目Data = gudt項目Data
            gHeaderTitle = gudt項目Data(0).mstrMemo1.TrimEnd
            .Text = gstrPGMID & Replace(Replace(gHeaderTitle, "　", ""), " ", "")

            .CntHP.mcntHP_Init()

            '左上
            .CntHP.mcntHP_NAME(0) = gHeaderTitle    'Me.Text
            '右上
            .CntHP.mcntHP_NAME(1) = gstrName    'プログラム名
            .CntHP.mcntHP_NAME(2) = gstrVER     'バージョン

            ' Slots 3 to 8 are label and value pairs for store, terminal and operator.
            .CntHP.mcntHP_NAME(3) = "店舗番号:"
            .CntHP.mcntHP_NAME(4) = Format(gintIni店舗, "#0")
            .CntHP.mcntHP_NAME(5) = "端末番号:"   'ｏｒ端末番号：
            .CntHP.mcntHP_NAME(6) = Format(gintIni端末, "#0")
            .CntHP.mcntHP_NAME(7) = "担当者:"
            .CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "#0")

            If Len(mXml画面定義.Xmlプリンター.Trim) > 0 Then
                ' A non-blank printer name goes into header slot 11, after the fixed slots 0 to 8.
                .CntHP.mcntHP_NAME(11) = mXml画面定義.Xmlプリンター
            End If

            ' Drawn only after every slot has been set.
            .CntHP.mcntHP_Disp()

            'フッター
            .CntFP.mcntFP_Init()

            ''フッター背景色を規定値に戻す
            .CntFP.mcntFPintF_FUNC(0) = True
            ' Each key is described by five arrays at the same index: enabled flag, key label,
            ' button caption, back colour and fore colour.
            .CntFP.mcntFPintF_FUNC(C_F終了) = True
            .CntFP.mcntFPstrL_NAME(C_F終了) = "F1"
            .CntFP.mcntFPstrB_NAME(C_F終了) = "終了"
            .CntFP.mcntFPcolBColor(C_F終了) = Color.LightCoral
            .CntFP.mcntFPcolFColor(C_F終了) = Color.Black

            .CntFP.mcntFPintF_FUNC(C_F中止) = False
            .CntFP.mcntFPstrL_NAME(C_F中止) = "F3"
            .CntFP.mcntFPstrB_NAME(C_F中止) = "中止"
            .CntFP.mcntFPcolBColor(C_F中止) = Color.LightPink
            .CntFP.mcntFPcolFColor(C_F中止) = Color.Red

            .CntFP.mcntFPintF_FUNC(C_F印刷) = True
            .CntFP.mcntFPstrL_NAME(C_F印刷) = "F5"
            .CntFP.mcntFPstrB_NAME(C_F印刷) = "表示"
            .CntFP.mcntFPcolBColor(C_F印刷) = gcolB表示
            .CntFP.mcntFPcolFColor(C_F印刷) = gcolF表示

            .CntFP.mcntFPintF_FUNC(C_F即印刷) = True
            .CntFP.mcntFPstrL_NAME(C_F即印刷) = "F6"
            .CntFP.mcntFPstrB_NAME(C_F即印刷) = "即印字"
            .CntFP.mcntFPcolBColor(C_F即印刷) = gcolB即印字
            .CntFP.mcntFPcolFColor(C_F即印刷) = gcolF即印字

            .CntFP.mcntFPintF_FUNC(C_FＰＤＦ) = True
            .CntFP.mcntFPstrL_NAME(C_FＰＤＦ) = "F7"
            .CntFP.mcntFPstrB_NAME(C_FＰＤＦ) = "ＰＤＦ"
            .CntFP.mcntFPcolBColor(C_FＰＤＦ) = gcolBＰＤＦ
            .CntFP.mcntFPcolFColor(C_FＰＤＦ) = gcolFＰＤＦ

            .CntFP.mcntFPintF_FUNC(C_FＣＳＶ) = True
            .CntFP.mcntFPstrL_NAME(C_FＣＳＶ) = "F8"
            .CntFP.mcntFPstrB_NAME(C_FＣＳＶ) = "ＣＳＶ"
            .CntFP.mcntFPcolBColor(C_FＣＳＶ) = gcolBＣＳＶ
            .CntFP.mcntFPcolFColor(C_FＣＳＶ) = gcolFＣＳＶ

            .CntFP.mcntFPintF_FUNC(C_F担当) = False
            '2013/09/03背景色追加
            .CntFP.mcntFPstrL_NAME(C_F担当) = "F1 "
            .CntFP.mcntFPstrB_NAME(C_F担当) = "担当者"
            .CntFP.mcntFPcolBColor(C_F担当) = Color.LightGray
            .CntFP.mcntFPcolFColor(C_F担当) = Color.Black

            .CntFP.mcntFPintF_FUNC(C_F設定) = False
            .CntFP.mcntFPstrL_NAME(C_F設定) = "F5 "
            .CntFP.mcntFPstrB_NAME(C_F設定) = "設定"
            .CntFP.mcntFPcolBColor(C_F設定) = Color.LightGray
            .CntFP.mcntFPcolFColor(C_F設定) = Color.Black

            ' Fkeyの設定
            Dim l_cnt As Integer
            ' Copies footer flags 1 to 24 into Fkey so keys match their buttons; the assignments
            ' below then enable keys whose buttons start disabled, such as 中止 and 担当者.
            For l_cnt = 1 To 24
                .Fkey(l_cnt) = .CntFP.mcntFPintF_FUNC(l_cnt)
            Next
            .CntFP.cntsubFP_Disp(1)                  'フッタ表示


            '中止ボタン用フラグの設定
            .mblnChk_Cancel = False


            .CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "#0")
            .CntHP.mcntHP_Disp()

            .Fkey(C_F終了) = True
            .Fkey(C_F中止) = True
            .Fkey(C_F印刷) = True
            .Fkey(C_F即印刷) = True     '表示では帳票ソートは表示されませんが、即はソートします。
            .Fkey(C_FＰＤＦ) = True     ''項目追加
            .Fkey(C_FＣＳＶ) = True     ''項目追加
            .Fkey(C_F担当) = True

            .Fkey(C_F設定) = True

            ' Applies the Fkey flags set above to the dialog's key handling.
            .subFkey_Function()


            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '初期設定
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'チェックボックスの設定

            .gudtチェックボックス項目Data(C_ﾁｪｯｸ1).mblnchkNm1_Chk = True
            ' Defaults are set before subCommand_処理 so the command line can add to them.
            .gudtチェックボックス項目Data(C_ﾁｪｯｸ1).mblnchkNm2_Chk = True

            'ラジオボックスの設定
            .gudtラジオボックス項目Data(C_ﾗｼﾞｵ1).mblnchkNm1_Chk = True
            .gudtラジオボックス項目Data(C_ﾗｼﾞｵ2).mblnchkNm1_Chk = True

            .gudtラジオボックス項目Data(C_ﾗｼﾞｵ3).mblnchkNm1_Chk = True

            'コマンドライン
            subCommand_処理()

            ' Blocks until the dialog closes; only then are Dispose and Close reached.
            .ShowDialog()
            ' Mono keeps a message box owned by this screen undisposed; at exit its finalizer lays the
            ' screen out again, with fonts that may already be finalized. Disposed here, it is not.
            .Dispose()
            Me.Enabled = True   ' Mono は無効のフォームを閉じない
            Me.Close()
        End With

    End Sub

    ''' <summary>
    ''' Only when radio entry 2 has mintFlag 1, the first command argument picks which of its six
    ''' options to tick: 1 to 6 tick that option, while empty, non-numeric, 0 or any other number
    ''' tick option 6. "3" ticks option 3, "9" or "abc" ticks option 6. Option 1 was already ticked
    ''' in Shown, so "3" leaves flags 1 and 3 both True.
    ''' </summary>
    Private Sub subCommand_処理()

        With gFrmﾌﾟﾘﾝﾄ範囲

            If .gudtラジオボックス項目Data(C_ﾗｼﾞｵ2).mintFlag = 1 Then
                'アプリケーションコマンドを処理する
                If gudtCommandData(1).mstrConnand = Nothing Then    '2009/12/11 追加
                    .gudtラジオボックス項目Data(C_ﾗｼﾞｵ2).mblnchkNm6_Chk = True
                ElseIf Not IsNumeric(gudtCommandData(1).mstrConnand) Then    '2009/11/26 追加
                    .gudtラジオボックス項目Data(C_ﾗｼﾞｵ2).mblnchkNm6_Chk = True
                ElseIf CInt(gudtCommandData(1).mstrConnand) = 0 Then    '2009/11/26 追加
                    .gudtラジオボックス項目Data(C_ﾗｼﾞｵ2).mblnchkNm6_Chk = True

                Else
                    Select Case CInt(gudtCommandData(1).mstrConnand)

                        Case 1
                            .gudtラジオボックス項目Data(C_ﾗｼﾞｵ2).mblnchkNm1_Chk = True
                        Case 2
                            .gudtラジオボックス項目Data(C_ﾗｼﾞｵ2).mblnchkNm2_Chk = True
                        Case 3
                            .gudtラジオボックス項目Data(C_ﾗｼﾞｵ2).mblnchkNm3_Chk = True
                        Case 4
                            .gudtラジオボックス項目Data(C_ﾗｼﾞｵ2).mblnchkNm4_Chk = True
                        Case 5
                            .gudtラジオボックス項目Data(C_ﾗｼﾞｵ2).mblnchkNm5_Chk = True
                        Case 6
                            .gudtラジオボックス項目Data(C_ﾗｼﾞｵ2).mblnchkNm6_Chk = True
                        Case Else
                            .gudtラジオボックス項目Data(C_ﾗｼﾞｵ2).mblnchkNm6_Chk = True
                    End Select
                End If

            End If
        End With

    End Sub


    '-----------------------------------------------------------------------'
    ' 機能      : Xmlデータの読込                                           '
    '                                                                       '
    ' 機能説明  :  XMLデータを読込み各項目へ返す(ファイルが見つのない場合は'
    '              ファイル作成を行う)                                      '
    '-----------------------------------------------------------------------'
    Private Sub subXml_画面定義_Read()
        ' No separator is inserted, so mstr画面定義_File must carry its own leading separator.
        mstrXml画面定義_File = gstrAPL_PATH & mstr画面定義_File

        Dim sr As StreamReader
        Dim objResult As Object

        Dim structTemp As New mFrmMT1050.XmlData        '初期化用

        ' An existing file is deserialized; otherwise subXML_NoFile runs and the item arrays are
        ' built the same way.
        If System.IO.File.Exists(mstrXml画面定義_File) Then

            ' The file is read as Shift_JIS, so it must be saved in that encoding.
            sr = New StreamReader(mstrXml画面定義_File, Shift_JIS)

            Try

                objResult = serializer.Deserialize(sr)
                ' A null result falls back to a freshly constructed XmlData with its default
                ' values.
                If objResult Is Nothing Then
                    mXml画面定義 = structTemp
                Else
                    mXml画面定義 = CType(objResult, mFrmMT1050.XmlData)
                End If
                sr.Close()

                ' Item arrays are built only after a successful parse; an exception while building
                ' them also lands in the Catch and closes the form.
                subXml_to_項目Data()

            Catch ex As Exception

                'メッセージテーブルより取得
                If gobjCommDB.FncGET_MSG(90, 90) Then
                    MsgBox(gobjCommDB.mstrMsg_1)    'C_EL
                End If
                sr.Close()
                ' Close returns normally; Load then stops, as the form is closed.
                Me.Enabled = True   ' Mono は無効のフォームを閉じない
                Me.Close()
            End Try
        Else
            ' With no file, subXML_NoFile runs first, and the item arrays are built after it in
            ' the same way as after a successful read.
            subXML_NoFile()
            subXml_to_項目Data()
        End If

    End Sub

End Class
