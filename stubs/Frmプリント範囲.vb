' Stand-in for the outside print-range screen Frmプリント範囲, laid out from the screen definition,
' with its operator-code dialog mFrm担当者 (Shift+F1).
Namespace Frmプリント範囲
    Public Class mFrmプリント範囲
        Inherits System.Windows.Forms.Form

        Public Structure udt項目Data
            Dim mstrName As String
            Dim mintFlag As Integer
            Dim mintKey As Integer
            Dim mintPosX As Integer
            Dim mintPosY As Integer
            Dim mintIndex As Integer
            Dim mintTabStop As Integer
            Dim mintHome As Integer
            Dim mintOrder As Integer
            Dim mintNoteFlag As Integer
            Dim mstrNoteContents As String
            Dim mintToTxtFlag As Integer
            Dim mlngInitFrom As Long
            Dim mlngInitTo As Long
            Dim mintNnsMaxByte As Integer
            Dim mintCopyFlag As Integer
            Dim mstrMemo1 As String
            Dim mstrMemo2 As String
        End Structure

        Public Structure udtボックス項目Data   'チェックボックス・ラジオボックスのグループ
            Dim mintFlag As Integer
            Dim mstrGbxNm As String
            Dim mintLocationX As Integer
            Dim mintLocationY As Integer
            Dim mintSizeWidth As Integer
            Dim mintSizeHeight As Integer
            Dim mblnchkNm1Flag As Boolean
            Dim mintchkNm1_X As Integer
            Dim mintchkNm1_Y As Integer
            Dim mstrchkNm1 As String
            Dim mblnchkNm1_Chk As Boolean
            Dim mblnchkNm2Flag As Boolean
            Dim mintchkNm2_X As Integer
            Dim mintchkNm2_Y As Integer
            Dim mstrchkNm2 As String
            Dim mblnchkNm2_Chk As Boolean
            Dim mblnchkNm3Flag As Boolean
            Dim mintchkNm3_X As Integer
            Dim mintchkNm3_Y As Integer
            Dim mstrchkNm3 As String
            Dim mblnchkNm3_Chk As Boolean
            Dim mblnchkNm4Flag As Boolean
            Dim mintchkNm4_X As Integer
            Dim mintchkNm4_Y As Integer
            Dim mstrchkNm4 As String
            Dim mblnchkNm4_Chk As Boolean
            Dim mblnchkNm5Flag As Boolean
            Dim mintchkNm5_X As Integer
            Dim mintchkNm5_Y As Integer
            Dim mstrchkNm5 As String
            Dim mblnchkNm5_Chk As Boolean
            Dim mblnchkNm6Flag As Boolean
            Dim mintchkNm6_X As Integer
            Dim mintchkNm6_Y As Integer
            Dim mstrchkNm6 As String
            Dim mblnchkNm6_Chk As Boolean
        End Structure

        Public Structure udtCommandData
            Dim mstrConnand As String
        End Structure

        Public Event Frmプリント範囲_Out(ByVal intフラグ As Integer)

        Public mstr画面定義_File As String
        Public gudtCommandData() As udtCommandData
        Public gudtチェックボックス項目Data() As udtボックス項目Data
        Public gudtラジオボックス項目Data() As udtボックス項目Data
        Public gudt項目Data() As udt項目Data
        Public gobjCommDB As clsCommDB.mclsCommDB
        Public mcnnMate As Npgsql.NpgsqlConnection
        Public Fkey(24) As Boolean
        Public mblnChk_Cancel As Boolean
        Public mblnERR_On As Boolean
        Public glngIni担当者 As Long

        Public WithEvents CntHP As New cntHaedPanel86.cntHeadPanel86
        Public WithEvents CntFP As New cntFkeyPanel86.cntFkeyPanel86
        Public txt店舗From As New WelvolorTextBox.WelvolorTextBox
        Public txt店舗To As New WelvolorTextBox.WelvolorTextBox
        Public txt年月From As New WelvolorTextBox.WelvolorTextBox
        Public txt日付From As New WelvolorTextBox.WelvolorTextBox
        Public txt日付To As New WelvolorTextBox.WelvolorTextBox
        Public chk1_1 As New CheckBox
        Public chk1_2 As New CheckBox
        Public rbn1_1 As New RadioButton
        Public rbn1_2 As New RadioButton
        Public rbn1_3 As New RadioButton
        Public rbn1_4 As New RadioButton

        Public Sub New()
            Font = New Font("IPAGothic", 10)
            ClientSize = New Size(1000, 720)
            KeyPreview = True
            StartPosition = FormStartPosition.CenterScreen
            FormBorderStyle = FormBorderStyle.FixedSingle
            MaximizeBox = False
            CntHP.Dock = DockStyle.Top
            CntHP.TabStop = False
            CntFP.Dock = DockStyle.Bottom
            CntFP.TabStop = False
            Controls.Add(CntHP)
            Controls.Add(CntFP)
            txt店舗From.Name = "txt店舗From"
            txt店舗To.Name = "txt店舗To"
            txt年月From.Name = "txt年月From"
            txt日付From.Name = "txt日付From"
            txt日付To.Name = "txt日付To"
        End Sub

        '画面定義から項目・チェック・ラジオを配置する
        Private Sub mFrmプリント範囲_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            '担当者 = 設定ファイルの担当者(F13 で変更、F1 で呼出し側へ返す)
            glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者
            '基準日 = DBの当日
            gobjCommDB.pfcGetSysdate()
            Dim str基準日 As String = Format(gobjCommDB.mintSYSDATE, "0000/00/00")
            sub項目配置(1, txt店舗From, txt店舗To, gudt項目Data(1).mlngInitFrom, gudt項目Data(1).mlngInitTo)
            sub項目配置(2, txt年月From, Nothing, gudt項目Data(2).mlngInitFrom, "")
            sub項目配置(3, txt日付From, txt日付To, str基準日, str基準日)
            For i As Integer = 1 To 2
                subグループ配置(gudtチェックボックス項目Data(i), "chk", i)
            Next
            For i As Integer = 1 To 3
                subグループ配置(gudtラジオボックス項目Data(i), "rbn", i)
            Next
        End Sub

        '見出しラベル、From(と To)のテキストボックスを定義の位置に置く
        Private Sub sub項目配置(ByVal i As Integer, ByVal txtFrom As TextBox, ByVal txtTo As TextBox, ByVal strFrom As String, ByVal strTo As String)
            Dim d As udt項目Data = gudt項目Data(i)
            If d.mintFlag <> 1 Then Return
            Dim intW As Integer = (d.mintNnsMaxByte + 3) * 10
            Dim lbl As New Label
            lbl.Text = d.mstrName.Trim
            lbl.TextAlign = ContentAlignment.MiddleRight
            lbl.SetBounds(d.mintPosX - 165, d.mintPosY, 160, 24)
            txtFrom.SetBounds(d.mintPosX, d.mintPosY, intW, 24)
            txtFrom.Text = strFrom
            txtFrom.TabIndex = d.mintPosY * 2
            Controls.Add(lbl)
            Controls.Add(txtFrom)
            If d.mintToTxtFlag = 1 Then
                Dim lblKara As New Label
                lblKara.Text = "～"
                lblKara.TextAlign = ContentAlignment.MiddleCenter
                lblKara.SetBounds(d.mintPosX + intW, d.mintPosY, 30, 24)
                txtTo.SetBounds(d.mintPosX + intW + 30, d.mintPosY, intW, 24)
                txtTo.Text = strTo
                txtTo.TabIndex = d.mintPosY * 2 + 1
                Controls.Add(lblKara)
                Controls.Add(txtTo)
            End If
        End Sub

        'グループボックスと其の中のボックス(chkG_N / rbnG_N)を置く。d はチェックかラジオの定義
        Private Sub subグループ配置(ByVal d As udtボックス項目Data, ByVal strPre As String, ByVal intG As Integer)
            If d.mintFlag <> 1 Then Return
            Dim gbx As New GroupBox
            gbx.Text = d.mstrGbxNm.Trim
            gbx.SetBounds(d.mintLocationX, d.mintLocationY, d.mintSizeWidth, d.mintSizeHeight)
            gbx.TabIndex = d.mintLocationY * 2
            Controls.Add(gbx)
            For n As Integer = 1 To 6
                If fnc定義値(d, "mblnchkNm" & n & "Flag") Then
                    Dim strNm As String = strPre & intG & "_" & n
                    Dim fld As Reflection.FieldInfo = GetType(mFrmプリント範囲).GetField(strNm)
                    Dim ctl As Object
                    If fld IsNot Nothing Then
                        ctl = fld.GetValue(Me)
                    ElseIf strPre = "chk" Then
                        ctl = New CheckBox
                    Else
                        ctl = New RadioButton
                    End If
                    ctl.Name = strNm
                    ctl.Text = fnc定義値(d, "mstrchkNm" & n).Trim
                    ctl.AutoSize = True
                    ctl.Location = New Point(fnc定義値(d, "mintchkNm" & n & "_X"), fnc定義値(d, "mintchkNm" & n & "_Y"))
                    gbx.Controls.Add(ctl)
                    ctl.Checked = fnc定義値(d, "mblnchkNm" & n & "_Chk")
                End If
            Next
        End Sub

        Private Function fnc定義値(ByVal d As Object, ByVal strField As String) As Object
            Return d.GetType().GetField(strField).GetValue(d)
        End Function

        ' F1..F12 は 1..12、Shift 付きは 13..24
        Private Sub mFrmプリント範囲_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode >= Keys.F1 AndAlso e.KeyCode <= Keys.F12 Then
                e.Handled = True
                subKey処理(e.KeyCode - Keys.F1 + 1 + If(e.Shift, 12, 0))
            End If
        End Sub

        Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
            subKey処理(e)
        End Sub

        'Fkey が True のキーだけ処理する。3 中止、13 担当者変更、他は入力チェックのうえ呼び出し元へ
        Private Sub subKey処理(ByVal intKey As Integer)
            If Not Fkey(intKey) Then Return
            Select Case intKey
                Case 3
                    mblnChk_Cancel = True
                Case 13
                    sub担当者変更()
                Case Else
                    mblnERR_On = Not fnc入力チェック()
                    RaiseEvent Frmプリント範囲_Out(intKey)
            End Select
        End Sub

        Private Sub sub担当者変更()
            Dim lng担当者 As Long
            Using frm As New mFrm担当者
                If frm.ShowDialog(Me) = DialogResult.OK AndAlso Long.TryParse(frm.txtPassWord.Text, lng担当者) Then
                    glngIni担当者 = lng担当者
                    CntHP.mcntHP_NAME(8) = Format(lng担当者, "#0")
                    CntHP.mcntHP_Disp()
                End If
            End Using
        End Sub

        '日付は日付であること、数値項目は定義の範囲内で From <= To。誤りの項目へフォーカス
        Private Function fnc入力チェック() As Boolean
            If gudt項目Data(3).mintFlag = 1 Then
                If Not IsDate(txt日付From.Text) Then Return fncErr(txt日付From)
                If gudt項目Data(3).mintToTxtFlag = 1 AndAlso Not (IsDate(txt日付To.Text) AndAlso CDate(txt日付From.Text) <= CDate(txt日付To.Text)) Then
                    Return fncErr(txt日付To)
                End If
            End If
            Return fnc範囲チェック(1, txt店舗From, txt店舗To) AndAlso fnc範囲チェック(2, txt年月From, Nothing)
        End Function

        Private Function fnc範囲チェック(ByVal i As Integer, ByVal txtFrom As TextBox, ByVal txtTo As TextBox) As Boolean
            Dim d As udt項目Data = gudt項目Data(i)
            If d.mintFlag <> 1 Then Return True
            Dim lngVal(1) As Long
            Dim txts() As TextBox = If(d.mintToTxtFlag = 1, {txtFrom, txtTo}, {txtFrom})
            For n As Integer = 0 To txts.Length - 1
                '年月(2)は yyyy/MM も可
                If Not Long.TryParse(If(i = 2, Replace(txts(n).Text, "/", ""), txts(n).Text), lngVal(n)) _
                    OrElse lngVal(n) < d.mlngInitFrom OrElse lngVal(n) > d.mlngInitTo OrElse (n = 1 AndAlso lngVal(0) > lngVal(1)) Then
                    Return fncErr(txts(n))
                End If
            Next
            Return True
        End Function

        Private Function fncErr(ByVal txt As TextBox) As Boolean
            txt.Focus()
            Return False
        End Function

        'Fkey をフッターのキーの有効フラグへ(再描画はしない)
        Public Sub subFkey_Function()
            For i As Integer = 1 To 24
                CntFP.mcntFPintF_FUNC(i) = Fkey(i)
            Next
        End Sub

        '店舗名(店舗マスタ)、無ければ ""
        Public Function fncTenpo_Nm_Get(ByVal intTenpo As Integer) As String
            Using cmd As New Npgsql.NpgsqlCommand("SELECT tenpo_nm FROM tenpo_mst WHERE kaisya = @kaisya AND tenpo = @tenpo", mcnnMate)
                cmd.Parameters.AddWithValue("kaisya", CInt(Val(gobjCommDB.Xml初期設定.Xml会社)))
                cmd.Parameters.AddWithValue("tenpo", intTenpo)
                Dim obj As Object = cmd.ExecuteScalar()
                If obj Is Nothing OrElse IsDBNull(obj) Then Return ""
                Return CStr(obj).TrimEnd
            End Using
        End Function
    End Class

    '担当者コードの入力(パスワード入力と同じ形で伏字なし)
    Public Class mFrm担当者
        Inherits FrmPassWord.mFrmPassWord

        Public Sub New()
            Text = "担当者"
            txtPassWord.PasswordChar = ChrW(0)
        End Sub
    End Class
End Namespace
