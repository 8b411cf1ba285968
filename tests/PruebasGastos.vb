Imports ERP_OPTICAS

''' <summary>Ingresos y gastos (FRM_GASTOS, FRM_GASTOS_DETALLE) y cobros de una deuda.</summary>
Public Class PruebasGastos
    Inherits Programa

    ''' <summary>
    ''' Fills in and saves FRM_GASTOS_DETALLE the next time it opens, so the caller must then do
    ''' whatever opens that form. It always picks payment method 2 and sets the two radio buttons
    ''' opposite to each other.
    ''' </summary>
    Private Shared Sub Movimiento(ByVal DESCRIPCION As String, ByVal IMPORTE As String, ByVal INGRESO As Boolean)
        AlAbrir(Of FRM_GASTOS_DETALLE)(Sub(D)
                                           D.TXT_DESCRIPCION.Text = DESCRIPCION
                                           D.TXT_IMPORTE.Text = IMPORTE
                                           D.RB_INGRESO.Checked = INGRESO
                                           D.RB_GASTO.Checked = Not INGRESO
                                           D.CMB_FPAGO.SelectedValue = 2L
                                           Pulsar(D.CMD_GUARDAR)
                                       End Sub)
    End Sub

    <Fact>
    Public Sub Nuevo_gasto_e_ingreso_se_listan_con_su_signo_y_se_editan_y_borran()
        Dim G = Global.ERP_OPTICAS.My.MyProject.Forms.FRM_GASTOS
        G.Show()
        Movimiento("ALQUILER", "500,25", False)
        ' CMD_NUEVO opens the detail form, which runs the handler set up by Movimiento.
        Pulsar(G.CMD_NUEVO)
        Movimiento("VENTA MOSTRADOR", "80", True)
        Pulsar(G.CMD_NUEVO)
        ' ToDictionary throws on a repeated description, so every description in the list must be
        ' unique.
        Dim TOTALES = G.GRID_GASTOS.Rows.Cast(Of DataGridViewRow).ToDictionary(Function(R) CStr(R.Cells("DESCRIPCION").Value), Function(R) CDbl(R.Cells("TOTAL").Value))
        ' An expense is listed with a negative total and an income with a positive one.
        Assert.Equal(-500.25, TOTALES("ALQUILER"))
        Assert.Equal(80.0, TOTALES("VENTA MOSTRADOR"))
        Assert.Equal(2L, LNG_SCALAR("SELECT FPAGO FROM TBL_GASTOS WHERE DESCRIPCION = 'ALQUILER'"))

        Dim LID As Long = LNG_SCALAR("SELECT ID FROM TBL_GASTOS WHERE DESCRIPCION = 'VENTA MOSTRADOR'")
        AlAbrir(Of FRM_GASTOS_DETALLE)(Sub(D)
                                           ' When reopened, the amount is shown with two decimals
                                           ' and the euro sign.
                                           Assert.Equal("80,00 €", D.TXT_IMPORTE.Text)
                                           D.TXT_IMPORTE.Text = "90"
                                           Pulsar(D.CMD_GUARDAR)
                                       End Sub)
        Global.ERP_OPTICAS.My.MyProject.Forms.FRM_GASTOS_DETALLE.Ficha(1, LID)
        Assert.Equal(90.0, DBL_SCALAR("SELECT IMPORTE FROM TBL_GASTOS WHERE ID = " & LID))

        Dim RELOJ = ContestarMensajes(DialogResult.Yes)
        AlAbrir(Of FRM_GASTOS_DETALLE)(Sub(D) Pulsar(D.CMD_ELIMINAR))
        Global.ERP_OPTICAS.My.MyProject.Forms.FRM_GASTOS_DETALLE.Ficha(1, LID)
        RELOJ.Stop()
        ' Deleting is only a soft delete: ELIMINADO becomes 1.
        Assert.Equal(1L, LNG_SCALAR("SELECT ELIMINADO FROM TBL_GASTOS WHERE ID = " & LID))
        G.Dispose()
    End Sub

    <Fact>
    Public Sub Movimiento_sin_importe_no_se_guarda()
        Dim RELOJ = ContestarMensajes()
        AlAbrir(Of FRM_GASTOS_DETALLE)(Sub(D)
                                           D.TXT_DESCRIPCION.Text = "SIN IMPORTE"
                                           ' The save with no amount is refused with a message,
                                           ' and SALIR then closes the form.
                                           Pulsar(D.CMD_GUARDAR)
                                           Pulsar(D.CMD_SALIR)
                                       End Sub)
        Global.ERP_OPTICAS.My.MyProject.Forms.FRM_GASTOS_DETALLE.Ficha(2, 0)
        RELOJ.Stop()
        ' Not a single row is written.
        Assert.Equal(0L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_GASTOS"))
        Assert.Contains("EL CAMPO IMPORTE NO PUEDE VALER 0 ... ", MENSAJES)
    End Sub

    <Fact>
    Public Sub Cobro_de_una_deuda_sigue_pagado_y_pendiente()
        SQL_QUERY("INSERT INTO TBL_CLIENTES (CODIGO, NOMBRE, ELIMINADO) VALUES ('00001', 'EVA', 0)")
        ' The debt is 100, all of it pending. Its two lines also come to 100, because 62,50 less
        ' 20% is 50.
        SQL_QUERY("INSERT INTO TBL_DEUDAS (FECHA_IMPAGO, ID_CLIENTE, CONCEPTO, IMPORTE, PAGADO, PENDIENTE, RECIBIDO, ENTREGADO, COMPLETADO, DEUDA, ELIMINADO) VALUES (DATE(), 2, 'GAFAS', 100, 0, 100, 0, 0, 0, 2, 0)")
        SQL_QUERY("INSERT INTO TBL_DEUDAS_LINEAS (ID_DEUDA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO) VALUES (1, 0, 'X', 'GAFAS', 1, 50, 3, 0, 1, 0)")
        SQL_QUERY("INSERT INTO TBL_DEUDAS_LINEAS (ID_DEUDA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO) VALUES (1, 0, 'Y', 'LIQUIDO', 1, 62.5, 2, 20, 1, 0)")
        Dim PENDIENTE As String = "", TICKET As String = "", COMPLETADO As Boolean
        Dim RELOJ = ContestarMensajes()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        AlAbrir(Of FRM_IMPAGADOS_DETALLE)(Sub(D)
                                              ' This handler is set up inside the debt form, and
                                              ' CMD_RECIBO then opens the movement form, so an
                                              ' income of 30 is recorded against the debt.
                                              Movimiento("COBRO GAFAS", "30", True)
                                              Pulsar(D.CMD_RECIBO)
                                              ' The pending amount read straight after the receipt
                                              ' is 100 − 30 = 70.
                                              PENDIENTE = D.TXT_PENDIENTE.Text
                                              Pulsar(D.CMD_SALIR)
                                          End Sub)
        F.FRM_IMPAGADOS_DETALLE.Ficha(1, 1)
        ' Pagada del todo, la deuda queda completada y, al volver a abrirla, da un ticket que se abre.
        AlAbrir(Of FRM_IMPAGADOS_DETALLE)(Sub(D)
                                              ' The remaining 70 settles the debt, which must tick
                                              ' COMPLETADO.
                                              Movimiento("RESTO GAFAS", "70", True)
                                              Pulsar(D.CMD_RECIBO)
                                              COMPLETADO = D.CHK_COMPLETADO.Checked
                                              Pulsar(D.CMD_SALIR)
                                          End Sub)
        F.FRM_IMPAGADOS_DETALLE.Ficha(1, 1)
        AlAbrir(Of FRM_IMPAGADOS_DETALLE)(Sub(D)
                                              AlAbrir(Of FRM_FACTURAS_DETALLE)(Sub(T)
                                                                                   TICKET = T.TXT_NUMERO.Text & " " & T.TXT_TOTAL.Text
                                                                                   Pulsar(T.CMD_SALIR)
                                                                               End Sub)
                                              ' CMD_NUEVO_TICKET opens FRM_FACTURAS_DETALLE, whose
                                              ' handler records the ticket number and total.
                                              Pulsar(D.CMD_NUEVO_TICKET)
                                              If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                                          End Sub)
        F.FRM_IMPAGADOS_DETALLE.Ficha(1, 1)
        RELOJ.Stop()
        Assert.Equal("", String.Join("|", MENSAJES))
        Assert.Equal("70,00 €", PENDIENTE)
        Assert.True(COMPLETADO)
        ' The first ticket gets number 00000001 and the debt's full 100.
        Assert.Equal("00000001 100,00 €", TICKET)
        ' 50 € al 21% y 62,50 € al 4% con un 20% de descuento.
        Assert.Equal("112,50 12,50 89,40 10,60 100,00", Totales("TBL_FACTURAS_TOTALES", "ID_FACTURA", 1))
        ' Movements recorded from a debt carry IMPAGO 1.
        Assert.Equal(1L, LNG_SCALAR("SELECT IMPAGO FROM TBL_GASTOS WHERE DESCRIPCION = 'COBRO GAFAS'"))
        Assert.Equal(100.0, DBL_SCALAR("SELECT PAGADO FROM TBL_DEUDAS WHERE ID = 1"))
        Assert.Equal(0.0, DBL_SCALAR("SELECT PENDIENTE FROM TBL_DEUDAS WHERE ID = 1"))
    End Sub

    <Fact>
    Public Sub Deuda_nueva_que_falla_al_guardar_una_linea_se_guarda_una_sola_vez()
        SQL_QUERY("INSERT INTO TBL_CLIENTES (CODIGO, NOMBRE, ELIMINADO) VALUES ('00001', 'EVA', 0)")
        Dim RELOJ = ContestarMensajes()
        AlAbrir(Of FRM_IMPAGADOS_DETALLE)(Sub(D)
                                              D.TXT_CONCEPTO.Text = "GAFAS"
                                              D.GRID_LINEAS.Rows.Add(Nothing, "0", "", "GAFAS", "1", "50,00 €", "IVA 21%", "0", "1")
                                              ' Editing the quantity cell and ending the edit
                                              ' makes the form recompute the line, which gives the
                                              ' debt amount of 50 checked below.
                                              D.GRID_LINEAS.CurrentCell = D.GRID_LINEAS(4, 0)
                                              D.GRID_LINEAS.BeginEdit(True)
                                              D.GRID_LINEAS.EndEdit()
                                              ' La base de datos no deja guardar las líneas la primera vez.
                                              SQL_QUERY("ALTER TABLE TBL_DEUDAS_LINEAS RENAME TO TBL_FALLO")
                                              ' This save fails on the lines. The save after the
                                              ' table is renamed back must not add a second debt
                                              ' header, so the count stays at 1.
                                              Pulsar(D.CMD_GUARDAR)
                                              SQL_QUERY("ALTER TABLE TBL_FALLO RENAME TO TBL_DEUDAS_LINEAS")
                                              Pulsar(D.CMD_GUARDAR)
                                          End Sub)
        Global.ERP_OPTICAS.My.MyProject.Forms.FRM_IMPAGADOS_DETALLE.Ficha(2, 2)
        RELOJ.Stop()
        Assert.Contains("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA DEUDA ...", MENSAJES)
        Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_DEUDAS"))
        Assert.Equal(50.0, DBL_SCALAR("SELECT IMPORTE FROM TBL_DEUDAS"))
        ' One live line remains after the retry.
        Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_DEUDAS_LINEAS WHERE ELIMINADO = 0"))
    End Sub

    <Fact>
    Public Sub Total_de_caja_de_hoy_por_forma_de_pago()
        ' Today's ticket uses payment method 2 and totals 228,20. The second ticket is dated
        ' yesterday, so CMD_HOY must leave it out.
        SQL_QUERY("INSERT INTO TBL_FACTURAS_CABECERAS (NUMERO, FECHA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO) VALUES ('00000001', DATE(), 1, 2, 2, 0, 0)")
        SQL_QUERY("INSERT INTO TBL_FACTURAS_TOTALES (ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL) VALUES (1, 252.4, 24.2, 190, 38.2, 228.2)")
        ' Una línea al tipo general (IVA 3, antes 18%) y otra al reducido (IVA 4, antes 8%).
        SQL_QUERY("INSERT INTO TBL_FACTURAS_LINEAS (ID_FACTURA, CANTIDAD, PRECIO, IVA, DESCUENTO, ELIMINADO) VALUES (1, 1, 200, 3, 0, 0)")
        SQL_QUERY("INSERT INTO TBL_FACTURAS_LINEAS (ID_FACTURA, CANTIDAD, PRECIO, IVA, DESCUENTO, ELIMINADO) VALUES (1, 1, 28.2, 4, 0, 0)")
        SQL_QUERY("INSERT INTO TBL_FACTURAS_CABECERAS (NUMERO, FECHA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO) VALUES ('00000002', DATE() - 1, 1, 2, 1, 0, 0)")
        SQL_QUERY("INSERT INTO TBL_FACTURAS_TOTALES (ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL) VALUES (2, 10, 0, 10, 0, 10)")
        Dim G = Global.ERP_OPTICAS.My.MyProject.Forms.FRM_GASTOS
        G.Show()
        Movimiento("VENTA MOSTRADOR", "80", True)
        Pulsar(G.CMD_NUEVO)
        Movimiento("LIMPIEZA", "30", False)
        Pulsar(G.CMD_NUEVO)
        G.Dispose()
        ' Both movements are switched to payment method 1.
        SQL_QUERY("UPDATE TBL_GASTOS SET FPAGO = 1")
        Dim C = Global.ERP_OPTICAS.My.MyProject.Forms.FRM_TOTAL_CAJA
        C.Show()
        Pulsar(C.CMD_HOY)
        ' Method 2 shows one ticket for 228,20. Method 1 shows no tickets and two movements
        ' netting 80 − 30 = 50. The total is 228,20 + 50 = 278,20.
        Assert.Equal({"1", "228,20 €", "0", "2", "50,00 €", "278,20 €"}, {C.TXT_CI_VISAS.Text, C.TXT_TI_VISAS.Text, C.TXT_CI_METALICO.Text, C.TXT_CG_METALICO.Text, C.TXT_TG_METALICO.Text, C.TXT_TOTAL.Text})
        ' One ticket plus two movements make three rows.
        Assert.Equal(3, C.GRID_CAJA.Rows.Cast(Of DataGridViewRow).Count(Function(R) Not R.IsNewRow))
        ' CMD_HOY fills TBL_FACTURAS_SUBTOTALES. Its total is a sum of doubles, so it is rounded
        ' to cents before comparing.
        Assert.Equal(278.2, Math.Round(DBL_SCALAR("SELECT TOTAL FROM TBL_FACTURAS_SUBTOTALES"), 2))
        ' TOTAL8 holds the IVA 4 line and TOTAL18 the IVA 3 line. The & operator formats the
        ' doubles with the current culture's decimal comma.
        Assert.Equal("28,2 200", DBL_SCALAR("SELECT TOTAL8 FROM TBL_FACTURAS_SUBTOTALES") & " " & DBL_SCALAR("SELECT TOTAL18 FROM TBL_FACTURAS_SUBTOTALES"))
        C.Dispose()
    End Sub
End Class
