Imports ERP_OPTICAS

''' <summary>Clientes (FRM_CLIENTES_DETALLE) y la pantalla de inicio que los muestra.</summary>
Public Class PruebasClientes
    Inherits Programa

    <Fact>
    Public Sub Guardar_cliente_lo_muestra_en_FRM_PRINCIPAL()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        ' The action is registered before Ficha because Ficha blocks while the card is shown
        ' modally. The 50 ms timer from AlAbrir then fires inside that modal loop, finds the
        ' visible card, and fills and saves it.
        AlAbrir(Of FRM_CLIENTES_DETALLE)(Sub(D)
                                             D.TXT_NOMBRE.Text = "ANA"
                                             ' The apostrophe in the surname checks that saving
                                             ' still works when a value holds a SQL quote.
                                             D.TXT_APELLIDOS.Text = "GARCÍA D'ORS"
                                             ' The assertion below expects the check letter Z,
                                             ' which the DNI rule gives: 12345678 mod 23 is 14,
                                             ' and position 14 of the DNI letter sequence is Z.
                                             D.TXT_DNI.Text = TRATAR_DNI("12345678")
                                             D.TXT_EMAIL.Text = "ana@correo.example"
                                             Pulsar(D.CMD_GUARDAR)
                                         End Sub)
        ' The tests open a blank card for a new client with 2 and 0, and an existing one with 1
        ' and its ID.
        F.FRM_CLIENTES_DETALLE.Ficha(2, 0)
        Assert.Equal("12345678Z", STR_SCALAR("SELECT DNI FROM TBL_CLIENTES WHERE NOMBRE = 'ANA'"))
        Assert.Equal("00001", STR_SCALAR("SELECT CODIGO FROM TBL_CLIENTES WHERE NOMBRE = 'ANA'"))
        Dim NOMBRES = F.FRM_PRINCIPAL.GRID_CLIENTES.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells("NOMBRE").Value)).ToList
        Assert.Contains("ANA GARCÍA D'ORS", NOMBRES)
    End Sub

    <Fact>
    Public Sub Cliente_sin_nombre_o_con_email_mal_no_se_guarda()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        ' This timer answers both validation boxes with OK, which the action needs so that each
        ' press returns and the next one can run.
        Dim RELOJ = ContestarMensajes()
        AlAbrir(Of FRM_CLIENTES_DETALLE)(Sub(D)
                                             Pulsar(D.CMD_GUARDAR)
                                             D.TXT_NOMBRE.Text = "LUIS"
                                             D.TXT_EMAIL.Text = "luis@correo"
                                             Pulsar(D.CMD_GUARDAR)
                                             ' Neither save succeeds, so CMD_SALIR is what closes
                                             ' the card and lets Ficha return.
                                             Pulsar(D.CMD_SALIR)
                                         End Sub)
        F.FRM_CLIENTES_DETALLE.Ficha(2, 0)
        RELOJ.Stop()
        ' One row is expected although nothing was saved, so the copied BD.MDB is taken to hold
        ' one client already.
        Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_CLIENTES"))
        Assert.Contains("EL CAMPO NOMBRE DE CLIENTE NO PUEDE ESTAR VACÍO ... ", MENSAJES)
        Assert.Contains("EL CAMPO EMAIL ES INCORRECTO", MENSAJES)
    End Sub

    ''' <summary>
    ''' MAX(ID) is returned as the new client's ID, so this expects the inserted row to get the
    ''' highest ID.
    ''' </summary>
    Private Shared Function NuevoCliente() As Long
        SQL_QUERY("INSERT INTO TBL_CLIENTES (CODIGO, NOMBRE, APELLIDOS, ELIMINADO) VALUES ('00001', 'ANA', 'SOL', 0)")
        Return LNG_SCALAR("SELECT MAX(ID) FROM TBL_CLIENTES")
    End Function

    <Fact>
    Public Sub Graduacion_y_lentillas_nuevas_se_listan_en_el_cliente_y_se_editan()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        Dim LID = NuevoCliente()
        Dim RELOJ = ContestarMensajes()
        ' The actions only record into these locals; the assertions run after the last Ficha
        ' returns, outside the timer ticks.
        Dim OPTOMETRIAS = 0, LENTILLAS = 0, RESPONDE = False
        AlAbrir(Of FRM_CLIENTES_DETALLE)(Sub(D)
                                             ' Sin empleado no se guarda; con él, sí.
                                             AlAbrir(Of FRM_CLIENTES_OPTOMETRIA)(Sub(O)
                                                                                     ' The refusal's text is the only message the whole
                                                                                     ' test expects, checked at the end.
                                                                                     O.CMB_EMPLEADO.Text = ""
                                                                                     Pulsar(O.CMD_GUARDAR)
                                                                                     O.CMB_EMPLEADO.Text = "1"
                                                                                     O.TXT_ESFVLI_OPTICA_UD.Text = "-1,25"
                                                                                     ' No exit button is pressed after this save, so the
                                                                                     ' test relies on a successful save closing the
                                                                                     ' graduation form.
                                                                                     Pulsar(O.CMD_GUARDAR)
                                                                                 End Sub)
                                             ' The press blocks in the graduation form's own modal
                                             ' loop, where the action registered just above runs;
                                             ' the next step is registered only once that form has
                                             ' closed.
                                             Pulsar(D.CMD_OPTOMETRIA)
                                             ' Cerrada la graduación, la ficha vuelve a responder.
                                             AlAbrir(Of FRM_CLIENTES_DETALLE)(Sub(D2)
                                                                                  RESPONDE = D2.Enabled
                                                                                  ' Disposing the card ends its modal loop, so the
                                                                                  ' Ficha call that opened it returns.
                                                                                  D2.Dispose()
                                                                              End Sub)
                                         End Sub)
        F.FRM_CLIENTES_DETALLE.Ficha(1, LID)
        AlAbrir(Of FRM_CLIENTES_DETALLE)(Sub(D)
                                             AlAbrir(Of FRM_CLIENTES_lentillas)(Sub(L)
                                                                                    L.CMB_EMPLEADO.Text = "2"
                                                                                    L.TXT_DIAMETRO_UD.Text = "14,2"
                                                                                    Pulsar(L.CMD_GUARDAR)
                                                                                End Sub)
                                             ' Button.PerformClick raises Click only when the
                                             ' button can be selected, so the tab page holding
                                             ' CMD_LENTILLAS is made the selected tab first.
                                             Dim PAGINA = CType(D.CMD_LENTILLAS.Parent, TabPage)
                                             CType(PAGINA.Parent, System.Windows.Forms.TabControl).SelectedTab = PAGINA
                                             Pulsar(D.CMD_LENTILLAS)
                                             Pulsar(D.CMD_SALIR)
                                         End Sub)
        F.FRM_CLIENTES_DETALLE.Ficha(1, LID)
        ' La ficha del cliente lista las dos.
        AlAbrir(Of FRM_CLIENTES_DETALLE)(Sub(D)
                                             ' Each grid is expected to list exactly one row: the
                                             ' graduation and the lenses saved above. The refused
                                             ' first save added none.
                                             OPTOMETRIAS = D.GRID_OPTOMETRIA.Rows.Count
                                             LENTILLAS = D.GRID_LENTILLAS.Rows.Count
                                             Pulsar(D.CMD_SALIR)
                                         End Sub)
        F.FRM_CLIENTES_DETALLE.Ficha(1, LID)
        Dim LID_OPTOMETRIA As Long = LNG_SCALAR("SELECT ID FROM TBL_CLIENTES_OPTOMETRIA WHERE ID_CLIENTE = " & LID)
        AlAbrir(Of FRM_CLIENTES_OPTOMETRIA)(Sub(O)
                                                O.TXT_ESFVLI_OPTICA_UD.Text = "-1,50"
                                                Pulsar(O.CMD_GUARDAR)
                                            End Sub)
        ' Opened on its own with the client and graduation IDs, the form must load the stored
        ' record and save the new value over it.
        F.FRM_CLIENTES_OPTOMETRIA.Ficha(1, LID, LID_OPTOMETRIA)
        RELOJ.Stop()
        ' Exactly one message over the whole test means none of the successful saves shows a box.
        Assert.Equal({"DEBE ESPECIFICAR UN EMPLEADO"}, MENSAJES)
        Assert.Equal("-1,50", STR_SCALAR("SELECT ESFVLI_UD FROM TBL_CLIENTES_OPTOMETRIA WHERE ID = " & LID_OPTOMETRIA))
        Assert.Equal("14,2", STR_SCALAR("SELECT DIAMETRO_UD FROM TBL_CLIENTES_LENTILLAS WHERE ID_CLIENTE = " & LID))
        Assert.Equal(2L, LNG_SCALAR("SELECT EMPLEADO FROM TBL_CLIENTES_LENTILLAS WHERE ID_CLIENTE = " & LID))
        Assert.Equal({1, 1}, {OPTOMETRIAS, LENTILLAS})
        Assert.True(RESPONDE)
    End Sub

    <Fact>
    Public Sub Cita_de_revision_va_al_primer_hueco_del_dietario()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        Dim LID = NuevoCliente()
        Dim DIA = DateAdd(DateInterval.Month, 3, Today)
        ' A 15-minute appointment at 09:00 for employee 1 fills the slot the booking would
        ' otherwise take, so the first gap is 09:00 + 15 minutes = 09:15.
        SQL_QUERY("INSERT INTO TBL_DIETARIO (FECHA, HORA, TIEMPO, DESCRIPCION, EMPLEADO) VALUES (" & SQL_FORMATO(DIA.ToShortDateString, 1) & ", #09:00:00#, 15, 'OCUPADO', 1)")
        Dim RELOJ = ContestarMensajes()
        AlAbrir(Of FRM_CLIENTES_DETALLE)(Sub(D)
                                             ' Pressing before a time is chosen must give the
                                             ' first expected message; the second press books the
                                             ' appointment.
                                             Pulsar(D.CMD_CITA)
                                             D.CBO_TIEMPO.Text = "3 meses"
                                             Pulsar(D.CMD_CITA)
                                             Pulsar(D.CMD_SALIR)
                                         End Sub)
        F.FRM_CLIENTES_DETALLE.Ficha(1, LID)
        RELOJ.Stop()
        Assert.Equal({"DEBE ESCOGER EL TIEMPO DE LA VISITA EN EL DESPLEGABLE", "CITA AGENDADA CORRECTAMENTE PARA EL " & DIA.ToShortDateString & " A LAS: 09:15:00"}, MENSAJES)

        ' El dietario de ese día la muestra en la columna del empleado 1, a las 09:15.
        Dim G = F.FRM_DIETARIO
        G.Show()
        ' Setting the calendar date is what the test relies on to load that day into
        ' GRID_DIETARIO, whose column 0 holds the slot times as text.
        G.MC_CALENDARIO.SetDate(DIA)
        Dim FILA = G.GRID_DIETARIO.Rows.Cast(Of DataGridViewRow).First(Function(R) CStr(R.Cells(0).Value) = "09:15:00")
        Assert.Equal("REVISION DE ANA SOL", CStr(FILA.Cells(1).Value))
        G.Dispose()
    End Sub

    <Fact>
    Public Sub Lista_busca_al_escribir_y_el_cliente_borrado_sale_de_ella()
        For Each NOMBRE In {"ANA", "LUIS", "LUISA"}
            SQL_QUERY("INSERT INTO TBL_CLIENTES (CODIGO, NOMBRE, ELIMINADO) VALUES ('0000', '" & NOMBRE & "', 0)")
        Next
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        Dim L = F.FRM_CLIENTES
        L.Show()
        ' Setting Text is expected to refilter the list at once. LUIS matches LUIS and LUISA, but
        ' neither ANA nor the client already in the copy, which gives 2 rows besides the new-row
        ' placeholder.
        L.TXT_BUSCAR.Text = "LUIS"
        Assert.Equal(2, L.GRID_CLIENTES.Rows.Cast(Of DataGridViewRow).Count(Function(R) Not R.IsNewRow))
        Dim RELOJ = ContestarMensajes(DialogResult.Yes)
        AlAbrir(Of FRM_CLIENTES_DETALLE)(Sub(D) Pulsar(D.CMD_ELIMINAR))
        F.FRM_CLIENTES_DETALLE.Ficha(1, LNG_SCALAR("SELECT ID FROM TBL_CLIENTES WHERE NOMBRE = 'LUISA'"))
        RELOJ.Stop()
        ' A fresh search after the deletion must leave only LUIS, though LUI would also match
        ' LUISA.
        L.TXT_BUSCAR.Text = "LUI"
        Assert.Equal({"LUIS"}, L.GRID_CLIENTES.Rows.Cast(Of DataGridViewRow).Where(Function(R) Not R.IsNewRow).Select(Function(R) CStr(R.Cells("NOMBRE").Value).Trim))
        Assert.DoesNotContain("LUISA", F.FRM_PRINCIPAL.GRID_CLIENTES.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells("NOMBRE").Value).Trim))
        L.Dispose()
    End Sub

    <Fact>
    Public Sub Dietario_guarda_lo_escrito_en_una_celda_y_lo_borra_con_suprimir()
        Dim G = Global.ERP_OPTICAS.My.MyProject.Forms.FRM_DIETARIO
        G.Show()
        G.MC_CALENDARIO.SetDate(Today.AddDays(1))
        ' Rows are time slots with the time as text in column 0; column 2 belongs to employee 2,
        ' as CRITERIO below shows.
        Dim FILA = G.GRID_DIETARIO.Rows.Cast(Of DataGridViewRow).First(Function(R) CStr(R.Cells(0).Value) = "09:30:00").Index
        G.GRID_DIETARIO.CurrentCell = G.GRID_DIETARIO(2, FILA)
        G.GRID_DIETARIO(2, FILA).Value = "GRADUAR A EVA"
        ' Moving the current cell away is where the test expects the typed text to be stored, so
        ' the database is checked only after this move.
        G.GRID_DIETARIO.CurrentCell = G.GRID_DIETARIO(1, FILA + 3)
        Dim CRITERIO = " FROM TBL_DIETARIO WHERE FECHA = " & SQL_FORMATO(Today.AddDays(1).ToShortDateString, 1) & " AND HORA = #09:30:00# AND EMPLEADO = 2"
        Assert.Equal("GRADUAR A EVA", STR_SCALAR("SELECT DESCRIPCION" & CRITERIO))
        Assert.Equal(Drawing.Color.Yellow, G.GRID_DIETARIO(2, FILA).Style.BackColor)
        G.GRID_DIETARIO.CurrentCell = G.GRID_DIETARIO(2, FILA)
        ' OnKeyDown is protected, so it is called by reflection to press Delete on the current
        ' cell, which must remove the row from TBL_DIETARIO.
        GetType(DataGridView).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(G.GRID_DIETARIO, {New KeyEventArgs(Keys.Delete)})
        Assert.Equal(0L, LNG_SCALAR("SELECT COUNT(*)" & CRITERIO))
        G.Dispose()
    End Sub

    <Fact>
    Public Sub Dietario_muestra_las_citas_largas_y_no_las_cambia_al_recorrerlas()
        Dim DIA = Today.AddDays(2)
        Dim G = Global.ERP_OPTICAS.My.MyProject.Forms.FRM_DIETARIO
        G.Show()
        ' Una cita de 45 minutos a las 10:00 y otra de 30 en la última hora del dietario.
        Dim ULTIMA = CStr(G.GRID_DIETARIO(0, G.GRID_DIETARIO.Rows.Count - 1).Value)
        For Each CITA In {"#10:00:00#, 45, 'LENTILLAS A LUIS'", "#" & ULTIMA & "#, 30, 'ULTIMA'"}
            SQL_QUERY("INSERT INTO TBL_DIETARIO (FECHA, HORA, TIEMPO, DESCRIPCION, EMPLEADO) VALUES (" & SQL_FORMATO(DIA.ToShortDateString, 1) & ", " & CITA & ", 1)")
        Next
        Dim RELOJ = ContestarMensajes()
        G.MC_CALENDARIO.SetDate(DIA)
        Dim FILA = G.GRID_DIETARIO.Rows.Cast(Of DataGridViewRow).First(Function(R) CStr(R.Cells(0).Value) = "10:00:00").Index
        ' With 15-minute rows, the 45 minutes from 10:00 fill the rows of 10:00, 10:15 and 10:30,
        ' and the 10:45 row stays empty.
        Assert.Equal({"LENTILLAS A LUIS", "LENTILLAS A LUIS", "LENTILLAS A LUIS", ""}, Enumerable.Range(FILA, 4).Select(Function(N) CStr(G.GRID_DIETARIO(1, N).Value)))
        Assert.Equal("ULTIMA", CStr(G.GRID_DIETARIO(1, G.GRID_DIETARIO.Rows.Count - 1).Value))
        ' Moving within the long appointment and across to the next column must store nothing and
        ' show no box.
        G.GRID_DIETARIO.CurrentCell = G.GRID_DIETARIO(1, FILA)
        G.GRID_DIETARIO.CurrentCell = G.GRID_DIETARIO(1, FILA + 1)
        G.GRID_DIETARIO.CurrentCell = G.GRID_DIETARIO(2, FILA + 1)
        RELOJ.Stop()
        Assert.Equal("", String.Join("|", MENSAJES))
        Assert.Equal(2L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_DIETARIO WHERE FECHA = " & SQL_FORMATO(DIA.ToShortDateString, 1)))
        ' TIEMPO staying 45 shows that walking over the repeated rows did not rewrite the
        ' appointment.
        Assert.Equal(45L, LNG_SCALAR("SELECT TIEMPO FROM TBL_DIETARIO WHERE HORA = #10:00:00#"))
        G.Dispose()
    End Sub
End Class
