' Stand-in for the outside common library clsCommDB (settings file, database, messages, log,
' CSV dialog and writer). The database is the PostgreSQL stand-in of stubs/db.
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
        End Structure

        Public Xml初期設定 As udtXml初期設定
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

        Public Function pfc共通開始(ByVal objFrm As Object) As Boolean
            Return True
        End Function

        Public Sub psb共通終了()
        End Sub

        Public Function pfcDBOpen() As Boolean
            Return True
        End Function

        Public Function FncGET_MSG(ByVal intFrom As Integer, ByVal intTo As Integer) As Boolean
            Return False
        End Function

        Public Function pfcGetSysdate() As Boolean
            Return True
        End Function

        Public Function pfcGetRrinrSEQ_999() As Boolean
            Return True
        End Function

        Public Sub psbログ出力(ByVal strLog As String)
        End Sub

        Public Function pfcCSV_Write_Main() As Boolean
            Return True
        End Function

        Public Function pfcCSV_Write_Item(ByVal strPGMID As String, ByVal blnAppend As Boolean, ByVal strData As String) As Boolean
            Return True
        End Function

    End Class

End Namespace
