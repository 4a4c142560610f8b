' Stand-in for the report viewer control of DataDynamics.ActiveReports (a renderer): skeleton.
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
        Public Document As DataDynamics.ActiveReports.Document.Document
        Public Event ToolClick(ByVal sender As Object, ByVal e As DataDynamics.ActiveReports.Toolbar.ToolClickEventArgs)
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

    Public Class Toolbar
        Public Font As System.Drawing.Font
        Public ReadOnly Tools As New List(Of Button)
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
        Public ReadOnly Security As New PdfSecurity
        Public Sub Export(ByVal objDocument As DataDynamics.ActiveReports.Document.Document, ByVal strFile As String)
        End Sub
    End Class
End Namespace
