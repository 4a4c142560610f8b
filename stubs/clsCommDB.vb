' Stand-in for the outside common library clsCommDB (settings file, database, messages, DB date,
' print sequence, log, save-file dialog for CSV and PDF, CSV writer). The database is the PostgreSQL stand-in of stubs/db.
Imports Npgsql

Namespace clsCommDB

    Public Class mclsCommDB

        Public Structure udtXml初期設定
            Dim Xml会社 As String
            Dim Xml店舗 As String
            Dim Xml名称 As String
            Dim Xml端末 As String
            Dim Xml端末名称 As String
            Dim Xml担当者 As String
            Dim Xml担当Level As String
            Dim Xml複数起動 As String
            Dim Xmlオラクル As String
            Dim XmlCSV_READ_PATH As String
            Dim XmlCSV_READ_PATHLast As String
            Dim XmlCSV_READ_Last As String
            Dim XmlCSV_WRITE_PATH As String
            Dim XmlCSV_WRITE_PATHLast As String
            Dim XmlCSV_WRITE_Last As String
            Dim XmlEXCEL_PATH As String
            Dim XmlPDF_PATH As String
            Dim XmlLOG_PATH As String
            Dim XmlLOG As String
            Dim Xml端末Level As String
            Dim XmlメンテMode As String
            Dim Xml実行チェック As String
            Dim XmlSuperPassWord As String
            Dim XmlPrintNo As String
            Dim Xml検索 As String
            Dim Xml処理店舗 As String
            Dim Xmlプリンター As String
            Dim Xml週開始曜日 As String
            Dim XmlTotalPage As String
            '接続先(このスタブだけが読む)
            Dim DBHost As String
            Dim DBPort As String
            Dim DBDatabase As String
            Dim DBUser As String
        End Structure

        Public Xml初期設定 As udtXml初期設定
        Private Const C_初期設定_File As String = "MT1050.xml"
        Public mstrPATH As String
        Public mcnnMate As New NpgsqlConnection
        Public mstrMsg_1 As String
        Public mintSYSDATE As Integer
        Public mintSYSDATE_Time As Integer
        Public mintPrintSEQ_999 As Integer

        Public mstrCSV_Write_Title As String
        Public mstrCSV_Write_Path As String
        Public mstrCSV_Write_Name As String
        Public mstrCSV_Write_Filter As String
        Public mstrCSV_Write_Filter_Chk As String
        Public mstrCSV_Write_File_Name As String
        Public mintCSV_Write_Status As Integer
        Private Shared mEncoding As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")

        Private Shared mSerializer As New Xml.Serialization.XmlSerializer(GetType(udtXml初期設定), New Xml.Serialization.XmlRootAttribute("初期設定"))

        Private Function fnc初期設定_File() As String
            Return IO.Path.Combine(mstrPATH, "INI", C_初期設定_File)
        End Function

        '設定ファイルを読む
        Public Function pfc共通開始(ByVal objFrm As Object) As Boolean
            Try
                Using sr As New IO.StreamReader(fnc初期設定_File())
                    Xml初期設定 = mSerializer.Deserialize(sr)
                End Using
                Return True
            Catch
                Return False
            End Try
        End Function

        '設定ファイルへ書き戻す
        Public Sub psb共通終了()
            Dim ns As New Xml.Serialization.XmlSerializerNamespaces
            ns.Add("", "")
            Using sw As New IO.StreamWriter(fnc初期設定_File())
                mSerializer.Serialize(sw, Xml初期設定, ns)
            End Using
        End Sub

        Public Function pfcDBOpen() As Boolean
            With Xml初期設定
                mcnnMate.ConnectionString = "Host=" & .DBHost & ";Port=" & .DBPort & ";Database=" & .DBDatabase & ";Username=" & .DBUser
            End With
            Try
                mcnnMate.Open()
                Return True
            Catch
                Return False
            End Try
        End Function

        Private Function fncScalar(ByVal strSQL As String, ByVal ParamArray objPara() As Object) As Object
            Using cmd As New NpgsqlCommand(strSQL, mcnnMate)
                For i As Integer = 0 To objPara.Length - 1
                    cmd.Parameters.Add(New NpgsqlParameter("p" & i, objPara(i)))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Function

        'メッセージ(intFrom..intTo の最初の1件)
        Public Function FncGET_MSG(ByVal intFrom As Integer, ByVal intTo As Integer) As Boolean
            Dim obj As Object = fncScalar("SELECT msg FROM msg_mst WHERE msg_no BETWEEN @p0 AND @p1 ORDER BY msg_no LIMIT 1", intFrom, intTo)
            If obj Is Nothing Then Return False
            mstrMsg_1 = obj
            Return True
        End Function

        'DBの日時
        Public Function pfcGetSysdate() As Boolean
            Dim strNow As String = fncScalar("SELECT to_char(localtimestamp, 'YYYYMMDDHH24MISS')")
            mintSYSDATE = CInt(strNow.Substring(0, 8))
            mintSYSDATE_Time = CInt(strNow.Substring(8))
            Return True
        End Function

        '印刷SEQ
        Public Function pfcGetRrinrSEQ_999() As Boolean
            mintPrintSEQ_999 = CInt(fncScalar("SELECT nextval('print_seq_999')"))
            Return True
        End Function

        Public Sub psbログ出力(ByVal strLog As String)
            IO.File.AppendAllText(IO.Path.Combine(Xml初期設定.XmlLOG_PATH, "MT1050.log"),
                                  Format(Now, "yyyy/MM/dd HH:mm:ss") & " " & strLog & vbCrLf, mEncoding)
        End Sub

        'ファイル選択(テストでは上書きして答える)
        Protected Overridable Function fncファイル選択(ByVal dlg As SaveFileDialog) As DialogResult
            Return dlg.ShowDialog()
        End Function

        '書出しファイルの選択  0:選択 1:取消 2:エラー
        Public Function pfcCSV_Write_Main() As Boolean
            Try
                Using dlg As New SaveFileDialog
                    dlg.Title = mstrCSV_Write_Title
                    dlg.InitialDirectory = mstrCSV_Write_Path
                    dlg.FileName = mstrCSV_Write_Name
                    dlg.Filter = mstrCSV_Write_Filter
                    If fncファイル選択(dlg) <> DialogResult.OK Then
                        mintCSV_Write_Status = 1
                        Return False
                    End If
                    mstrCSV_Write_File_Name = dlg.FileName
                End Using
                If Not mstrCSV_Write_File_Name.ToUpper.EndsWith(mstrCSV_Write_Filter_Chk.ToUpper) Then
                    mstrCSV_Write_File_Name &= mstrCSV_Write_Filter_Chk
                End If
                mstrCSV_Write_Path = IO.Path.GetDirectoryName(mstrCSV_Write_File_Name)
                mintCSV_Write_Status = 0
                Return True
            Catch
                mintCSV_Write_Status = 2
                Return False
            End Try
        End Function

        '1行書込み(blnAppend False で新規)
        Public Function pfcCSV_Write_Item(ByVal strPGMID As String, ByVal blnAppend As Boolean, ByVal strData As String) As Boolean
            Try
                Using sw As New IO.StreamWriter(mstrCSV_Write_File_Name, blnAppend, mEncoding)
                    sw.NewLine = vbCrLf
                    sw.WriteLine(strData)
                End Using
                Return True
            Catch
                Return False
            End Try
        End Function

    End Class

End Namespace
