' Loads report files into an embedded report viewer, optionally prints them, and builds date-range
' selection formulas for fixed listings. FICHA is the single entry point: it releases any previous
' document, loads the report file, binds the datasets from ASIGNAR_DATASET to the main report and
' each subreport, and hands the result to CRVISOR. IMPRIMIR_LISTADO_FECHAS prompts for a period,
' turns it into a selection formula and then calls FICHA with the preview defaults.
' LIBERAR_INFORME runs both before each load and on close, so only one document stays open at a
' time.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class FRM_REPORTS

    'VARIBLES

    'PRIVATE

    Private STR_INFORME_CARGADO As String = ""

    'EVENTOS

    Private Sub FRM_REPORTS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resizing forces the form back to borderless, so any change of border style is undone on
        ' the next resize.
        If Me.FormBorderStyle <> FormBorderStyle.None Then Me.FormBorderStyle = FormBorderStyle.None
    End Sub

    Private Sub FRM_REPORTS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        LIBERAR_INFORME()
    End Sub

    ''' <summary>
    ''' The viewer is detached before the document is closed, so it never holds a disposed document;
    ''' a source that is not a ReportDocument is only detached.
    ''' </summary>
    Private Sub LIBERAR_INFORME()
        Dim RPT_ACTUAL As ReportDocument = TryCast(CRVISOR.ReportSource, ReportDocument)
        CRVISOR.ReportSource = Nothing
        If RPT_ACTUAL IsNot Nothing Then
            RPT_ACTUAL.Close()
            RPT_ACTUAL.Dispose()
        End If
    End Sub

    Private Sub FRM_REPORTS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'CARGAMOS COLORES
        '-------------------------------------
        ASIGNAR_COLOR_FORM(Me)

    End Sub

    ''' <summary>
    ''' With the defaults the report is previewed and not printed. STR_CRITERIO is a selection
    ''' formula that goes to the viewer, and also to the document when printing.
    ''' </summary>
    Public Sub FICHA(ByVal STR_REPORT As String, Optional ByVal STR_CRITERIO As String = "", _
                     Optional ByVal BOOL_VISTA_PREVIA As Boolean = True, Optional ByVal BOOL_LANZAR_IMPRESION As Boolean = False, _
                     Optional ByVal NUMERO_COPIAS As Integer = 1, Optional ByVal IMPRESORA As String = "", Optional ByVal OPCIONES_ADICIONALES As Boolean = False)

        STR_INFORME_CARGADO = STR_REPORT
        ' The previous document is released before the new one is created, so calling FICHA again
        ' replaces the report instead of leaking it.
        LIBERAR_INFORME()

        'CREAMOS EL INFORME
        '------------------------------------------
        Dim MY_IR_DOCUMENT_RPT As New ReportDocument

        Try

            'CARGA LOS DATOS EN EL INFORME SI NO SON SUBINFORMES
            'le asignamos además el dataset al reportviewer
            '-------------------------------------------
            Dim MY_DS_RPT As New DataSet
            ' The main data source is set only when the returned count is above zero; otherwise
            ' the report keeps whatever source it was saved with.
            Dim INT_LINEAS As Integer = ASIGNAR_DATASET(STR_REPORT, MY_DS_RPT)
            'Si hay lineas cargamos el dataset
            MY_IR_DOCUMENT_RPT.Load(RUTA_REPORTS + "\" + STR_REPORT)
            If INT_LINEAS > 0 Then MY_IR_DOCUMENT_RPT.SetDataSource(MY_DS_RPT)


            'COMPROBAMOS SI TIENE SUBINFORMES
            'Y CARGAMOS SUS DATASET
            '---------------------------------
            Dim MyPrinter As New Drawing.Printing.PrinterSettings
            If MY_IR_DOCUMENT_RPT.Subreports.Count > 0 Then
                Dim OBJ_INFORME As ReportObject
                Dim RPT_SUBINFORME As SubreportObject
                Dim IRD_ABRIR_DOCUMENTO As ReportDocument 'get a report object for each subreport.
                Dim IRD_CARGAR_DS_SUB As DataSet
                ' Each subreport always gets its own dataset, whatever its count, because it is
                ' looked up by the subreport's name.
                For Each OBJ_INFORME In MY_IR_DOCUMENT_RPT.ReportDefinition.ReportObjects
                    If TypeOf OBJ_INFORME Is SubreportObject Then
                        RPT_SUBINFORME = CType(OBJ_INFORME, SubreportObject)
                        IRD_ABRIR_DOCUMENTO = RPT_SUBINFORME.OpenSubreport(RPT_SUBINFORME.SubreportName)
                        IRD_CARGAR_DS_SUB = New DataSet
                        ASIGNAR_DATASET(RPT_SUBINFORME.SubreportName, IRD_CARGAR_DS_SUB)
                        IRD_ABRIR_DOCUMENTO.SetDataSource(IRD_CARGAR_DS_SUB) 'Set the datasource for the subreport.
                        IRD_CARGAR_DS_SUB = Nothing
                    End If
                Next
            End If


            CRVISOR.ReportSource = MY_IR_DOCUMENT_RPT
            ' The viewer's formula filters only what is shown on screen; printing sets the
            ' document's RecordSelectionFormula separately below.
            CRVISOR.SelectionFormula = STR_CRITERIO
            CRVISOR.Zoom(1)
            CRVISOR.Refresh()


            'MOSTRAMOS EL INFORME COMPLETO
            '-------------------------------------------
            Me.Text = "INFORME. " & RUTA_REPORTS + "\" + STR_REPORT

            If BOOL_LANZAR_IMPRESION Then
                ' The ticket path uses a fixed printer name and paper size; every other value
                ' prints to the default printer in portrait from the lower tray, and prints duplex
                ' only if that printer supports it.
                If IMPRESORA = "TICKETS" Then
                    MY_IR_DOCUMENT_RPT.PrintOptions.PaperSize = CType(RAWKIND, PaperSize)
                    MY_IR_DOCUMENT_RPT.PrintOptions.PrinterName = "POS400"
                Else
                    MY_IR_DOCUMENT_RPT.PrintOptions.PaperSize = 0
                    MY_IR_DOCUMENT_RPT.PrintOptions.PrinterName = MyPrinter.PrinterName
                    If MyPrinter.CanDuplex Then
                        MY_IR_DOCUMENT_RPT.PrintOptions.PrinterDuplex = PrinterDuplex.Vertical
                    End If
                    MY_IR_DOCUMENT_RPT.PrintOptions.PaperOrientation = PaperOrientation.Portrait
                    MY_IR_DOCUMENT_RPT.PrintOptions.PaperSource = PaperSource.Lower
                End If
                MY_IR_DOCUMENT_RPT.RecordSelectionFormula = STR_CRITERIO
                ' Collation is off, and the 0, 0 page range prints every page.
                MY_IR_DOCUMENT_RPT.PrintToPrinter(NUMERO_COPIAS, False, 0, 0)
            End If

            ' The ticket options hide the viewer's navigation, search, print and export controls.
            If OPCIONES_ADICIONALES Then
                'SACAMOS LAS OPCIONES
                'QUE YO QUIERO DEL VISOR
                CRVISOR.DisplayGroupTree = False
                CRVISOR.ShowTextSearchButton = False
                CRVISOR.ShowRefreshButton = False
                CRVISOR.ShowPrintButton = False
                CRVISOR.ShowExportButton = False
                CRVISOR.ShowTextSearchButton = False
                CRVISOR.ShowGotoPageButton = False
                CRVISOR.DisplayStatusBar = False
                CRVISOR.ShowGroupTreeButton = False
            End If

            'si quiere vistoprevia
            If BOOL_VISTA_PREVIA Then CARGAR_PANTALLA(Me, True)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        Finally
            ' Without a preview the document is not kept for the viewer.
            If Not BOOL_VISTA_PREVIA Then
                CRVISOR.ReportSource = Nothing
                MY_IR_DOCUMENT_RPT.Close()
                MY_IR_DOCUMENT_RPT.Dispose()
            End If
        End Try

    End Sub

    'MOD REVISION
    Public Sub IMPRIMIR_LISTADO_FECHAS(ByVal STR_REPORT As String)

        'PEDIOS PERIODO A IMPRMIR
        Dim FECHA_ACTUAL As Date
        Dim FECHA_ANTERIOR As Date
        Try

            Dim strFA As String
            strFA = InputBox("INTRODUZCA LA FECHA DE INICIO EN FORMATO DD/MM/YYYY. EJEMPLO:01/01/2010")
            ' Text that cannot be converted to a date throws here and lands in the Catch, which
            ' ends the routine.
            FECHA_ANTERIOR = FormatDateTime(strFA, 2)
            If Not IsDate(FECHA_ANTERIOR) Then
                MsgBox("INTRODUZCA UNA FECHA DE INICIO VÁLIDA", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim strfn As String
            strfn = InputBox("INTRODUZCA LA FECHA DE FIN EN FORMATO DD/MM/YYYY. EJEMPLO:01/01/2011")
            FECHA_ACTUAL = FormatDateTime(strfn, 2)
            If Not IsDate(FECHA_ACTUAL) Then
                MsgBox("INTRODUZCA UNA FECHA DE FIN VÁLIDA", MsgBoxStyle.Information)
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox("ERROR AL TRATAR LA FECHA PARA LA VALIDACIÓN.", MsgBoxStyle.Information, "FECHA INVÁLIDA")
            Exit Sub
        End Try

        'PREPARAMOS EL WHERE PARA EL INFORME 

        Dim WHERE_INFORME As String = ""
        Dim STR_INFORME As String = ""
        ' Each listing pairs a field filter with its report file; both invoice cases use the same
        ' file and differ only in the LETRA value.
        Select Case STR_REPORT
            Case "FACTURACIONA"
                WHERE_INFORME = "{CS_REPORT_FACTURAS.LETRA} = 'T' AND {CS_REPORT_FACTURAS.FECHA} in DateTime ("
                STR_INFORME = "LISTADO FACTURAS.RPT"
            Case "FACTURACIONB"
                WHERE_INFORME = "{CS_REPORT_FACTURAS.LETRA} = 'F' AND {CS_REPORT_FACTURAS.FECHA} in DateTime ("
                STR_INFORME = "LISTADO FACTURAS.RPT"
            Case "VENCIMIENTOS"
                WHERE_INFORME = "{CS_REPORT_VENCIMIENTOS.FECHA_VTO} in DateTime ("
                STR_INFORME = "LISTADO VENCIMIENTOS.rpt"
            Case "EMPLEADOS"
                Dim STR_VALOR As String = InputBox("INTRODUZCA EL CODIGO DE EMPLEADO DEL 1 AL 10. EJEMPLO:1")
                ' Only whole numbers from 1 to 10 pass; for example "11" fails the range check and
                ' "2.5" fails because Int(2.5) is 2.
                If Not IsNumeric(STR_VALOR) Then
                    MsgBox("DEBE INTRODUCIR UN NUMERO DE EMPLEADO VALIDO")
                    Exit Sub
                ElseIf STR_VALOR < 1 Or STR_VALOR > 10 Or Int(CDbl(STR_VALOR)) <> CDbl(STR_VALOR) Then
                    MsgBox("DEBE INTRODUCIR UN NUMERO DE EMPLEADO DEL 1 AL 10")
                    Exit Sub
                End If
                WHERE_INFORME = "{CS_REPORT_CONTROL_EMPLEADOS.EMPLEADO} = " & STR_VALOR & " AND {CS_REPORT_CONTROL_EMPLEADOS.FECHA} in DateTime ("
                STR_INFORME = "CONTROL EMPLEADOS.rpt"
        End Select

        ' For 5 March 2010 to 7 March 2010 the result ends in "DateTime (2010, 03, 05, 00, 00, 00)
        ' to DateTime (2010, 03, 07, 23, 59, 59)", so both days are included whole.
        WHERE_INFORME = WHERE_INFORME & _
        FECHA_ANTERIOR.Year.ToString & ", " & FECHA_ANTERIOR.Month.ToString.PadLeft(2, "0") & ", " & FECHA_ANTERIOR.Day.ToString.PadLeft(2, "0") & _
        ", 00, 00, 00) " & _
        "to DateTime (" & _
        FECHA_ACTUAL.Year.ToString & ", " & FECHA_ACTUAL.Month.ToString.PadLeft(2, "0") & ", " & FECHA_ACTUAL.Day.ToString.PadLeft(2, "0")
        WHERE_INFORME = WHERE_INFORME & _
        ", 23, 59, 59)"

        ' Only the report and formula are passed, so the listing opens in preview without
        ' printing.
        FICHA(STR_INFORME, WHERE_INFORME)

    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows a fixed support message; it does not change the report.
    ''' </summary>
    Private Sub CMD_PERSONALIZAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_PERSONALIZAR.Click
        MsgBox("PARA PERSONALIZAR EL INFORME DEBE PONERSE EN CONTACTO " & _
                         "CON SOPORTE TECNICO T:555000000 EMAIL:SOPORTE@PROVEEDOR.EXAMPLE")
    End Sub
End Class
