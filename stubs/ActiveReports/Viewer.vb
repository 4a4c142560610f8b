' Stand-in for the report viewer control, toolbar and PDF export of DataDynamics.ActiveReports (a renderer):
' the viewer paints the document's current page with zoom on a scrollable canvas under a ToolStrip built
' from Toolbar.Tools; PdfExport writes the pages as a PDF with PDFsharp (IPA Gothic, Unicode text).
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

Namespace DataDynamics.ActiveReports.Viewer
    Public Enum ViewType
        Normal = 0
        Multipage = 1
        Continuous = 2
    End Enum

    Public Class ReportViewerSettings
        Public CurrentPage As Integer
        Public MultiplePageCols As Integer
        Public MultiplePageRows As Integer
        ''' <summary>
        ''' ViewType and the MultiplePageCols and MultiplePageRows settings are never read in this
        ''' stub, which always paints a single page. The ActiveReports viewer lays out several pages
        ''' in its Multipage and Continuous views.
        ''' </summary>
        Public ViewType As ViewType
        Public Zoom As Single = 1
    End Class

    Public Class TableOfContentsSettings
        Public Text As String
        Public Width As Integer
    End Class

    Public Class Viewer
        Inherits System.Windows.Forms.UserControl
        Public ReadOnly ReportViewer As New ReportViewerSettings
        Public ReadOnly TableOfContents As New TableOfContentsSettings
        Public ReadOnly Toolbar As New DataDynamics.ActiveReports.Toolbar.Toolbar
        Public Event ToolClick(ByVal sender As Object, ByVal e As DataDynamics.ActiveReports.Toolbar.ToolClickEventArgs)

        Private mDoc As DataDynamics.ActiveReports.Document.Document
        Private ReadOnly mtls As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
        Private ReadOnly mlblPage As New ToolStripLabel
        Private ReadOnly mlstToc As New ListBox With {.Dock = DockStyle.Left, .Visible = False}
        Private ReadOnly mlstTocPage As New List(Of Integer)
        Private ReadOnly mCanvas As New PageCanvas(Me)

        Public Sub New()
            Controls.Add(mCanvas)
            Controls.Add(mlstToc)
            Controls.Add(mtls)
            AddHandler Toolbar.Tools.Changed, AddressOf subTools
            AddHandler mtls.ItemClicked, AddressOf mtls_ItemClicked
            AddHandler mlstToc.SelectedIndexChanged, Sub() If mlstToc.SelectedIndex >= 0 Then subGo(mlstTocPage(mlstToc.SelectedIndex))
            'キーはフォーム側の KeyDown へ
            AddHandler mCanvas.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler mlstToc.KeyDown, Sub(s, e) OnKeyDown(e)
            subTools()
        End Sub

        Public Property Document As DataDynamics.ActiveReports.Document.Document
            Get
                Return mDoc
            End Get
            Set(value As DataDynamics.ActiveReports.Document.Document)
                mDoc = value
                AddHandler mDoc.Changed, AddressOf subRefresh
                subRefresh()
            End Set
        End Property

        Friend Function fncPage() As DataDynamics.ActiveReports.Document.Page
            If mDoc Is Nothing OrElse mDoc.Pages.Count = 0 Then Return Nothing
            Return mDoc.Pages(Math.Min(ReportViewer.CurrentPage, mDoc.Pages.Count - 1))
        End Function

        '目次(しおり)と頁表示を作り直す
        Private Sub subRefresh()
            mlstToc.Items.Clear()
            mlstTocPage.Clear()
            For i As Integer = 0 To mDoc.Pages.Count - 1
                For Each strMark As String In mDoc.Pages(i).Bookmarks
                    mlstToc.Items.Add(strMark)
                    mlstTocPage.Add(i)
                Next
            Next
            subGo(ReportViewer.CurrentPage)
        End Sub

        Private Sub subGo(ByVal intPage As Integer)
            Dim intCount As Integer = If(mDoc Is Nothing, 0, mDoc.Pages.Count)
            ReportViewer.CurrentPage = Math.Max(0, Math.Min(intPage, intCount - 1))
            mlblPage.Text = (If(intCount = 0, 0, ReportViewer.CurrentPage + 1)) & " / " & intCount
            mCanvas.Invalidate()
        End Sub

        Private Sub subTools()
            mtls.Items.Clear()
            If Toolbar.Font IsNot Nothing Then mtls.Font = New Font(DataDynamics.ActiveReports.Document.Document.FONT_NAME, Toolbar.Font.Size)
            For Each b As DataDynamics.ActiveReports.Toolbar.Button In Toolbar.Tools
                If TypeOf b Is DataDynamics.ActiveReports.Toolbar.Separator Then
                    mtls.Items.Add(New ToolStripSeparator)
                Else
                    mtls.Items.Add(New ToolStripButton(b.Caption) With {.ToolTipText = b.ToolTip, .Tag = b})
                End If
            Next
            mtls.Items.Add(mlblPage)
        End Sub

        '既定のツールはここで働き、どのツールも ToolClick を起こす
        Private Sub mtls_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)
            Dim b As DataDynamics.ActiveReports.Toolbar.Button = TryCast(e.ClickedItem.Tag, DataDynamics.ActiveReports.Toolbar.Button)
            If b Is Nothing Then Return
            Select Case b.Id
                ' The tool with Id 3, the hand tool, has no action here, whereas in the
                ' ActiveReports viewer it switches to panning the page.
                Case 1
                    mlstToc.Width = TableOfContents.Width
                    mlstToc.Visible = Not mlstToc.Visible
                Case 2 : mDoc.Print(True, True, False)
                Case 4 : ReportViewer.Zoom /= 1.25F : mCanvas.Invalidate()
                Case 5 : ReportViewer.Zoom *= 1.25F : mCanvas.Invalidate()
                Case 6 : subGo(ReportViewer.CurrentPage - 1)
                Case 7 : subGo(ReportViewer.CurrentPage + 1)
            End Select
            mCanvas.Focus()
            RaiseEvent ToolClick(Me, New DataDynamics.ActiveReports.Toolbar.ToolClickEventArgs With {.Tool = b})
        End Sub
    End Class

    '現在ページを描くスクロール面(フォーカスを受けてキーを渡す)
    Friend Class PageCanvas
        Inherits Panel
        Private ReadOnly mViewer As Viewer

        Public Sub New(ByVal objViewer As Viewer)
            mViewer = objViewer
            Dock = DockStyle.Fill
            AutoScroll = True
            BackColor = Color.DimGray
            DoubleBuffered = True
            SetStyle(ControlStyles.Selectable, True)
            TabStop = True
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim pg As DataDynamics.ActiveReports.Document.Page = mViewer.fncPage()
            If pg Is Nothing Then Return
            Dim g As Graphics = e.Graphics
            Dim sngZoom As Single = mViewer.ReportViewer.Zoom
            Dim sz As New Size(CInt(pg.Width * g.DpiX * sngZoom) + 20, CInt(pg.Height * g.DpiY * sngZoom) + 20)
            If AutoScrollMinSize <> sz Then AutoScrollMinSize = sz
            g.TranslateTransform(AutoScrollPosition.X + 10, AutoScrollPosition.Y + 10)
            g.FillRectangle(Brushes.White, 0, 0, pg.Width * g.DpiX * sngZoom, pg.Height * g.DpiY * sngZoom)
            mViewer.Document.subDraw(g, pg, g.DpiX * sngZoom, sngZoom)
        End Sub
    End Class
End Namespace

Namespace DataDynamics.ActiveReports.Toolbar
    Public Enum ButtonStyle
        Icon = 0
        Text = 1
        TextAndIcon = 2
    End Enum

    Public Class Button
        Public Caption As String
        Public ToolTip As String
        Public ImageIndex As Integer
        Public ButtonStyle As ButtonStyle
        Public Id As Integer
    End Class

    Public Class Separator
        Inherits Button
    End Class

    '位置が数を超える Insert は末尾に入る
    Public Class ToolCollection
        Inherits System.Collections.ObjectModel.Collection(Of Button)
        Friend Event Changed()
        Public Shadows Sub Insert(ByVal index As Integer, ByVal item As Button)
            MyBase.Insert(Math.Min(index, Count), item)
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Button)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed()
        End Sub
    End Class

    Public Class Toolbar
        Public Font As System.Drawing.Font
        Public ReadOnly Tools As New ToolCollection

        '既定のツール: 0 目次, 1 -, 2 印刷, 3 -, 4 手のひら, 5 縮小, 6 拡大, 7 -, 8 前ページ, 9 次ページ
        Public Sub New()
            Dim strCaps() As String = {"目次", "-", "印刷", "-", "手のひら", "縮小", "拡大", "-", "前ページ", "次ページ"}
            Dim intIds() As Integer = {1, 0, 2, 0, 3, 4, 5, 0, 6, 7}
            For i As Integer = 0 To strCaps.Length - 1
                Tools.Add(If(strCaps(i) = "-", New Separator, New Button With {.Caption = strCaps(i), .ToolTip = strCaps(i), .Id = intIds(i)}))
            Next
        End Sub
    End Class

    Public Class ToolClickEventArgs
        Inherits System.EventArgs
        Public Tool As Button
    End Class
End Namespace

Namespace DataDynamics.ActiveReports.Export.Pdf
    Public Enum PdfPermissions
        None = 0
    End Enum

    Public Class PdfSecurity
        Public Permissions As PdfPermissions
    End Class

    Public Class PdfExport
        ''' <summary>
        ''' Export never reads Security, so the written PDF carries no permissions or encryption.
        ''' ActiveReports applies these settings when it exports.
        ''' </summary>
        Public ReadOnly Security As New PdfSecurity

        '各ページを PDF のページに描く(文字は Unicode で埋め込み、pdftotext で読み戻せる)
        Public Sub Export(ByVal objDocument As DataDynamics.ActiveReports.Document.Document, ByVal strFile As String)
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New IpaFontResolver
            Using pdf As New PdfDocument
                For Each pg As DataDynamics.ActiveReports.Document.Page In objDocument.Pages
                    Dim pp As PdfPage = pdf.AddPage()
                    pp.Width = XUnit.FromInch(pg.Width)
                    pp.Height = XUnit.FromInch(pg.Height)
                    Using gfx As XGraphics = XGraphics.FromPdfPage(pp)
                        For Each it As DataDynamics.ActiveReports.Document.PageItem In pg.Items
                            If it.Text Is Nothing Then
                                gfx.DrawLine(XPens.Black, it.X * 72, it.Y * 72, (it.X + it.W) * 72, (it.Y + it.H) * 72)
                            ElseIf it.Text <> "" Then
                                Dim f As New XFont(DataDynamics.ActiveReports.Document.Document.FONT_NAME, it.FontSize, If(it.Bold, XFontStyleEx.Bold, XFontStyleEx.Regular), New XPdfFontOptions(PdfFontEncoding.Unicode))
                                Dim sf As New XStringFormat With {.LineAlignment = XLineAlignment.Center,
                                    .Alignment = If(it.Align = "right", XStringAlignment.Far, If(it.Align = "center", XStringAlignment.Center, XStringAlignment.Near))}
                                gfx.DrawString(it.Text, f, XBrushes.Black, New XRect(it.X * 72, it.Y * 72, it.W * 72, it.H * 72), sf)
                            End If
                        Next
                    End Using
                Next
                pdf.Save(strFile)
            End Using
        End Sub
    End Class

    'どの書体名も IPA ゴシックに解決する
    Friend Class IpaFontResolver
        Implements IFontResolver

        Public Function ResolveTypeface(ByVal familyName As String, ByVal bold As Boolean, ByVal italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo("IPAGothic", bold, italic)
        End Function

        Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
            Dim strPath As String = "/usr/share/fonts/opentype/ipafont-gothic/ipag.ttf"
            If Not System.IO.File.Exists(strPath) Then
                Dim psi As New ProcessStartInfo("fc-match", "-f %{file} IPAGothic") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                Using p As Process = Process.Start(psi)
                    strPath = p.StandardOutput.ReadToEnd()
                End Using
            End If
            Return System.IO.File.ReadAllBytes(strPath)
        End Function
    End Class
End Namespace
