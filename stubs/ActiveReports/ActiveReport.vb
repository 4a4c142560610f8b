' Stand-in for the report engine DataDynamics.ActiveReports (a renderer): skeleton.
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
    End Class

    Public Class TextBox
        Inherits ARControl
        Public Text As String = ""
        Public DataField As String = ""
        Public SummaryRunning As SummaryRunning
    End Class

    Public Class Label
        Inherits ARControl
        Public Text As String = ""
        Public DataField As String = ""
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
    End Class
    Public Class GroupFooter
        Inherits Section
    End Class
    Public Class Detail
        Inherits Section
        Public Event Format(ByVal sender As Object, ByVal e As System.EventArgs)
        Public Sub AddBookmark(ByVal strText As String)
        End Sub
    End Class

    Public Class Field
        Public Name As String
        Public Value As Object
    End Class

    Public Class FieldCollection
        Private mdic As New Dictionary(Of String, Field)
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

        Public ReadOnly Property Sections(ByVal strName As String) As Section
            Get
                Return mdicSections(strName)
            End Get
        End Property

        Public Sub LoadLayout(ByVal t As Type, ByVal strResource As String)
        End Sub

        Public Sub Run()
            Run(False)
        End Sub

        Public Sub Run(ByVal blnSyncDocument As Boolean)
        End Sub
    End Class

End Namespace

Namespace DataDynamics.ActiveReports.Document
    Public Class PageCollection
        Inherits List(Of Object)
    End Class

    Public Class Printer
        Inherits System.Drawing.Printing.PrintDocument
        Public Property PrinterName As String
            Get
                Return PrinterSettings.PrinterName
            End Get
            Set(value As String)
                PrinterSettings.PrinterName = value
            End Set
        End Property
    End Class

    Public Class Document
        Public ReadOnly Pages As New PageCollection
        Public ReadOnly Printer As New Printer
        Public Sub Print(ByVal blnShowPrintDialog As Boolean, ByVal blnShowPrintProgressDialog As Boolean, ByVal blnUsePrintingThread As Boolean)
        End Sub
    End Class
End Namespace
