Imports ERP_OPTICAS

''' <summary>FRM_REPORTS.FICHA muestra en el visor solo las filas que la fórmula selecciona.</summary>
Public Class PruebasInformes
    Inherits Programa

    <Fact>
    Public Sub Listado_de_tickets_muestra_solo_los_del_periodo()
        ' Three tickets are type 2, one of them outside the month, and one is type 1 reusing
        ' number 00000001. Only the two type-2 rows inside the range match the formula.
        For Each FILA In {"'00000001', #03/01/2026#, 2", "'00000002', #03/20/2026#, 2", "'00000003', #05/01/2026#, 2", "'00000001', #03/10/2026#, 1"}
            SQL_QUERY("INSERT INTO TBL_FACTURAS_CABECERAS (NUMERO, FECHA, TIPO, CLIENTE, FPAGO, DEUDA, ELIMINADO) VALUES (" & FILA & ", 1, 1, 0, 0)")
        Next
        Dim RELOJ = ContestarMensajes()
        FRM_REPORTS_FICHA("LISTADO FACTURAS.RPT", "{CS_REPORT_FACTURAS.LETRA} = 'T' AND {CS_REPORT_FACTURAS.FECHA} in DateTime (2026, 03, 01, 00, 00, 00) to DateTime (2026, 03, 31, 23, 59, 59)")
        RELOJ.Stop()
        Assert.Equal("", String.Join("|", MENSAJES))
        Assert.Equal(2, Vista("CS_REPORT_FACTURAS").Count)
        Global.ERP_OPTICAS.My.MyProject.Forms.FRM_REPORTS.Dispose()
    End Sub

    <Fact>
    Public Sub Listado_por_empleado_muestra_cada_linea_al_importe_del_ticket()
        ' The line is 2 units at 121 with a 10% discount.
        SQL_QUERY("INSERT INTO TBL_FACTURAS_CABECERAS (NUMERO, FECHA, TIPO, CLIENTE, FPAGO, DEUDA, ELIMINADO) VALUES ('00000001', #03/10/2026#, 2, 1, 1, 0, 0)")
        SQL_QUERY("INSERT INTO TBL_FACTURAS_LINEAS (ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO) VALUES (1, 0, 'G1', 'GAFAS', 2, 121, 3, 10, 1, 0)")
        FRM_REPORTS_FICHA("CONTROL EMPLEADOS.rpt", "{CS_REPORT_CONTROL_EMPLEADOS.EMPLEADO} = 1 AND {CS_REPORT_CONTROL_EMPLEADOS.FECHA} in DateTime (2026, 03, 01, 00, 00, 00) to DateTime (2026, 03, 31, 23, 59, 59)")
        ' The report total is 2 × 121 × 0,9 = 217,8.
        Assert.Equal(217.8, CDbl(Vista("CS_REPORT_CONTROL_EMPLEADOS").Cast(Of DataRowView).Single()("TOTAL")))
        Global.ERP_OPTICAS.My.MyProject.Forms.FRM_REPORTS.Dispose()
    End Sub

    ''' <summary>
    ''' Passes fixed values for FICHA's other parameters, so each test only supplies the report file
    ''' and the selection formula.
    ''' </summary>
    Private Shared Sub FRM_REPORTS_FICHA(ByVal INFORME As String, ByVal CRITERIO As String)
        Global.ERP_OPTICAS.My.MyProject.Forms.FRM_REPORTS.FICHA(INFORME, CRITERIO, False, False, 1, "", False)
    End Sub

    <Fact>
    Public Sub Etiquetas_de_las_referencias_elegidas_y_sus_copias()
        SQL_QUERY("INSERT INTO TBL_REFERENCIAS (CODIGO, DESCRIPCION, IVA, MARCA, PVP, STOCK, ELIMINADO) VALUES ('G1', 'GAFAS', 3, 'RAY', 121, 10, 0)")
        SQL_QUERY("INSERT INTO TBL_REFERENCIAS (CODIGO, DESCRIPCION, IVA, MARCA, PVP, STOCK, ELIMINADO) VALUES ('L1', 'LIQUIDO', 2, 'ACME', 10.4, 5, 0)")
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        Dim RELOJ = ContestarMensajes(DialogResult.Yes)
        Dim E = F.FRM_REFERENCIAS_IMPRIMIR
        E.Show()
        ' Pressing add before a reference is chosen gives the only message expected.
        Pulsar(E.CMD_AÑADIR)
        E.CBO_REFERENCIA.SelectedValue = LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE CODIGO = 'G1'")
        ' Choosing a reference fills in its formatted price.
        Assert.Equal("121,00 €", E.TXT_PRECIO.Text)
        E.TXT_CANTIDAD.Text = "3"
        ' A quantity of 3 adds one grid row per copy.
        Pulsar(E.CMD_AÑADIR)
        Assert.Equal(3, E.GRID_REFERENCIAS.Rows.Cast(Of DataGridViewRow).Count(Function(R) Not R.IsNewRow))
        Pulsar(E.CMD_IMPRIMIR)
        RELOJ.Stop()
        Assert.Equal({"DEBE SELECCIONAR UNA REFERENCIA PARA AÑADIR"}, MENSAJES)
        ' The reports form opens as an MDI child of the main form.
        Assert.Same(F.FRM_MAIN, F.FRM_REPORTS.MdiParent)
        ' The report has one label row per copy.
        Assert.Equal(3, Vista("CS_REPORTS_ETIQUETAS_REF1").Count)
        F.FRM_REPORTS.Dispose()
    End Sub

    <Fact>
    Public Sub Imprimir_un_ticket_muestra_solo_ese_ticket()
        SQL_QUERY("INSERT INTO TBL_REFERENCIAS (CODIGO, DESCRIPCION, IVA, MARCA, PVP, STOCK, ELIMINADO) VALUES ('G1', 'GAFAS', 3, 'RAY', 121, 10, 0)")
        For I As Integer = 1 To 2
            ' The two tickets are identical apart from their number, and ID 2 is the one opened
            ' below.
            SQL_QUERY("INSERT INTO TBL_FACTURAS_CABECERAS (NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO) VALUES ('0000000" & I & "', DATE(), #10:30:00#, 1, 2, 1, 0, 0)")
            SQL_QUERY("INSERT INTO TBL_FACTURAS_TOTALES (ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL) VALUES (" & I & ", 121, 0, 100, 21, 121)")
            SQL_QUERY("INSERT INTO TBL_FACTURAS_LINEAS (ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO) VALUES (" & I & ", 1, 'G1', 'GAFAS', 1, 121, 3, 0, 1, 0)")
        Next
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        Dim RELOJ = ContestarMensajes()
        AlAbrir(Of FRM_FACTURAS_DETALLE)(Sub(D)
                                             Pulsar(D.CMD_IMPRIMIR)
                                             If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                                         End Sub)
        F.FRM_FACTURAS_DETALLE.Ficha(1, 2)
        RELOJ.Stop()
        Assert.Equal("", String.Join("|", MENSAJES))
        Assert.Equal(1, Vista("CS_REPORT_FACTURAS_RESUMEN").Count)
        ' Only ticket ID 2 reaches the report.
        Assert.Equal(2L, Vista("CS_REPORT_FACTURAS_RESUMEN")(0)("ID"))
        F.FRM_REPORTS.Dispose()
    End Sub

    <Fact>
    Public Sub Presupuesto_graduacion_y_caja_imprimen_solo_lo_suyo()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        For I As Integer = 1 To 2
            ' Each pass adds one budget and one optometry record, so there are two of each.
            SQL_QUERY("INSERT INTO TBL_PRESUPUESTOS_CABECERAS (NUMERO, FECHA, HORA, FECHA_VTO, CLIENTE, ELIMINADO) VALUES ('0000000" & I & "', DATE(), #10:00:00#, DATE(), 1, 0)")
            SQL_QUERY("INSERT INTO TBL_PRESUPUESTOS_TOTALES (ID_PRESUPUESTO, SUMA, DTO, BASE_IMP, IVA, TOTAL) VALUES (" & I & ", 121, 0, 100, 21, 121)")
            SQL_QUERY("INSERT INTO TBL_PRESUPUESTOS_LINEAS (ID_PRESUPUESTO, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO) VALUES (" & I & ", 0, '', 'GAFAS', 1, 121, 3, 0, 1, 0)")
            SQL_QUERY("INSERT INTO TBL_CLIENTES_OPTOMETRIA (ID_CLIENTE, EMPLEADO, FECHA, NOTAS, ELIMINADO) VALUES (1, 1, DATE(), 'PRUEBA " & I & "', 0)")
        Next
        Dim RELOJ = ContestarMensajes()
        AlAbrir(Of FRM_PRESUPUESTOS_DETALLE)(Sub(D)
                                                 Pulsar(D.CMD_IMPRIMIR)
                                                 If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                                             End Sub)
        F.FRM_PRESUPUESTOS_DETALLE.Ficha(1, 2)
        Assert.Equal(1, Vista("CS_REPORT_PRESUPUESTOS_RESUMEN").Count)
        ' Uno nuevo se guarda (y la ficha se cierra) antes de imprimirse: el visor lo muestra.
        AlAbrir(Of FRM_PRESUPUESTOS_DETALLE)(Sub(D)
                                                 ' Printing a new budget first saves it, and it
                                                 ' becomes ID 3 after the two inserted rows.
                                                 D.GRID_LINEAS.Rows.Add(Nothing, "0", "", "GAFAS", "1", "121,00 €", "IVA 21%", "0", "1")
                                                 Pulsar(D.CMD_IMPRIMIR)
                                                 If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                                             End Sub)
        F.FRM_PRESUPUESTOS_DETALLE.Ficha(2, 0)
        Assert.Equal(3L, Vista("CS_REPORT_PRESUPUESTOS_RESUMEN")(0)("ID"))
        AlAbrir(Of FRM_CLIENTES_OPTOMETRIA)(Sub(D)
                                                Pulsar(D.CMD_IMPRIMIR)
                                                If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                                            End Sub)
        ' Only the single record opened here reaches the optometry report.
        F.FRM_CLIENTES_OPTOMETRIA.Ficha(1, 1, 2)
        Assert.Equal(1, Vista("CS_REPORT_OPTOMETRIAS").Count)
        Dim C = F.FRM_TOTAL_CAJA
        C.Show()
        Pulsar(C.CMD_HOY)
        ' CMD_IMPRIMIR is pressed after CMD_HOY has filled today's subtotals.
        Pulsar(C.CMD_IMPRIMIR)
        C.Dispose()
        RELOJ.Stop()
        Assert.Equal("", String.Join("|", MENSAJES))
        ' The subtotals table holds a single row.
        Assert.Equal(1, Vista("TBL_FACTURAS_SUBTOTALES").Count)
        F.FRM_REPORTS.Dispose()
    End Sub
End Class
