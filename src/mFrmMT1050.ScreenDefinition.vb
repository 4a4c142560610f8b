' Builds and loads the screen layout for this form from comma-separated definition rows held in
' the properties of mXml画面定義. subXML_NoFile fills those rows with built-in defaults and serializes
' the object to mstrXml画面定義_File. subXml_to_項目Data splits each row on commas and sends the pieces
' to one of four converters, which copy columns by position into shared arrays: gudt項目Data,
' gudtチェックボックス項目Data, gudtラジオボックス項目Data and gudt帳票ヘッダー項目Data. It also sets gudtCommandData and
' gstrPrinterNm. Column 0 of each row is never read, and every row must split into enough pieces
' for the highest index its converter reads, or that converter throws IndexOutOfRangeException.
Partial Public Class mFrmMT1050
    Inherits System.Windows.Forms.Form

#Region "変数宣言"

#End Region

    ''' <summary>
    ''' Writes a default definition file. Every property is set first, so the serialized file holds
    ''' this complete set of rows, and the in-memory object keeps the same values afterwards for
    ''' subXml_to_項目Data to convert.
    ''' </summary>
    Private Sub subXML_NoFile()

        ' A header row naming the columns of the item rows below (Name, Flag, Key, PosX, PosY and
        ' so on). subXml_to_項目Data never converts it, so changing it only changes the file text.
        mXml画面定義.Xml名称 = "Dummy,Name           ,Flag,Key,PosX,PosY,Inde,Tabs,Home,Order,Note,NoteContents          ,ToTxtFlag,InitFrom,     InitTo       ,NnsMaxByte,CopyFlag,Memo1                                                    ,Meno2             ,"
        ' The title row uses the item-row layout and is converted into slot 0 of gudt項目Data. Its
        ' Memo1 column carries the title text.
        mXml画面定義.Xmlタイトル = "Dummy,           ,0000,000,0000,0000,0000,0000,0999,00000,0000,                      ,000000000,0000000000000,0000000000000,0000000000,00000000,売 上 分 析 表                                           ,                  ,"
        ' Worked example: Split on commas gives "Dummy" at index 0, the padded label "店舗コード*:   "
        ' at 1 (padding kept, because Split does not trim), "0001" at 2, "003" at 3, "0220" at 4
        ' and "0175" at 5. InitTo is "0000000099999" and NnsMaxByte is "0000000005", which is the
        ' digit count of 99999. The trailing comma adds an empty element at index 19 that is not
        ' read.
        mXml画面定義.Xml店舗 = "Dummy,店舗コード*:   ,0001,003,0220,0175,0002,0001,0003,00000,0000,店舗                  ,000000001,0000000000000,0000000099999,0000000005,00000001,店舗を設定してください。　０－９９９９９                 ,                  ,"
        mXml画面定義.Xml年月 = "Dummy,年月 :         ,0000,002,0220,0125,0001,0001,0000,00000,0000,年月                  ,000000000,0000000000000,0000000999999,0000000006,00000000,年月を設定してください。                                 ,                  ,"
        mXml画面定義.Xml日付 = "Dummy,基準日 :       ,0001,001,0220,0125,0001,0001,0900,00000,0002,基準日                ,000000000,0000000000000,0000099999999,0000000008,00000000,基準日を入力してください。                               ,                  ,"
        mXml画面定義.Xml大分類 = "Dummy,大分類*:     ,0000,004,0220,0234,0000,0000,0007,00000,0000,大分類                ,000000001,0000000000000,0000000009999,0000000004,00000001,大分類を設定してください。　０－９９９９                 ,                  ,"
        mXml画面定義.Xml分類 = "Dummy,分類*:         ,0000,005,0220,0482,0000,0000,0006,00000,0000,分類                  ,000000000,0000000000000,0000000009999,0000000004,00000001,分類を設定してください。　０－９９９９                   ,                  ,"
        mXml画面定義.Xml部門 = "Dummy,部門*:         ,0000,006,0220,0482,0000,0000,0005,00000,0000,部門                  ,000000000,0000000000000,0000000009999,0000000004,00000001,部門を設定してください。　０－９９９９                   ,                  ,"
        mXml画面定義.Xml仕入先 = "Dummy,仕入先*:     ,0000,007,0220,0386,0000,0000,0008,00000,0000,仕入先                ,000000001,0000000000000,0000000999999,0000000006,00000001,仕入先を設定してください。　０－９９９９９９             ,                  ,"
        mXml画面定義.Xmlメーカー = "Dummy,メーカー*: ,0000,008,0220,0234,0000,0000,0009,00000,0000,メーカー              ,000000001,0000000000000,0000999999999,0000000009,00000001,メーカーを設定してください。　０－９９９９９９９９９     ,                  ,"
        ' Same pairing as the 店舗 row: InitTo "0999999999999" has 13 digits and NnsMaxByte is 13.
        mXml画面定義.Xml商品 = "Dummy,商品*:         ,0000,010,0220,0482,0000,0000,0101,00000,0000,商品　　              ,000000000,0000000000000,0999999999999,0000000013,00000001,商品を設定してください。　０－９９９９９９９９９         ,                  ,"
        mXml画面定義.Xml得意先 = "Dummy,得意先*:     ,0000,012,0220,0554,0000,0000,0022,00000,0000,得意先　              ,000000001,0000000000000,0999999999999,0000000013,00000001,得意先を設定してください。　０－９９９９９９９９９       ,                  ,"
        mXml画面定義.Xml担当者 = "Dummy,担当者*:   　,0000,011,0220,0234,0000,0000,0014,00000,0000,担当者　　            ,000000001,0000000000000,0000000099999,0000000005,00000001,担当者を設定してください。　０－９９９９９９９９９       ,                  ,"
        mXml画面定義.Xmlクラス = "Dummy,クラス*:   　,0000,009,0220,0498,0000,0000,0023,00000,0000,クラス　　            ,000000001,0000000000000,0000000009999,0000000004,00000001,クラスを設定してください。　０－９９９９                 ,                  ,"
        mXml画面定義.Xml委託 = "Dummy,委託 :       　,0000,019,0220,0372,0000,0000,0999,00000,0000,委託　　　            ,000000000,0000000000000,0000000000999,0000000003,00000001,抽出順位を設定してください。　０－９９９  　　       　  ,                  ,"
        mXml画面定義.Xmlレポート = "Dummy,レポート : ,0000,015,0220,0322,0000,0000,0999,00000,0000,レポート　            ,000000001,0000000000000,0000099999999,0000000008,00000001,数量／金額を設定してください。　０－９９９９９９９９     ,                  ,"
        mXml画面定義.Xmlレジ = "Dummy,レジ番号 :     ,0000,020,0220,0480,0000,0000,0999,00000,0000,レジ番号　            ,000000001,0000000000000,0000000009999,0000000004,00000001,レジ番号を設定してください。　０－９９９９  　　         ,                  ,"
        ' Check and radio rows have their own layout. Index 1 is a flag, index 2 the group
        ' caption, indices 3 to 6 the group X, Y, width and height, then six blocks of four
        ' columns (flag, X, Y, label) at indices 7 to 30. The three trailing commas give extra
        ' empty elements that are never read.
        mXml画面定義.Xmlチェック1 = "Use   ,1,顧客店舗,220,225,590,050,1,155,020,個別店舗  ,1,390,020,店舗合計  ,0,000,000,NotUse    ,0,000,000,NotUse    ,0,000,000,NotUse    ,0,000,000,NotUse  ,,,"
        mXml画面定義.Xmlチェック2 = "NotUse,0,NotUse  ,000,000,000,000,0,000,000,NotUse    ,0,000,000,NotUse    ,0,000,000,NotUse    ,0,000,000,NotUse    ,0,000,000,NotUse    ,0,000,000,NotUse  ,,,"
        ' The radio rows begin with a full-width space before "Use". This has no effect, because
        ' index 0 is not converted.
        mXml画面定義.Xmlラジオ1 = "　Use   ,0,抽出条件,220,355,700,050,1,040,020,数量      ,1,210,020,金額      ,0,000,000,NotUse    ,0,000,000,NotUse    ,0,000,000,NotUse    ,0,000,000,NotUse  ,,,"
        mXml画面定義.Xmlラジオ2 = "　Use   ,0,抽出条件,220,435,700,050,1,040,020,商品分類  ,1,210,020,商品部門  ,1,380,020,商品コード,0,000,000,NotUse    ,0,000,000,NotUse    ,0,000,000,NotUse  ,,,"
        mXml画面定義.Xmlラジオ3 = "　Use   ,0,ソート順,220,535,700,050,1,040,020,最終売上日,1,210,020,得意先番号,1,380,020,店舗コード,1,550,020,地区コード,0,000,000,NotUse    ,0,000,000,NotUse  ,,,"
        ' Report header rows A to D give up to 30 header captions each, at indices 1 to 30. Blank
        ' or space-only captions are kept as they are, and the trailing commas make sure indices
        ' beyond the filled captions still exist.
        mXml画面定義.Xml帳票ヘッダーA = "Dummy,月        ,月        ,月        ,月        ,月        ,月        ,月        ,月        ,月        ,月        ,月        ,月        ,合計　　　,          ,          ,           ,,,,,,,,,,,,,,,,"
        mXml画面定義.Xml帳票ヘッダーB = "Dummy,全売上　　,          ,     　　 ,会員売上　,　　　　　,          ,          ,          ,非会員売上,          ,          ,          ,          ,登録会員数,新規会員数,休眠会員数 ,,,,,,,,,,,,,,,,"
        mXml画面定義.Xml帳票ヘッダーC = "Dummy,売上金額  ,売上点数  ,売上客数  ,売上金額　,売上点数　,売上客数  ,平均単価  ,客単価    ,売上金額  ,売上点数  ,売上客数  ,平均単価  ,客単価    ,          ,          ,           ,,,,,,,,,,,,,,,,"
        mXml画面定義.Xml帳票ヘッダーD = "Dummy,      　　,          ,      　　,構成比　　,構成比　　,構成比    ,          ,          ,          ,          ,          ,          ,          ,          ,          ,           ,,,,,,,,,,,,,,,,"
        ' An empty printer name is copied as-is into gstrPrinterNm by subXml_to_項目Data.
        mXml画面定義.Xmlプリンター = ""

        Dim Sw As System.IO.StreamWriter
        ' The False argument opens the file for overwrite rather than append, and the text is
        ' written in the Shift_JIS encoding held in that variable.
        Sw = New System.IO.StreamWriter(mstrXml画面定義_File, False, Shift_JIS)

        ' The serializer writes the whole mXml画面定義 object, including every row string set above,
        ' into the stream. Close then flushes the buffered text to the file.
        serializer.Serialize(Sw, mXml画面定義)
        Sw.Close()

    End Sub


    ''' <summary>
    ''' Turns the definition rows in mXml画面定義 into the shared arrays. It must run after mXml画面定義
    ''' holds its rows, for example after subXML_NoFile. Each row is split on commas and goes to the
    ''' converter for its layout, at a slot chosen by a C_ constant.
    ''' </summary>
    Private Sub subXml_to_項目Data()
        Dim StrList As String()

        gudt項目Data(0).mintHome = C_ﾚﾎﾟｰﾄ

        ' Slot 0 receives the title row through the same converter as the item rows, so the Home
        ' column of this row is also written into gudt項目Data(0).mintHome.
        StrList = Split(mXml画面定義.Xmlタイトル, ",")
        sub各項目定義変換処理(StrList, 0)

        ' Each item row goes to its own slot. The order of these calls matters only if two C_
        ' constants share a value, in which case the later row wins.
        StrList = Split(mXml画面定義.Xml店舗, ",")
        sub各項目定義変換処理(StrList, C_店舗)
        StrList = Split(mXml画面定義.Xml年月, ",")
        sub各項目定義変換処理(StrList, C_年月)
        StrList = Split(mXml画面定義.Xml日付, ",")
        sub各項目定義変換処理(StrList, C_日付)
        StrList = Split(mXml画面定義.Xml大分類, ",")
        sub各項目定義変換処理(StrList, C_大分類)

        StrList = Split(mXml画面定義.Xml分類, ",")
        sub各項目定義変換処理(StrList, C_分類)
        StrList = Split(mXml画面定義.Xml部門, ",")
        sub各項目定義変換処理(StrList, C_部門)
        StrList = Split(mXml画面定義.Xml仕入先, ",")
        sub各項目定義変換処理(StrList, C_仕入先)
        StrList = Split(mXml画面定義.Xmlメーカー, ",")
        sub各項目定義変換処理(StrList, C_ﾒｰｶｰ)
        StrList = Split(mXml画面定義.Xml商品, ",")
        sub各項目定義変換処理(StrList, C_商品)
        StrList = Split(mXml画面定義.Xml得意先, ",")
        sub各項目定義変換処理(StrList, C_得意先)
        StrList = Split(mXml画面定義.Xml担当者, ",")
        sub各項目定義変換処理(StrList, C_担当者)
        StrList = Split(mXml画面定義.Xmlクラス, ",")
        sub各項目定義変換処理(StrList, C_クラス)
        StrList = Split(mXml画面定義.Xml委託, ",")
        sub各項目定義変換処理(StrList, C_委託)
        StrList = Split(mXml画面定義.Xmlレポート, ",")
        sub各項目定義変換処理(StrList, C_ﾚﾎﾟｰﾄ)
        StrList = Split(mXml画面定義.Xmlレジ, ",")
        sub各項目定義変換処理(StrList, C_レジ)

        ' Both check rows use the check-box converter. The second row is all NotUse with zero
        ' positions in the defaults.
        StrList = Split(mXml画面定義.Xmlチェック1, ",")
        subチェックボックス定義変換処理(StrList, C_ﾁｪｯｸ1)
        StrList = Split(mXml画面定義.Xmlチェック2, ",")
        subチェックボックス定義変換処理(StrList, C_ﾁｪｯｸ2)

        ' Radio rows share the check-box column layout but fill gudtラジオボックス項目Data.
        StrList = Split(mXml画面定義.Xmlラジオ1, ",")
        subラジオボックス定義変換処理(StrList, C_ﾗｼﾞｵ1)
        StrList = Split(mXml画面定義.Xmlラジオ2, ",")
        subラジオボックス定義変換処理(StrList, C_ﾗｼﾞｵ2)
        StrList = Split(mXml画面定義.Xmlラジオ3, ",")
        subラジオボックス定義変換処理(StrList, C_ﾗｼﾞｵ3)

        'EXCELヘッダー
        StrList = Split(mXml画面定義.Xml帳票ヘッダーA, ",")
        ' Headers A to D go to the slots C_ﾍｯﾀﾞ1 to C_ﾍｯﾀﾞ4, one row per slot.
        sub帳票ヘッダー項目定義変換処理(StrList, C_ﾍｯﾀﾞ1)
        StrList = Split(mXml画面定義.Xml帳票ヘッダーB, ",")
        sub帳票ヘッダー項目定義変換処理(StrList, C_ﾍｯﾀﾞ2)
        StrList = Split(mXml画面定義.Xml帳票ヘッダーC, ",")
        sub帳票ヘッダー項目定義変換処理(StrList, C_ﾍｯﾀﾞ3)
        StrList = Split(mXml画面定義.Xml帳票ヘッダーD, ",")
        sub帳票ヘッダー項目定義変換処理(StrList, C_ﾍｯﾀﾞ4)

        '共通
        gstrPrinterNm = mXml画面定義.Xmlプリンター

        ' mstrCommand is not part of the definition object. It is split on commas here, and its
        ' pieces fill command slots 1 to 5.
        StrList = Split(mstrCommand, ",")
        subＣｏｍｍａｎｄ項目定義変換処理(StrList)

    End Sub

    ''' <summary>
    ''' Maps the comma pieces of mstrCommand to gudtCommandData. Piece i goes to slot i + 1, so slot
    ''' 0 is never written by this method. Example: "A,B,C" sets slots 1 to 3 and leaves slots 4 and
    ''' 5 as they were. Pieces beyond the fifth fall through the Select Case and are ignored.
    ''' </summary>
    Private Sub subＣｏｍｍａｎｄ項目定義変換処理(ByVal strData() As String)

        Dim i As Integer

        ' The loop runs up to the array's upper bound, so a short command string never reads past
        ' its end.
        For i = 0 To strData.GetUpperBound(0)
            Select Case i
                Case 0
                    gudtCommandData(1).mstrConnand = strData(0)
                Case 1
                    gudtCommandData(2).mstrConnand = strData(1)
                Case 2
                    gudtCommandData(3).mstrConnand = strData(2)
                Case 3
                    gudtCommandData(4).mstrConnand = strData(3)
                Case 4
                    gudtCommandData(5).mstrConnand = strData(4)
            End Select
        Next

    End Sub


    ''' <summary>
    ''' Copies captions 1 to 30 of one report header row into slot intI. It reads up to index 30, so
    ''' the row must split into at least 31 pieces.
    ''' </summary>
    Private Sub sub帳票ヘッダー項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm1 = strData(1)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm2 = strData(2)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm3 = strData(3)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm4 = strData(4)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm5 = strData(5)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm6 = strData(6)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm7 = strData(7)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm8 = strData(8)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm9 = strData(9)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm10 = strData(10)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm11 = strData(11)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm12 = strData(12)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm13 = strData(13)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm14 = strData(14)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm15 = strData(15)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm16 = strData(16)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm17 = strData(17)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm18 = strData(18)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm19 = strData(19)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm20 = strData(20)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm21 = strData(21)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm22 = strData(22)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm23 = strData(23)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm24 = strData(24)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm25 = strData(25)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm26 = strData(26)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm27 = strData(27)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm28 = strData(28)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm29 = strData(29)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm30 = strData(30)

    End Sub

    ''' <summary>
    ''' Copies one check-box row into gudtチェックボックス項目Data(intI): group flag, caption, position and
    ''' size, then six item blocks of flag, X, Y and label. It reads up to index 30, so a row with
    ''' fewer than 31 pieces throws.
    ''' </summary>
    Private Sub subチェックボックス定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        gudtチェックボックス項目Data(intI).mintFlag = strData(1)
        gudtチェックボックス項目Data(intI).mstrGbxNm = strData(2)
        gudtチェックボックス項目Data(intI).mintLocationX = strData(3)
        gudtチェックボックス項目Data(intI).mintLocationY = strData(4)
        gudtチェックボックス項目Data(intI).mintSizeWidth = strData(5)
        gudtチェックボックス項目Data(intI).mintSizeHeight = strData(6)
        gudtチェックボックス項目Data(intI).mblnchkNm1Flag = strData(7)
        gudtチェックボックス項目Data(intI).mintchkNm1_X = strData(8)
        gudtチェックボックス項目Data(intI).mintchkNm1_Y = strData(9)
        gudtチェックボックス項目Data(intI).mstrchkNm1 = strData(10)
        gudtチェックボックス項目Data(intI).mblnchkNm2Flag = strData(11)
        gudtチェックボックス項目Data(intI).mintchkNm2_X = strData(12)
        gudtチェックボックス項目Data(intI).mintchkNm2_Y = strData(13)
        gudtチェックボックス項目Data(intI).mstrchkNm2 = strData(14)
        gudtチェックボックス項目Data(intI).mblnchkNm3Flag = strData(15)
        gudtチェックボックス項目Data(intI).mintchkNm3_X = strData(16)
        gudtチェックボックス項目Data(intI).mintchkNm3_Y = strData(17)
        gudtチェックボックス項目Data(intI).mstrchkNm3 = strData(18)
        gudtチェックボックス項目Data(intI).mblnchkNm4Flag = strData(19)
        gudtチェックボックス項目Data(intI).mintchkNm4_X = strData(20)
        gudtチェックボックス項目Data(intI).mintchkNm4_Y = strData(21)
        gudtチェックボックス項目Data(intI).mstrchkNm4 = strData(22)
        gudtチェックボックス項目Data(intI).mblnchkNm5Flag = strData(23)
        gudtチェックボックス項目Data(intI).mintchkNm5_X = strData(24)
        gudtチェックボックス項目Data(intI).mintchkNm5_Y = strData(25)
        gudtチェックボックス項目Data(intI).mstrchkNm5 = strData(26)
        gudtチェックボックス項目Data(intI).mblnchkNm6Flag = strData(27)
        gudtチェックボックス項目Data(intI).mintchkNm6_X = strData(28)
        gudtチェックボックス項目Data(intI).mintchkNm6_Y = strData(29)
        gudtチェックボックス項目Data(intI).mstrchkNm6 = strData(30)

    End Sub

    ''' <summary>
    ''' Same column mapping as the check-box converter, but writes to gudtラジオボックス項目Data. Both must
    ''' change together if the row layout changes.
    ''' </summary>
    Private Sub subラジオボックス定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        gudtラジオボックス項目Data(intI).mintFlag = strData(1)
        gudtラジオボックス項目Data(intI).mstrGbxNm = strData(2)
        gudtラジオボックス項目Data(intI).mintLocationX = strData(3)
        gudtラジオボックス項目Data(intI).mintLocationY = strData(4)
        gudtラジオボックス項目Data(intI).mintSizeWidth = strData(5)
        gudtラジオボックス項目Data(intI).mintSizeHeight = strData(6)
        gudtラジオボックス項目Data(intI).mblnchkNm1Flag = strData(7)
        gudtラジオボックス項目Data(intI).mintchkNm1_X = strData(8)
        gudtラジオボックス項目Data(intI).mintchkNm1_Y = strData(9)
        gudtラジオボックス項目Data(intI).mstrchkNm1 = strData(10)
        gudtラジオボックス項目Data(intI).mblnchkNm2Flag = strData(11)
        gudtラジオボックス項目Data(intI).mintchkNm2_X = strData(12)
        gudtラジオボックス項目Data(intI).mintchkNm2_Y = strData(13)
        gudtラジオボックス項目Data(intI).mstrchkNm2 = strData(14)
        gudtラジオボックス項目Data(intI).mblnchkNm3Flag = strData(15)
        gudtラジオボックス項目Data(intI).mintchkNm3_X = strData(16)
        gudtラジオボックス項目Data(intI).mintchkNm3_Y = strData(17)
        gudtラジオボックス項目Data(intI).mstrchkNm3 = strData(18)
        gudtラジオボックス項目Data(intI).mblnchkNm4Flag = strData(19)
        gudtラジオボックス項目Data(intI).mintchkNm4_X = strData(20)
        gudtラジオボックス項目Data(intI).mintchkNm4_Y = strData(21)
        gudtラジオボックス項目Data(intI).mstrchkNm4 = strData(22)
        gudtラジオボックス項目Data(intI).mblnchkNm5Flag = strData(23)
        gudtラジオボックス項目Data(intI).mintchkNm5_X = strData(24)
        gudtラジオボックス項目Data(intI).mintchkNm5_Y = strData(25)
        gudtラジオボックス項目Data(intI).mstrchkNm5 = strData(26)
        gudtラジオボックス項目Data(intI).mblnchkNm6Flag = strData(27)
        gudtラジオボックス項目Data(intI).mintchkNm6_X = strData(28)
        gudtラジオボックス項目Data(intI).mintchkNm6_Y = strData(29)
        gudtラジオボックス項目Data(intI).mstrchkNm6 = strData(30)

    End Sub


    ''' <summary>
    ''' Copies one item row into gudt項目Data(intI), following the column order of the header row
    ''' Xml名称. Indices 1 to 18 are read, so a row must split into at least 19 pieces.
    ''' </summary>
    Private Sub sub各項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)

        ' Each piece is assigned as the string it is, padding included. Any conversion to the
        ' field's type happens on assignment, so text such as "0220" must be valid for a numeric
        ' field.
        gudt項目Data(intI).mstrName = strData(1)
        gudt項目Data(intI).mintFlag = strData(2)
        gudt項目Data(intI).mintKey = strData(3)
        gudt項目Data(intI).mintPosX = strData(4)
        gudt項目Data(intI).mintPosY = strData(5)
        gudt項目Data(intI).mintIndex = strData(6)
        gudt項目Data(intI).mintTabStop = strData(7)
        gudt項目Data(intI).mintHome = strData(8)
        gudt項目Data(intI).mintOrder = strData(9)
        gudt項目Data(intI).mintNoteFlag = strData(10)
        gudt項目Data(intI).mstrNoteContents = strData(11)
        gudt項目Data(intI).mintToTxtFlag = strData(12)
        gudt項目Data(intI).mlngInitFrom = strData(13)
        gudt項目Data(intI).mlngInitTo = strData(14)
        gudt項目Data(intI).mintNnsMaxByte = strData(15)
        gudt項目Data(intI).mintCopyFlag = strData(16)
        gudt項目Data(intI).mstrMemo1 = strData(17)
        gudt項目Data(intI).mstrMemo2 = strData(18)

    End Sub

End Class
