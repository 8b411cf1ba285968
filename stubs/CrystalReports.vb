' STAND-IN for Crystal Reports (CrystalDecisions.*), a Windows-only report renderer that is not
' available here. It is not a renderer: ReportDocument keeps the data set handed to it and the
' viewer shows each of its tables as a grid, with the record selection formula applied to the
' rows of the table it names. .rpt files are not read, and printing goes nowhere (no printer).
Imports System.Text.RegularExpressions

Namespace Global.CrystalDecisions.Shared

    Public Enum PaperSize
        DefaultPaperSize = 0
    End Enum

    Public Enum PrinterDuplex
        [Default] = 0
        Simplex = 1
        Vertical = 2
        Horizontal = 3
    End Enum

    Public Enum PaperOrientation
        DefaultPaperOrientation = 0
        Portrait = 1
        Landscape = 2
    End Enum

    Public Enum PaperSource
        Upper = 1
        Lower = 2
    End Enum

End Namespace

Namespace Global.CrystalDecisions.CrystalReports.Engine

    Public Class ReportObject
    End Class

    Public Class SubreportObject
        Inherits ReportObject
        Public SubreportName As String = ""

        ''' <summary>
        ''' The name is ignored and a new empty document comes back, with no file and no data. In
        ''' Crystal Reports it opens the named subreport of the loaded report.
        ''' </summary>
        Public Function OpenSubreport(ByVal NOMBRE As String) As ReportDocument
            Return New ReportDocument
        End Function
    End Class

    Public Class ReportDefinition
        ''' <summary>
        ''' Nothing here adds to this list, so it is always empty. In Crystal Reports it lists the
        ''' objects of the loaded report, subreport objects among them.
        ''' </summary>
        Public ReadOnly ReportObjects As New List(Of ReportObject)
    End Class

    Public Class PrintOptions
        Public PaperSize As CrystalDecisions.Shared.PaperSize
        Public PrinterName As String = ""
        Public PrinterDuplex As CrystalDecisions.Shared.PrinterDuplex
        Public PaperOrientation As CrystalDecisions.Shared.PaperOrientation
        Public PaperSource As CrystalDecisions.Shared.PaperSource
    End Class

    Public Class ReportDocument
        Public ReadOnly Subreports As New List(Of ReportDocument)
        Public ReadOnly ReportDefinition As New ReportDefinition
        Public ReadOnly PrintOptions As New PrintOptions
        Public RecordSelectionFormula As String = ""
        Public DataSource As DataSet
        Public FileName As String = ""

        Public Sub Load(ByVal RUTA As String)
            FileName = RUTA
        End Sub

        Public Sub SetDataSource(ByVal DS As DataSet)
            DataSource = DS
        End Sub

        ''' <summary>Lets go of the loaded report and its data.</summary>
        Public Sub Close()
            FileName = ""
            DataSource = Nothing
        End Sub

        Public Sub Dispose()
            Close()
        End Sub

        Public Sub PrintToPrinter(ByVal COPIAS As Integer, ByVal INTERCALAR As Boolean, ByVal DESDE As Integer, ByVal HASTA As Integer)
            'No printer on this machine: nothing is printed.
        End Sub

        ''' <summary>The rows of each table that the selection formula lets through.</summary>
        Public Function FilteredTables(ByVal FORMULA As String) As List(Of DataView)
            Dim FILTROS As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
            Dim CLAUSULA As Match
            For Each CLAUSULA In Regex.Matches(If(FORMULA, ""), "\{(\w+)\.(\w+)\}\s*(?:in\s+DateTime\s*\(([\d,\s]+)\)\s*to\s+DateTime\s*\(([\d,\s]+)\)|=\s*('[^']*'|[-\d.]+))", RegexOptions.IgnoreCase)
                Dim TABLA As String = CLAUSULA.Groups(1).Value
                Dim CAMPO As String = "[" & CLAUSULA.Groups(2).Value & "]"
                If Not FILTROS.ContainsKey(TABLA) Then FILTROS(TABLA) = New List(Of String)
                If CLAUSULA.Groups(5).Success Then
                    FILTROS(TABLA).Add(CAMPO & " = " & CLAUSULA.Groups(5).Value)
                Else
                    FILTROS(TABLA).Add(CAMPO & " >= " & FECHA(CLAUSULA.Groups(3).Value) & " AND " & CAMPO & " <= " & FECHA(CLAUSULA.Groups(4).Value))
                End If
            Next
            Dim VISTAS As New List(Of DataView)
            If DataSource Is Nothing Then Return VISTAS
            For Each TABLA As DataTable In DataSource.Tables
                Dim VISTA As New DataView(TABLA)
                If FILTROS.ContainsKey(TABLA.TableName) Then VISTA.RowFilter = String.Join(" AND ", FILTROS(TABLA.TableName))
                VISTAS.Add(VISTA)
            Next
            Return VISTAS
        End Function

        Private Shared Function FECHA(ByVal PARTES As String) As String
            Dim N() As Integer = Array.ConvertAll(PARTES.Split(","c), Function(P) CInt(P.Trim))
            Return "#" & New Date(N(0), N(1), N(2), N(3), N(4), N(5)).ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#"
        End Function
    End Class

End Namespace

Namespace Global.CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly TABS As New TabControl With {.Dock = DockStyle.Fill}
        Public ReportSource As Object
        Public SelectionFormula As String = ""
        Public ViewTimeSelectionFormula As String = ""
        Public ActiveViewIndex As Integer
        Public DisplayBackgroundEdge As Boolean
        Public DisplayGroupTree As Boolean
        Public DisplayStatusBar As Boolean = True
        Public ShowCloseButton As Boolean
        Public ShowTextSearchButton As Boolean = True
        Public ShowRefreshButton As Boolean = True
        Public ShowPrintButton As Boolean = True
        Public ShowExportButton As Boolean = True
        Public ShowGotoPageButton As Boolean = True
        Public ShowGroupTreeButton As Boolean = True

        Public Sub New()
            Controls.Add(TABS)
        End Sub

        ''' <summary>
        ''' Empty body: the zoom level is ignored, whereas Crystal's viewer zooms the report page to
        ''' it.
        ''' </summary>
        Public Sub Zoom(ByVal NIVEL As Integer)
        End Sub

        ''' <summary>Shows each table of the report's data as a grid, filtered by SelectionFormula.</summary>
        Public Overrides Sub Refresh()
            TABS.TabPages.Clear()
            Dim INFORME = TryCast(ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            If INFORME IsNot Nothing Then
                For Each VISTA As DataView In INFORME.FilteredTables(SelectionFormula)
                    Dim PAGINA As New TabPage(VISTA.Table.TableName)
                    PAGINA.Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .DataSource = VISTA})
                    TABS.TabPages.Add(PAGINA)
                Next
            End If
            MyBase.Refresh()
        End Sub
    End Class

End Namespace
