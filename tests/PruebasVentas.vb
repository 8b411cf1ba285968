Imports ERP_OPTICAS

''' <summary>Tickets y facturas, presupuestos: líneas, totales con dos tipos de IVA y descuento, stock.</summary>
Public Class PruebasVentas
    Inherits Programa

    ''' <summary>
    ''' These IDs are set once in the constructor and used as the references in every test's lines.
    ''' </summary>
    Private ReadOnly LID_CLIENTE As Long
    Private ReadOnly LID_GAFAS As Long
    Private ReadOnly LID_LIQUIDO As Long

    Public Sub New()
        ' Each test starts with one client and two references: G1 costs 121 with IVA code 3 and
        ' stock 10, and L1 costs 10.4 with IVA code 2 and stock 5.
        SQL_QUERY("INSERT INTO TBL_CLIENTES (CODIGO, NOMBRE, APELLIDOS, ELIMINADO) VALUES ('00001', 'ANA', 'SOL', 0)")
        LID_CLIENTE = LNG_SCALAR("SELECT MAX(ID) FROM TBL_CLIENTES")
        SQL_QUERY("INSERT INTO TBL_REFERENCIAS (CODIGO, DESCRIPCION, IVA, MARCA, PVP, STOCK, ELIMINADO) VALUES ('G1', 'GAFAS', 3, 'RAY', 121, 10, 0)")
        LID_GAFAS = LNG_SCALAR("SELECT MAX(ID) FROM TBL_REFERENCIAS")
        SQL_QUERY("INSERT INTO TBL_REFERENCIAS (CODIGO, DESCRIPCION, IVA, MARCA, PVP, STOCK, ELIMINADO) VALUES ('L1', 'LIQUIDO', 2, 'ACME', 10.4, 5, 0)")
        LID_LIQUIDO = LNG_SCALAR("SELECT MAX(ID) FROM TBL_REFERENCIAS")
    End Sub

    ''' <summary>2 gafas a 121 € (IVA 21%) con un 10% de descuento y 1 líquido a 10,40 € (IVA 4%).</summary>
    Private Sub Lineas(ByVal GRID As DataGridView)
        ' Columns are the reference ID, code, description, quantity, price text with €, IVA label,
        ' discount percent and a final 1. Prices include VAT: 2 × 121 = 242, the 10% discount
        ' takes 24,20, and the remaining 217,80 splits into a base of 180 and IVA of 37,80.
        GRID.Rows.Add(Nothing, LID_GAFAS.ToString, "G1", "GAFAS", "2", "121,00 €", "IVA 21%", "10", "1")
        ' 10,40 with IVA at 4% splits into a base of 10 and IVA of 0,40.
        GRID.Rows.Add(Nothing, LID_LIQUIDO.ToString, "L1", "LIQUIDO", "1", "10,40 €", "IVA 4%", "0", "1")
    End Sub

    <Fact>
    Public Sub Ticket_con_dos_tipos_de_IVA_guarda_totales_baja_stock_y_da_factura()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        Dim RELOJ = ContestarMensajes()
        AlAbrir(Of FRM_FACTURAS_DETALLE)(Sub(D)
                                             D.RD_TARJETA.Checked = True
                                             Lineas(D.GRID_LINEAS)
                                             Pulsar(D.CMD_GUARDAR)
                                         End Sub)
        ' A first argument of 2 opens a new record (here a ticket for LID_CLIENTE), and the action
        ' registered above runs when the form opens.
        F.FRM_FACTURAS_DETALLE.Ficha(2, LID_CLIENTE)
        Assert.Equal("", String.Join("|", MENSAJES))
        Dim LID As Long = LNG_SCALAR("SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE TIPO = 2")
        Assert.Equal("00000001", STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID))
        Assert.Equal(LID_CLIENTE, LNG_SCALAR("SELECT CLIENTE FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID))
        ' Choosing card payment stores FPAGO 2.
        Assert.Equal(2L, LNG_SCALAR("SELECT FPAGO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID))
        ' The figures are SUMA, DTO, BASE_IMP, IVA and TOTAL: 242 + 10,40 = 252,40; discount
        ' 24,20; base 180 + 10 = 190; IVA 37,80 + 0,40 = 38,20; total 228,20.
        Assert.Equal("252,40 24,20 190,00 38,20 228,20", Totales("TBL_FACTURAS_TOTALES", "ID_FACTURA", LID))
        Assert.Equal(2L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_LINEAS WHERE ID_FACTURA = " & LID))
        ' Stock drops by the quantities sold: 10 − 2 = 8 and 5 − 1 = 4.
        Assert.Equal(8L, LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LID_GAFAS))
        Assert.Equal(4L, LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LID_LIQUIDO))

        ' Factura a partir del ticket: número de la serie de facturas, mismos totales.
        AlAbrir(Of FRM_FACTURAS_DETALLE)(Sub(D)
                                             Pulsar(D.CMD_CREAR_FACTURA)
                                             Pulsar(D.CMD_SALIR)
                                         End Sub)
        ' A first argument of 1 opens the existing record with that ID.
        F.FRM_FACTURAS_DETALLE.Ficha(1, LID)
        RELOJ.Stop()
        Assert.Equal({"FACTURA CREADA CORRECTAMENTE A PARTIR DEL TICKET"}, MENSAJES)
        Dim LID_FACTURA As Long = LNG_SCALAR("SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE TIPO = 1")
        ' Invoices are numbered in their own series, so the first invoice is also 00000001.
        Assert.Equal("00000001", STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_FACTURA))
        Assert.Equal("252,40 24,20 190,00 38,20 228,20", Totales("TBL_FACTURAS_TOTALES", "ID_FACTURA", LID_FACTURA))
    End Sub

    <Fact>
    Public Sub Imprimir_o_facturar_un_ticket_nuevo_y_luego_guardar_no_lo_duplica()
        ' Direct printing is switched on for this test and switched off again in Finally.
        SaveSetting("ERP_OPTICAS", "CONFIG", "IMPRESION_DIRECTA", 1)
        ' The flag starts True, so the assertion below only passes if the handler actually read a
        ' disabled button.
        Dim FACTURA_DE_FACTURA As Boolean = True
        Dim RELOJ = ContestarMensajes()
        Try
            AlAbrir(Of FRM_FACTURAS_DETALLE)(Sub(D)
                                                 Lineas(D.GRID_LINEAS)
                                                 Pulsar(D.CMD_IMPRIMIR)
                                                 ' Printing twice and then saving must keep reusing
                                                 ' the ticket that the first print stored, rather
                                                 ' than adding rows.
                                                 Pulsar(D.CMD_IMPRIMIR)
                                                 Pulsar(D.CMD_GUARDAR)
                                             End Sub)
            Global.ERP_OPTICAS.My.MyProject.Forms.FRM_FACTURAS_DETALLE.Ficha(2, LID_CLIENTE)
            AlAbrir(Of FRM_FACTURAS_DETALLE)(Sub(D)
                                                 Lineas(D.GRID_LINEAS)
                                                 ' Editar la cantidad recalcula los totales y habilita Crear factura.
                                                 D.GRID_LINEAS.CurrentCell = D.GRID_LINEAS(4, 0)
                                                 D.GRID_LINEAS.BeginEdit(True)
                                                 D.GRID_LINEAS.EndEdit()
                                                 Pulsar(D.CMD_CREAR_FACTURA)
                                                 ' After an invoice is made from the ticket, the
                                                 ' button is disabled, so no second invoice can be
                                                 ' created from it.
                                                 FACTURA_DE_FACTURA = D.CMD_CREAR_FACTURA.Enabled
                                                 Pulsar(D.CMD_GUARDAR)
                                             End Sub)
            Global.ERP_OPTICAS.My.MyProject.Forms.FRM_FACTURAS_DETALLE.Ficha(2, LID_CLIENTE)
        Finally
            RELOJ.Stop()
            SaveSetting("ERP_OPTICAS", "CONFIG", "IMPRESION_DIRECTA", 0)
        End Try
        Assert.Equal({"FACTURA CREADA CORRECTAMENTE A PARTIR DEL TICKET"}, MENSAJES)
        Assert.Equal(2L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_CABECERAS WHERE TIPO = 2"))
        Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_CABECERAS WHERE TIPO = 1"))
        Assert.False(FACTURA_DE_FACTURA)
        ' Stock is 10 − 2 − 2 = 6: each of the two tickets deducted its gafas once, not on every
        ' print or save.
        Assert.Equal(6L, LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LID_GAFAS))
    End Sub

    <Fact>
    Public Sub Presupuesto_guarda_totales_y_da_un_ticket_que_se_abre()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        Dim RELOJ = ContestarMensajes()
        AlAbrir(Of FRM_PRESUPUESTOS_DETALLE)(Sub(D)
                                                 ' The client is chosen in the combo, because the
                                                 ' form is opened with client 0.
                                                 D.CMB_CLIENTE.SelectedValue = LID_CLIENTE
                                                 Lineas(D.GRID_LINEAS)
                                                 Pulsar(D.CMD_GUARDAR)
                                                 If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                                             End Sub)
        F.FRM_PRESUPUESTOS_DETALLE.Ficha(2, 0)
        Assert.Equal("", String.Join("|", MENSAJES))
        Dim LID As Long = LNG_SCALAR("SELECT MAX(ID) FROM TBL_PRESUPUESTOS_CABECERAS")
        Assert.Equal("252,40 24,20 190,00 38,20 228,20", Totales("TBL_PRESUPUESTOS_TOTALES", "ID_PRESUPUESTO", LID))

        Dim NUMERO_TICKET As String = ""
        ' The inner action runs on the ticket form that CMD_CREAR_TICKET opens. It reads the new
        ' number and closes that form.
        AlAbrir(Of FRM_PRESUPUESTOS_DETALLE)(Sub(D)
                                                 AlAbrir(Of FRM_FACTURAS_DETALLE)(Sub(T)
                                                                                      NUMERO_TICKET = T.TXT_NUMERO.Text
                                                                                      Pulsar(T.CMD_SALIR)
                                                                                  End Sub)
                                                 Pulsar(D.CMD_CREAR_TICKET)
                                             End Sub)
        F.FRM_PRESUPUESTOS_DETALLE.Ficha(1, LID)
        RELOJ.Stop()
        Assert.Equal("", String.Join("|", MENSAJES))
        Assert.Equal("00000001", NUMERO_TICKET)
        Dim LID_TICKET As Long = LNG_SCALAR("SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE TIPO = 2")
        Assert.Equal(LID_CLIENTE, LNG_SCALAR("SELECT CLIENTE FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET))
        ' The ticket copies the budget's lines and totals exactly.
        Assert.Equal("252,40 24,20 190,00 38,20 228,20", Totales("TBL_FACTURAS_TOTALES", "ID_FACTURA", LID_TICKET))
        Assert.Equal(2L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_LINEAS WHERE ID_FACTURA = " & LID_TICKET))
    End Sub

    <Fact>
    Public Sub Presupuesto_guardado_tras_fallar_su_ticket_sigue_siendo_el_mismo()
        ' Ticket 00000001 already exists, and budget 1 has one gafas line.
        SQL_QUERY("INSERT INTO TBL_FACTURAS_CABECERAS (NUMERO, FECHA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO) VALUES ('00000001', DATE(), 1, 2, 1, 0, 0)")
        SQL_QUERY("INSERT INTO TBL_PRESUPUESTOS_CABECERAS (NUMERO, FECHA, CLIENTE, ELIMINADO) VALUES ('00000001', DATE(), 1, 0)")
        SQL_QUERY("INSERT INTO TBL_PRESUPUESTOS_LINEAS (ID_PRESUPUESTO, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO) VALUES (1, " & LID_GAFAS & ", 'G1', 'GAFAS', 1, 121, 3, 0, 1, 0)")
        Dim RELOJ = ContestarMensajes()
        AlAbrir(Of FRM_PRESUPUESTOS_DETALLE)(Sub(D)
                                                 ' La base de datos no deja copiar las líneas al ticket.
                                                 SQL_QUERY("ALTER TABLE TBL_FACTURAS_LINEAS RENAME TO TBL_FALLO")
                                                 Pulsar(D.CMD_CREAR_TICKET)
                                                 SQL_QUERY("ALTER TABLE TBL_FALLO RENAME TO TBL_FACTURAS_LINEAS")
                                                 ' After the failed ticket, the same budget is saved
                                                 ' with a new client.
                                                 D.CMB_CLIENTE.SelectedValue = LID_CLIENTE
                                                 Pulsar(D.CMD_GUARDAR)
                                                 If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                                             End Sub)
        Global.ERP_OPTICAS.My.MyProject.Forms.FRM_PRESUPUESTOS_DETALLE.Ficha(1, 1)
        RELOJ.Stop()
        Assert.Contains("ERROR GUARDANDO EL TICKET A PARTIR DEL PRESUPUESTO", MENSAJES)
        ' The changes land on budget ID 1, and only one live line remains, so the failure neither
        ' duplicated nor lost lines.
        Assert.Equal(LID_CLIENTE, LNG_SCALAR("SELECT CLIENTE FROM TBL_PRESUPUESTOS_CABECERAS WHERE ID = 1"))
        Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_PRESUPUESTOS_LINEAS WHERE ELIMINADO = 0"))
    End Sub

    <Fact>
    Public Sub Lista_por_tipo_y_busqueda_y_solo_el_ultimo_ticket_se_borra()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        SQL_QUERY("INSERT INTO TBL_CLIENTES (CODIGO, NOMBRE, ELIMINADO) VALUES ('00002', 'LUIS', 0)")
        ' The rows are ticket 1 for ANA, ticket 2 for LUIS and invoice 1 for ANA. Each has totals
        ' of 242 and one line of 2 gafas.
        For Each FILA In {"'00000001', 2, " & LID_CLIENTE, "'00000002', 2, " & LNG_SCALAR("SELECT MAX(ID) FROM TBL_CLIENTES"), "'00000001', 1, " & LID_CLIENTE}
            SQL_QUERY("INSERT INTO TBL_FACTURAS_CABECERAS (NUMERO, TIPO, CLIENTE, FECHA, HORA, FPAGO, DEUDA, ELIMINADO) VALUES (" & FILA & ", DATE(), #10:00:00#, 1, 0, 0)")
            Dim LID As Long = LNG_SCALAR("SELECT MAX(ID) FROM TBL_FACTURAS_CABECERAS")
            SQL_QUERY("INSERT INTO TBL_FACTURAS_TOTALES (ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL) VALUES (" & LID & ", 242, 0, 200, 42, 242)")
            SQL_QUERY("INSERT INTO TBL_FACTURAS_LINEAS (ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO) VALUES (" & LID & ", " & LID_GAFAS & ", 'G1', 'GAFAS', 2, 121, 3, 0, 1, 0)")
        Next
        Dim L = F.FRM_FACTURAS
        L.Show()
        ' The list codes carry T for tickets and F for invoices; they are sorted here, and the
        ' grid's new row is skipped.
        Dim Codigos = Function() L.GRID_FACTURAS.Rows.Cast(Of DataGridViewRow).Where(Function(R) Not R.IsNewRow).Select(Function(R) CStr(R.Cells("CODIGO").Value)).OrderBy(Function(C) C).ToList
        Assert.Equal({"T00000001", "T00000002"}, Codigos())
        ' Changing the search text refilters the list by client name without pressing a button.
        L.TXT_BUSCAR.Text = "LUIS"
        Assert.Equal({"T00000002"}, Codigos())
        L.TXT_BUSCAR.Text = ""
        L.RD_FACTURA.Checked = True
        Assert.Equal({"F00000001"}, Codigos())
        L.Dispose()

        ' El primer ticket no es el último: se ofrece un ticket en negativo, que devuelve el stock.
        Dim RELOJ = ContestarMensajes(DialogResult.Yes)
        AlAbrir(Of FRM_FACTURAS_DETALLE)(Sub(D)
                                             Pulsar(D.CMD_ELIMINAR)
                                             Pulsar(D.CMD_SALIR)
                                         End Sub)
        ' Ticket ID 1 is not the last one, so Yes creates negative ticket 00000003 with a total of
        ' −242 and returns its 2 gafas: 10 + 2 = 12.
        F.FRM_FACTURAS_DETALLE.Ficha(1, 1)
        Assert.Equal(-242.0, DBL_SCALAR("SELECT TOTAL FROM TBL_FACTURAS_TOTALES WHERE ID_FACTURA = (SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE NUMERO = '00000003')"))
        Assert.Equal(12L, LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LID_GAFAS))
        ' El último sí se borra, y su stock vuelve.
        AlAbrir(Of FRM_FACTURAS_DETALLE)(Sub(D) Pulsar(D.CMD_ELIMINAR))
        F.FRM_FACTURAS_DETALLE.Ficha(1, LNG_SCALAR("SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE NUMERO = '00000003'"))
        RELOJ.Stop()
        Assert.Equal({"SOLO SE PUEDE ELIMINAR LA ULTIMA FACTURA/TICKET. ¿DESEA CREAR UNA FACTURA/TICKET EN NEGATIVO?", "SE VA A ELIMINAR LA FACTURA. ¿ESTA SEGURO?"}, MENSAJES)
        Assert.Equal(1L, LNG_SCALAR("SELECT ELIMINADO FROM TBL_FACTURAS_CABECERAS WHERE NUMERO = '00000003'"))
        ' The deleted ticket is marked ELIMINADO 1, and its −2 is reversed, so stock goes back to
        ' 12 − 2 = 10.
        Assert.Equal(10L, LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LID_GAFAS))
    End Sub

    <Fact>
    Public Sub Ticket_al_cliente_de_paso()
        Dim RELOJ = ContestarMensajes()
        AlAbrir(Of FRM_FACTURAS_DETALLE)(Sub(D)
                                             ' The walk-in button replaces the client passed to
                                             ' Ficha. The single ticket row then stores CLIENTE 1,
                                             ' which is why the query needs no filter.
                                             Pulsar(D.CMD_CLIENTE_DEPASO)
                                             Lineas(D.GRID_LINEAS)
                                             Pulsar(D.CMD_GUARDAR)
                                             If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                                         End Sub)
        Global.ERP_OPTICAS.My.MyProject.Forms.FRM_FACTURAS_DETALLE.Ficha(2, LID_CLIENTE)
        RELOJ.Stop()
        Assert.Equal("", String.Join("|", MENSAJES))
        Assert.Equal(1L, LNG_SCALAR("SELECT CLIENTE FROM TBL_FACTURAS_CABECERAS"))
    End Sub
End Class
