' Stand-in for the report engine DataDynamics.ActiveReports (a renderer): reads the .rpx layout, runs the
' report's DataInitialize / FetchData events and lays the sections out into pages of drawn items
' (texts at their places, lines), which the viewer shows, the printer prints and PdfExport writes.
Imports System.Drawing.Printing
Imports System.Xml

Namespace DataDynamics.ActiveReports

    Public Enum SummaryRunning
        None = 0
        Group = 1
        All = 2
    End Enum

    Public Class ARControl
        Public Name As String
        Public Visible As Boolean = True
        Public Left As Single
        Public Top As Single
        Public Width As Single
        Public Height As Single
        Public DataField As String = ""
        'Style の font-size / font-weight / text-align
        Friend msngFontSize As Single
        Friend mblnBold As Boolean
        Friend mstrAlign As String = ""
    End Class

    Public Class TextBox
        Inherits ARControl
        Public Text As String = ""
        Public SummaryRunning As SummaryRunning
        Friend mstrSummaryType As String = ""
    End Class

    Public Class Label
        Inherits ARControl
        Public Text As String = ""
        Public Property Value As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = CStr(value)
            End Set
        End Property
    End Class

    Public Class Line
        Inherits ARControl
    End Class

    Public Class Section
        Public Name As String
        Public Height As Single
        Public Controls As New List(Of ARControl)
    End Class

    Public Class PageHeader
        Inherits Section
    End Class
    Public Class PageFooter
        Inherits Section
    End Class
    Public Class GroupHeader
        Inherits Section
        Public DataField As String = ""
        Friend mblnNewPage As Boolean
    End Class
    Public Class GroupFooter
        Inherits Section
    End Class
    Public Class Detail
        Inherits Section
        Public Event Format(ByVal sender As Object, ByVal e As System.EventArgs)
        Friend mlstBookmark As New List(Of String)
        Public Sub AddBookmark(ByVal strText As String)
            mlstBookmark.Add(strText)
        End Sub
        Friend Sub subFormat()
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class Field
        Public Name As String
        Public Value As Object
    End Class

    Public Class FieldCollection
        Friend mdic As New Dictionary(Of String, Field)
        Public Sub Add(ByVal strName As String)
            mdic(strName) = New Field With {.Name = strName}
        End Sub
        Default Public ReadOnly Property Item(ByVal strName As String) As Field
            Get
                Return mdic(strName)
            End Get
        End Property
    End Class

    Public Class ActiveReport
        Public Class FetchEventArgs
            Inherits System.EventArgs
            Public EOF As Boolean
        End Class

        Public Event DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs)
        Public Event FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs)

        Public ReadOnly Fields As New FieldCollection
        Public ReadOnly Document As New Document.Document
        Private mdicSections As New Dictionary(Of String, Section)
        Private mPH As Section, mGH As GroupHeader, mDT As Detail, mGF As Section, mPF As Section

        '用紙(インチ): A4、余白
        Private msngPaperW As Single = 8.27F, msngPaperH As Single = 11.69F
        Private msngML, msngMT, msngMB As Single
        Private msngFontSize As Single = 9

        '作成中のページと位置
        Private mPage As Document.Page
        Private msngY As Single

        Public ReadOnly Property Sections(ByVal strName As String) As Section
            Get
                Return mdicSections(strName)
            End Get
        End Property

        Private Shared Function fncInch(ByVal xe As XmlElement, ByVal strAttr As String) As Single
            Return CSng(Val(xe.GetAttribute(strAttr)) / 1440)
        End Function

        'レイアウト(.rpx、位置は twip)を埋め込みリソースから読む
        Public Sub LoadLayout(ByVal t As Type, ByVal strResource As String)
            Dim xd As New XmlDocument
            Using st As IO.Stream = t.Assembly.GetManifestResourceStream(strResource)
                xd.Load(st)
            End Using
            Dim xps As XmlElement = CType(xd.SelectSingleNode("//PageSettings"), XmlElement)
            If xps IsNot Nothing Then
                msngML = fncInch(xps, "LeftMargin")
                msngMT = fncInch(xps, "TopMargin")
                msngMB = fncInch(xps, "BottomMargin")
                If xps.GetAttribute("Orientation") = "2" Then msngPaperW = 11.69F : msngPaperH = 8.27F
            End If
            Dim xst As XmlElement = CType(xd.SelectSingleNode("//StyleSheet/Style[@Name='Normal']"), XmlElement)
            If xst IsNot Nothing Then
                Dim c As New ARControl
                subStyle(c, xst.GetAttribute("Value"))
                If c.msngFontSize > 0 Then msngFontSize = c.msngFontSize
            End If
            For Each xs As XmlElement In xd.SelectNodes("//Sections/Section")
                Dim sec As Section
                Select Case xs.GetAttribute("Type")
                    Case "PageHeader" : sec = New PageHeader : mPH = sec
                    Case "PageFooter" : sec = New PageFooter : mPF = sec
                    Case "GroupHeader"
                        mGH = New GroupHeader With {.DataField = xs.GetAttribute("DataField"), .mblnNewPage = xs.GetAttribute("NewPage") = "Before"}
                        ' Only one group level is kept here: a later GroupHeader section replaces
                        ' the earlier one in mGH, whereas ActiveReports nests several groups.
                        sec = mGH
                    Case "GroupFooter" : sec = New GroupFooter : mGF = sec
                    Case Else : mDT = New Detail : sec = mDT
                End Select
                sec.Name = xs.GetAttribute("Name")
                sec.Height = fncInch(xs, "Height")
                For Each xc As XmlElement In xs.GetElementsByTagName("Control")
                    Dim c As ARControl
                    Select Case xc.GetAttribute("Type")
                        Case "AR.Field"
                            c = New TextBox With {.Text = xc.GetAttribute("Text"), .mstrSummaryType = xc.GetAttribute("SummaryType")}
                            If xc.HasAttribute("SummaryRunning") Then CType(c, TextBox).SummaryRunning = CType([Enum].Parse(GetType(SummaryRunning), xc.GetAttribute("SummaryRunning")), SummaryRunning)
                        Case "AR.Label"
                            c = New Label With {.Text = xc.GetAttribute("Text")}
                        Case Else
                            c = New Line With {.Left = fncInch(xc, "X1"), .Top = fncInch(xc, "Y1"), .Width = fncInch(xc, "X2") - fncInch(xc, "X1"), .Height = fncInch(xc, "Y2") - fncInch(xc, "Y1")}
                    End Select
                    c.Name = xc.GetAttribute("Name")
                    c.DataField = xc.GetAttribute("DataField")
                    c.Visible = xc.GetAttribute("Visible") <> "0"
                    If Not TypeOf c Is Line Then
                        c.Left = fncInch(xc, "Left") : c.Top = fncInch(xc, "Top")
                        c.Width = fncInch(xc, "Width") : c.Height = fncInch(xc, "Height")
                    End If
                    subStyle(c, xc.GetAttribute("Style"))
                    sec.Controls.Add(c)
                Next
                mdicSections(sec.Name) = sec
            Next
        End Sub

        Private Shared Sub subStyle(ByVal c As ARControl, ByVal strStyle As String)
            For Each strPart As String In strStyle.Split(";"c)
                Dim strKV() As String = strPart.Split(":"c)
                If strKV.Length < 2 Then Continue For
                Select Case strKV(0).Trim
                    Case "font-size" : c.msngFontSize = CSng(Val(strKV(1)))
                    Case "font-weight" : c.mblnBold = strKV(1).Trim = "bold"
                    Case "text-align" : c.mstrAlign = strKV(1).Trim
                End Select
            Next
        End Sub

        Public Sub Run()
            Run(False)
        End Sub

        'DataInitialize を一度、FetchData を EOF まで。店舗(グループ)が変わればグループヘッダー(改ページ)
        Public Sub Run(ByVal blnSyncDocument As Boolean)
            Document.Pages.Clear()
            mPage = Nothing
            ' Only DataInitialize and FetchData are raised at report level here. ActiveReports
            ' also raises ReportStart, ReportEnd and page events such as PageStart and PageEnd,
            ' which handlers of this stub never receive.
            RaiseEvent DataInitialize(Me, EventArgs.Empty)
            Dim strKey As String = Nothing
            Do
                Dim e As New FetchEventArgs With {.EOF = True}
                RaiseEvent FetchData(Me, e)
                If e.EOF Then Exit Do
                Dim strNew As String = ""
                If mGH IsNot Nothing AndAlso Fields.mdic.ContainsKey(mGH.DataField) Then strNew = CStr(Fields(mGH.DataField).Value)
                If mPage Is Nothing OrElse strNew <> strKey Then
                    If mPage IsNot Nothing Then subPut(mGF)
                    If mPage Is Nothing OrElse (mGH IsNot Nothing AndAlso mGH.mblnNewPage) Then subNewPage()
                    subPut(mGH)
                    strKey = strNew
                End If
                ' Only the Detail section raises Format here, whereas in ActiveReports every
                ' section raises Format, BeforePrint and AfterPrint.
                mDT.subFormat()
                mPage.Bookmarks.AddRange(mDT.mlstBookmark)
                mDT.mlstBookmark.Clear()
                subPut(mDT)
            Loop
            If mPage IsNot Nothing Then
                subPut(mGF)
                subEndPage()
            End If
            '頁番号(SummaryRunning.All = 通し番号)と総頁数
            For i As Integer = 0 To Document.Pages.Count - 1
                For Each it As Document.PageItem In Document.Pages(i).Items
                    If it.mintPageField = 1 Then it.Text = CStr(i + 1)
                    If it.mintPageField = 2 Then it.Text = CStr(Document.Pages.Count)
                Next
            Next
            Document.subChanged()
        End Sub

        Private Sub subNewPage()
            If mPage IsNot Nothing Then subEndPage()
            mPage = New Document.Page With {.Width = msngPaperW, .Height = msngPaperH}
            Document.Pages.Add(mPage)
            msngY = msngMT
            subPut(mPH)
        End Sub

        Private Sub subEndPage()
            If mPF Is Nothing Then Return
            msngY = msngPaperH - msngMB - mPF.Height
            subPut(mPF)
        End Sub

        'セクションを現在位置に置く(入らなければ改ページ)。バインドされたコントロールは Fields から
        Private Sub subPut(ByVal sec As Section)
            If sec Is Nothing Then Return
            ' Sections keep their layout height here, with no CanGrow or CanShrink, whereas
            ' ActiveReports can grow a section to fit its contents.
            If sec IsNot mPH AndAlso sec IsNot mPF AndAlso msngY + sec.Height > msngPaperH - msngMB - If(mPF Is Nothing, 0, mPF.Height) Then subNewPage()
            For Each c As ARControl In sec.Controls
                If c.DataField <> "" AndAlso Fields.mdic.ContainsKey(c.DataField) Then
                    If TypeOf c Is TextBox Then CType(c, TextBox).Text = CStr(Fields(c.DataField).Value)
                    If TypeOf c Is Label Then CType(c, Label).Text = CStr(Fields(c.DataField).Value)
                End If
                If Not c.Visible Then Continue For
                Dim it As New Document.PageItem With {.X = msngML + c.Left, .Y = msngY + c.Top, .W = c.Width, .H = c.Height,
                    .FontSize = If(c.msngFontSize > 0, c.msngFontSize, msngFontSize), .Bold = c.mblnBold, .Align = c.mstrAlign}
                If TypeOf c Is TextBox Then
                    it.Text = CType(c, TextBox).Text
                    ' Of the summary types only PageCount is handled. A Sum, Count or other
                    ' summary is not computed, and the box shows the bound field's value as it
                    ' stands, whereas ActiveReports accumulates it over the group or the report.
                    If CType(c, TextBox).mstrSummaryType = "PageCount" Then it.mintPageField = If(CType(c, TextBox).SummaryRunning = SummaryRunning.All, 1, 2)
                ElseIf TypeOf c Is Label Then
                    it.Text = CType(c, Label).Text
                End If
                mPage.Items.Add(it)
            Next
            msngY += sec.Height
        End Sub
    End Class

End Namespace

Namespace DataDynamics.ActiveReports.Document
    '描画項目(インチ)。Text が Nothing なら線(X,Y)-(X+W,Y+H)
    Public Class PageItem
        Public Text As String
        Public X As Single, Y As Single, W As Single, H As Single
        Public FontSize As Single
        Public Bold As Boolean
        Public Align As String
        Friend mintPageField As Integer   '1 頁番号 2 総頁数
    End Class

    Public Class Page
        Public Width As Single
        Public Height As Single
        Public ReadOnly Items As New List(Of PageItem)
        Public ReadOnly Bookmarks As New List(Of String)
    End Class

    Public Class PageCollection
        Inherits List(Of Page)
    End Class

    Public Class Printer
        Inherits System.Drawing.Printing.PrintDocument
        Friend mDoc As Document
        Private mintNext As Integer, mintLast As Integer

        Public Property PrinterName As String
            Get
                Return PrinterSettings.PrinterName
            End Get
            Set(value As String)
                PrinterSettings.PrinterName = value
            End Set
        End Property

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            mintNext = 0
            mintLast = mDoc.Pages.Count - 1
            If PrinterSettings.PrintRange = PrintRange.SomePages Then
                mintNext = PrinterSettings.FromPage - 1
                mintLast = Math.Min(PrinterSettings.ToPage, mDoc.Pages.Count) - 1
            End If
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub OnQueryPageSettings(ByVal e As QueryPageSettingsEventArgs)
            e.PageSettings.Landscape = DefaultPageSettings.Landscape
            MyBase.OnQueryPageSettings(e)
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            e.Graphics.PageUnit = GraphicsUnit.Point
            mDoc.subDraw(e.Graphics, mDoc.Pages(mintNext), 72, 1)
            mintNext += 1
            e.HasMorePages = mintNext <= mintLast
        End Sub
    End Class

    Public Class Document
        Public ReadOnly Pages As New PageCollection
        Public ReadOnly Printer As New Printer
        ''' <summary>
        ''' Every text is drawn in this one typeface, and no font-family in a control's style is
        ''' read, whereas ActiveReports uses the font set in each control's style.
        ''' </summary>
        Friend Const FONT_NAME As String = "IPAGothic"
        Friend Event Changed()

        Public Sub New()
            Printer.mDoc = Me
        End Sub

        Friend Sub subChanged()
            RaiseEvent Changed()
        End Sub

        '全ページを印刷する。ダイアログを出すときは取消で印刷しない
        Public Sub Print(ByVal blnShowPrintDialog As Boolean, ByVal blnShowPrintProgressDialog As Boolean, ByVal blnUsePrintingThread As Boolean)
            ' The progress-dialog and printing-thread arguments are ignored here, so Print returns
            ' only after the whole job has run on the calling thread. ActiveReports can show a
            ' progress dialog and print on a separate thread.
            If blnShowPrintDialog Then
                Using dlg As New PrintDialog With {.Document = Printer, .AllowSomePages = True, .UseEXDialog = True}
                    If dlg.ShowDialog() <> DialogResult.OK Then Return
                End Using
            End If
            Printer.DefaultPageSettings.Landscape = Pages(0).Width > Pages(0).Height
            Printer.Print()
        End Sub

        '1 ページを描く(座標 = インチ × sngScale、文字はポイント × sngZoom)
        Friend Sub subDraw(ByVal g As Graphics, ByVal pg As Page, ByVal sngScale As Single, ByVal sngZoom As Single)
            For Each it As PageItem In pg.Items
                If it.Text Is Nothing Then
                    g.DrawLine(Pens.Black, it.X * sngScale, it.Y * sngScale, (it.X + it.W) * sngScale, (it.Y + it.H) * sngScale)
                ElseIf it.Text <> "" Then
                    Using f As New Font(FONT_NAME, it.FontSize * sngZoom, If(it.Bold, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.Point),
                          sf As New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)
                        sf.Alignment = If(it.Align = "right", StringAlignment.Far, If(it.Align = "center", StringAlignment.Center, StringAlignment.Near))
                        sf.LineAlignment = StringAlignment.Center
                        ' Text is drawn on one line and may run past its box because NoWrap is
                        ' set, whereas an ActiveReports text box wraps its text by default.
                        g.DrawString(it.Text, f, Brushes.Black, New RectangleF(it.X * sngScale, it.Y * sngScale, it.W * sngScale, it.H * sngScale), sf)
                    End Using
                End If
            Next
        End Sub
    End Class
End Namespace
