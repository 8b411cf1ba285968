Imports ERP_OPTICAS

''' <summary>Proveedores, referencias, pedidos a proveedor y vencimientos.</summary>
Public Class PruebasCompras
    Inherits Programa

    ''' <summary>
    ''' Inserts a live supplier straight into the table, always with code '00001', and returns the
    ''' highest ID in the table. That ID is the row just inserted only while nothing else writes to
    ''' the table between the two statements.
    ''' </summary>
    Private Shared Function NuevoProveedor(ByVal NOMBRE As String) As Long
        SQL_QUERY("INSERT INTO TBL_PROVEEDORES (CODIGO, RAZON_SOCIAL, ELIMINADO) VALUES ('00001', " & SQL_FORMATO(NOMBRE, 6) & ", 0)")
        Return LNG_SCALAR("SELECT MAX(ID) FROM TBL_PROVEEDORES")
    End Function

    <Fact>
    Public Sub Proveedor_se_crea_con_sus_comprobaciones_se_edita_y_se_borra()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        ' Yes is the answer used for the delete confirmation asked further down. The messages
        ' shown are read back from MENSAJES once RELOJ is stopped.
        Dim RELOJ = ContestarMensajes(DialogResult.Yes)
        ' The handler is set up before Ficha opens the form, then runs on it: a save with an empty
        ' name and a save with an email the form rejects are both refused before the third save
        ' stores the supplier, which gives the first two entries of MENSAJES in that order.
        AlAbrir(Of FRM_PROVEEDORES_DETALLE)(Sub(D)
                                                Pulsar(D.CMD_GUARDAR)
                                                D.TXT_RAZON_SOCIAL.Text = "LENTES DEL NORTE"
                                                D.TXT_EMAIL.Text = "ventas@lentes"
                                                Pulsar(D.CMD_GUARDAR)
                                                D.TXT_EMAIL.Text = "ventas@lentes.example"
                                                Pulsar(D.CMD_GUARDAR)
                                            End Sub)
        ' Mode 2 with ID 0 opens a blank supplier. Its new ID is not handed back to the test, so
        ' the saved row is then looked up by name.
        F.FRM_PROVEEDORES_DETALLE.Ficha(2, 0)
        Dim LID As Long = LNG_SCALAR("SELECT ID FROM TBL_PROVEEDORES WHERE RAZON_SOCIAL = 'LENTES DEL NORTE'")
        ' The first supplier created through the form gets code 00001.
        Assert.Equal("00001", STR_SCALAR("SELECT CODIGO FROM TBL_PROVEEDORES WHERE ID = " & LID))
        AlAbrir(Of FRM_PROVEEDORES_DETALLE)(Sub(D)
                                                D.TXT_RAZON_SOCIAL.Text = "LENTES DEL SUR"
                                                Pulsar(D.CMD_GUARDAR)
                                            End Sub)
        ' Mode 1 reopens the stored supplier by ID, so the rename must update that same row rather
        ' than add another one.
        F.FRM_PROVEEDORES_DETALLE.Ficha(1, LID)
        ' Deleting asks for confirmation, which RELOJ answers Yes. That question is the third and
        ' last message expected in MENSAJES.
        AlAbrir(Of FRM_PROVEEDORES_DETALLE)(Sub(D) Pulsar(D.CMD_ELIMINAR))
        F.FRM_PROVEEDORES_DETALLE.Ficha(1, LID)
        RELOJ.Stop()
        Assert.Equal({"EL CAMPO RAZON SOCIAL DEL PROVEEDOR NO PUEDE ESTAR VACÍO ... ", "EL CAMPO EMAIL ES INCORRECTO", "SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?"}, MENSAJES)
        Assert.Equal("LENTES DEL SUR", STR_SCALAR("SELECT RAZON_SOCIAL FROM TBL_PROVEEDORES WHERE ID = " & LID))
        ' Deleting only sets ELIMINADO to 1. The row stays in the table, which is why its name can
        ' still be read above.
        Assert.Equal(1L, LNG_SCALAR("SELECT ELIMINADO FROM TBL_PROVEEDORES WHERE ID = " & LID))
    End Sub

    <Fact>
    Public Sub Referencia_nueva_y_editada_aparece_en_FRM_PRINCIPAL()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        Dim RELOJ = ContestarMensajes()
        ' The first save with no code is refused. The second stores RB3025 with the price typed
        ' using a decimal comma.
        AlAbrir(Of FRM_REFERENCIAS_DETALLE)(Sub(D)
                                                Pulsar(D.CMD_GUARDAR)
                                                D.TXT_CODIGO.Text = "RB3025"
                                                D.TXT_DESCRIPCION.Text = "GAFAS DE SOL"
                                                D.CMB_MARCA.Text = "RAY"
                                                D.TXT_PRECIO_VENTA.Text = "99,90"
                                                D.TXT_STOCK.Text = "3"
                                                Pulsar(D.CMD_GUARDAR)
                                            End Sub)
        F.FRM_REFERENCIAS_DETALLE.Ficha(2, 0)
        Dim LID As Long = LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE CODIGO = 'RB3025'")
        ' No VAT is chosen on the form, yet the stored IVA code is 3.
        Assert.Equal(3L, LNG_SCALAR("SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LID))
        AlAbrir(Of FRM_REFERENCIAS_DETALLE)(Sub(D)
                                                D.TXT_PRECIO_VENTA.Text = "89,90"
                                                Pulsar(D.CMD_GUARDAR)
                                            End Sub)
        F.FRM_REFERENCIAS_DETALLE.Ficha(1, LID)
        RELOJ.Stop()
        ' Only the first message is checked: the refusal caused by the empty code.
        Assert.Equal("EL CAMPO CODIGO DE REFERENCIA NO PUEDE ESTAR VACÍO ... ", MENSAJES.First)
        ' The text '89,90' typed in the form is stored as 89.9, so the form parses it with a comma
        ' as the decimal separator.
        Assert.Equal(89.9, DBL_SCALAR("SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LID))
        ' The main form's grid must list the reference once, with the edited price. Column 1 holds
        ' the code and column 4 the formatted price, so an edit that added a second row or kept
        ' the old price fails here.
        Dim FILAS = F.FRM_PRINCIPAL.GRID_LINEAS.Rows.Cast(Of DataGridViewRow).Where(Function(R) CStr(R.Cells(1).Value) = "RB3025").ToList
        Assert.Single(FILAS)
        Assert.Equal("89,90 €", CStr(FILAS(0).Cells(4).Value))
    End Sub

    <Fact>
    Public Sub Pedido_a_proveedor_guarda_lineas_y_lo_entregado_sube_el_stock()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        Dim LID_PROVEEDOR = NuevoProveedor("LENTES DEL NORTE")
        Dim LID_OPTICAS = NuevoProveedor("OPTICAS DEL SUR")
        ' Reference L1 starts with stock 5, and every stock check below counts from that value.
        SQL_QUERY("INSERT INTO TBL_REFERENCIAS (CODIGO, DESCRIPCION, IVA, MARCA, PVP, STOCK, ELIMINADO) VALUES ('L1', 'LIQUIDO', 2, 'ACME', 10.4, 5, 0)")
        Dim LID_REFERENCIA As Long = LNG_SCALAR("SELECT MAX(ID) FROM TBL_REFERENCIAS")
        Dim RELOJ = ContestarMensajes()
        Dim L = F.FRM_PEDIDOS
        L.Show()
        ' Creates one order per supplier. Each order has one line of L1 with 10 ordered (cell 4)
        ' and 4 delivered (cell 5).
        For Each LID In {LID_PROVEEDOR, LID_OPTICAS}
            AlAbrir(Of FRM_PEDIDOS_DETALLE)(Sub(D)
                                                D.CMB_PROVEEDOR.SelectedValue = LID
                                                D.GRID_LINEAS.Rows.Add(Nothing, LID_REFERENCIA.ToString, "L1", "LIQUIDO", "10", "4")
                                                Pulsar(D.CMD_GUARDAR)
                                                ' Saving may already have closed the form, so SALIR
                                                ' is pressed only while the form is still open.
                                                If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                                            End Sub)
            ' CMD_NUEVO on the list opens the detail form that the handler above fills in and
            ' saves.
            Pulsar(L.CMD_NUEVO)
        Next
        ' The lambda re-reads the grid on every call, skipping the new-row placeholder and sorting
        ' the codes, so it shows the list as it is after a filter.
        Dim Codigos = Function() L.GRID_PEDIDOS.Rows.Cast(Of DataGridViewRow).Where(Function(R) Not R.IsNewRow).Select(Function(R) CStr(R.Cells("CODIGO").Value)).OrderBy(Function(C) C).ToList
        ' Order codes are eight digits long and numbered in the order the orders were saved.
        Assert.Equal({"00000001", "00000002"}, Codigos())
        L.TXT_BUSCAR.Text = "SUR"
        ' Typing in the search box filters the list at once, and only the order for OPTICAS DEL
        ' SUR matches.
        Assert.Equal({"00000002"}, Codigos())
        ' The result is 5 + 4 + 4 = 13: each saved order added its delivered quantity to stock,
        ' not the 10 ordered.
        Assert.Equal(13L, LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA))
        ' Reabierto desde la lista, con todo entregado: el stock sube lo que faltaba.
        AlAbrir(Of FRM_PEDIDOS_DETALLE)(Sub(D)
                                            ' Raising delivered from 4 to 10 must add only the
                                            ' difference to stock: 13 + 6 = 19.
                                            D.GRID_LINEAS.Rows(0).Cells(5).Value = "10"
                                            D.CHK_ENTREGADO.Checked = True
                                            Pulsar(D.CMD_GUARDAR)
                                            If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                                        End Sub)
        ' Row 0 of the filtered list is the OPTICAS DEL SUR order, and that is the order checked
        ' as delivered below.
        DobleClic(L.GRID_PEDIDOS, 0)
        L.Dispose()
        RELOJ.Stop()
        Assert.Equal("", String.Join("|", MENSAJES))
        ' The delivered flag is stored as -1 for true.
        Assert.Equal(-1L, LNG_SCALAR("SELECT ENTREGADO FROM TBL_PEDIDOS_CABECERAS WHERE ID_PROVEEDOR = " & LID_OPTICAS))
        ' Order 1's line keeps its ordered quantity of 10.
        Assert.Equal(10L, LNG_SCALAR("SELECT CANTIDAD FROM TBL_PEDIDOS_LINEAS WHERE CODIGO = 'L1' AND ID_PEDIDO = 1"))
        Assert.Equal(19L, LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA))

        ' Un proveedor nuevo creado desde el pedido aparece en su lista.
        Dim PROVEEDORES As New List(Of String)
        ' Handlers are nested: the supplier form's handler has to be set up before CMD_PROVEEDOR
        ' opens that form from inside the order form.
        AlAbrir(Of FRM_PEDIDOS_DETALLE)(Sub(D)
                                            AlAbrir(Of FRM_PROVEEDORES_DETALLE)(Sub(P)
                                                                                    P.TXT_RAZON_SOCIAL.Text = "MONTURAS SUR"
                                                                                    Pulsar(P.CMD_GUARDAR)
                                                                                End Sub)
                                            Pulsar(D.CMD_PROVEEDOR)
                                            ' The combo items are read after the new supplier is
                                            ' saved, so the combo must have been reloaded to
                                            ' contain it.
                                            PROVEEDORES.AddRange(D.CMB_PROVEEDOR.Items.Cast(Of DataRowView).Select(Function(R) CStr(R("RAZON_SOCIAL"))))
                                            Pulsar(D.CMD_SALIR)
                                        End Sub)
        F.FRM_PEDIDOS_DETALLE.Ficha(2, 0)
        ' The three suppliers are listed sorted by name, including the one created from the order.
        Assert.Equal({"LENTES DEL NORTE", "MONTURAS SUR", "OPTICAS DEL SUR"}, PROVEEDORES)
    End Sub

    <Fact>
    Public Sub Vencimiento_suma_sus_lineas_y_se_marca_pagado()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        Dim LID_PROVEEDOR = NuevoProveedor("LENTES DEL NORTE")
        Dim RELOJ = ContestarMensajes()
        AlAbrir(Of FRM_VENCIMIENTOS_DETALLE)(Sub(D)
                                                 D.TXT_NUMERO.Text = "F-77"
                                                 D.CMB_PROVEEDOR.SelectedValue = LID_PROVEEDOR
                                                 ' Each line gives its base amount, a VAT label and
                                                 ' its total with VAT, all as formatted text.
                                                 D.GRID_LINEAS.Rows.Add(Nothing, "MONTURAS", "100,00 €", "IVA 21%", "121,00 €")
                                                 D.GRID_LINEAS.Rows.Add(Nothing, "LIQUIDOS", "50,00 €", "IVA 4%", "52,00 €")
                                                 Pulsar(D.CMD_GUARDAR)
                                                 If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                                             End Sub)
        F.FRM_VENCIMIENTOS_DETALLE.Ficha(2, 0)
        Dim LID As Long = LNG_SCALAR("SELECT ID FROM TBL_VENCIMIENTOS_CABECERAS WHERE NUMERO = 'F-77'")
        ' The totals come from summing the lines: 121 + 52 = 173 in total and 21 + 2 = 23 in VAT.
        Assert.Equal(173.0, DBL_SCALAR("SELECT TOTAL FROM TBL_VENCIMIENTOS_TOTALES WHERE ID_VENCIMIENTO = " & LID))
        Assert.Equal(23.0, DBL_SCALAR("SELECT IVA FROM TBL_VENCIMIENTOS_TOTALES WHERE ID_VENCIMIENTO = " & LID))
        AlAbrir(Of FRM_VENCIMIENTOS_DETALLE)(Sub(D)
                                                 D.CHK_PAGADO.Checked = True
                                                 Pulsar(D.CMD_GUARDAR)
                                                 If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                                             End Sub)
        F.FRM_VENCIMIENTOS_DETALLE.Ficha(1, LID)
        RELOJ.Stop()
        Assert.Equal("", String.Join("|", MENSAJES))
        ' The paid flag is stored as -1 for true.
        Assert.Equal(-1L, LNG_SCALAR("SELECT PAGADO FROM TBL_VENCIMIENTOS_CABECERAS WHERE ID = " & LID))
        ' Saving again to mark the item paid still leaves exactly two live lines, so the lines are
        ' not stored twice.
        Assert.Equal(2L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_VENCIMIENTOS_LINEAS WHERE ELIMINADO = 0 AND ID_VENCIMIENTO = " & LID))

        ' Su impresión muestra solo ese vencimiento.
        AlAbrir(Of FRM_VENCIMIENTOS_DETALLE)(Sub(D)
                                                 Pulsar(D.CMD_IMPRIMIR)
                                                 If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                                             End Sub)
        F.FRM_VENCIMIENTOS_DETALLE.Ficha(1, LID)
        ' The report view holds only this due item's row.
        Assert.Equal(1, Vista("CS_REPORT_VENCIMIENTOS_RESUMEN").Count)
        F.FRM_REPORTS.Dispose()
    End Sub
End Class
