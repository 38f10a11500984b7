' Stand-in for Crystal Reports (CrystalDecisions.*), a report renderer that cannot be had here.
' No .rpt file is read: a report keeps the table given to SetDataSource, the viewer shows that
' table in a grid, and printing or exporting writes the table as tab-separated text to a file.
Imports System.Data
Imports System.IO
Imports System.Windows.Forms

Namespace CrystalDecisions.Shared
    Public Enum ExportDestinationType
        NoDestination = 0
        DiskFile = 1
    End Enum

    Public Enum ExportFormatType
        NoFormat = 0
        PortableDocFormat = 5
    End Enum

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    Public Class PdfRtfWordFormatOptions
    End Class

    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property DestinationOptions As Object
        Public Property FormatOptions As Object
    End Class

    Public Class RequestContext
    End Class
End Namespace

Namespace CrystalDecisions.ReportSource
    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(request As CrystalDecisions.Shared.RequestContext) As String
    End Interface

    Public NotInheritable Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(6)
    End Class
End Namespace

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class Section
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        ''' <summary>The table given to SetDataSource: what the report shows, prints and exports.</summary>
        Public Property Table As DataTable
        Public ReadOnly Property ExportOptions As New CrystalDecisions.Shared.ExportOptions
        Public ReadOnly Property ReportDefinition As New ReportDefinition

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String

        Public Sub SetDataSource(table As DataTable)
            Me.Table = table
        End Sub

        ''' <summary>Writes the table to print-&lt;report&gt;.txt in the working folder, one file per report.</summary>
        Public Sub PrintToPrinter(nCopies As Integer, collated As Boolean, startPageN As Integer, endPageN As Integer)
            File.AppendAllText("print-" & Me.GetType().Name & ".txt", AsText())
        End Sub

        Public Sub Export()
            Dim dest = TryCast(ExportOptions.DestinationOptions, CrystalDecisions.Shared.DiskFileDestinationOptions)
            ExportToDisk(ExportOptions.ExportFormatType, dest.DiskFileName)
        End Sub

        ''' <summary>Writes the table to the file, making the folder its name names (e.g. drive D:) when it is missing.</summary>
        Public Sub ExportToDisk(formatType As CrystalDecisions.Shared.ExportFormatType, fileName As String)
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(fileName)))
            File.WriteAllText(fileName, AsText())
        End Sub

        ''' <summary>The table as text: a line of column names, then a line per row, tab-separated.</summary>
        Public Function AsText() As String
            Dim sb As New System.Text.StringBuilder
            If Table Is Nothing Then Return ""
            sb.AppendLine(String.Join(vbTab, Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
            For Each row As DataRow In Table.Rows
                sb.AppendLine(String.Join(vbTab, row.ItemArray.Select(Function(v) Convert.ToString(v))))
            Next
            Return sb.ToString()
        End Function
    End Class

    Public Class ReportClass
        Inherits ReportDocument
    End Class
End Namespace

Namespace CrystalDecisions.Windows.Forms
    ''' <summary>Shows the data table of its report in a read-only grid.</summary>
    Public Class CrystalReportViewer
        Inherits UserControl
        Private ReadOnly view As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .Name = "grid"}
        Private _source As Object

        Public Sub New()
            Controls.Add(view)
        End Sub

        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property SelectionFormula As String
        Public Property ViewTimeSelectionFormula As String

        Public Property ReportSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                _source = value
                Dim report = TryCast(value, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                view.DataSource = If(report Is Nothing, Nothing, report.Table)
            End Set
        End Property
    End Class
End Namespace
