''' <summary>
''' Edits one purchase order, with its header in TBL_PEDIDOS_CABECERAS and its lines in
''' TBL_PEDIDOS_LINEAS, in a modal dialog, and keeps TBL_REFERENCIAS.STOCK in step with each line's
''' ENTREGADO quantity. Callers enter through Ficha, where INT_ACCION 1 loads an existing order by
''' LID_LOCAL and 2 starts a blank one. That same INT_ACCION later steers GUARDAR between UPDATE and
''' INSERT, and CMD_ELIMINAR between a soft delete and simply closing. Grid edits pass through the
''' EditingControlShowing, KeyPress, CellEndEdit and RowsAdded handlers, which fill the reference id
''' and name, keep quantities to digits and default them to 1 and 0. Saving runs VALIDAR_CONTROLES
''' and then GUARDAR, which adds delivered amounts to stock for new lines, applies the difference
''' for changed lines and subtracts them for lines removed from the grid.
''' </summary>
Public Class FRM_PEDIDOS_DETALLE
    ''' <summary>
    ''' Mode set by Ficha: 1 for an existing order, 2 for a new one. GUARDAR switches it to 1 when a
    ''' new header has been inserted but a line insert failed, so that the header is not inserted
    ''' twice.
    ''' </summary>
    Dim INT_ACCION As Integer
    ''' <summary>
    ''' Order id. For a new order it stays 0 until GUARDAR takes a value from OBTENER_ID just before
    ''' inserting the header.
    ''' </summary>
    Dim LID_LOCAL As Long
    ''' <summary>
    ''' Shared scratch buffer for SQL text. Every method reassigns it before building a command, so
    ''' no query depends on what an earlier one left in it.
    ''' </summary>
    Dim SQL_FORM As String = ""
    ''' <summary>
    ''' Gates GRID_LINEAS_RowsAdded so that rows added while CARGAR_LINEAS fills the grid get no
    ''' defaults. Ficha sets it at once for a new order; the Finally block of CARGAR_LINEAS sets it
    ''' for an existing one.
    ''' </summary>
    Dim BLN_CARGAR_LINEAS As Boolean = False

    Private Sub FRM_PEDIDOS_DETALLE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ASIGNAR_COLOR_FORM(Me)
    End Sub
    ''' <summary>
    ''' The combos are filled before CARGAR runs, because CARGAR sets CMB_PROVEEDOR.SelectedValue
    ''' from the stored ID, and that can only match once LLENAR_COMBO has loaded the suppliers.
    ''' LIMPIAR runs between the two so that a new order starts from today's dates and no supplier.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID

        CARGAR_COMBOS()
        LIMPIAR()

        Select Case sACCION
            Case Is = 1 : CARGAR(LID_LOCAL)
            ' A new order never calls CARGAR_LINEAS, which otherwise raises this flag, so it is
            ' raised here for rows the user types.
            Case Is = 2 : BLN_CARGAR_LINEAS = True : DTP_FECHA.Focus()
        End Select

        ' Blocks the caller until one of the buttons disposes the form.
        ShowDialog()
    End Sub
    Private Sub LIMPIAR()
        ' Both pickers reset to today. CARGAR overwrites them only when the stored dates are not
        ' null.
        DTP_FECHA.Value = Today
        DTP_FECHA_ENTREGA.Value = Today
        CHK_ENTREGADO.Checked = False

        CMB_PROVEEDOR.SelectedValue = 0
        CMB_PROVEEDOR.Text = ""

        ' The grid's trailing new-row placeholder survives Clear, which is why the loops elsewhere
        ' stop at Rows.Count - 2.
        GRID_LINEAS.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Fills the grid's Referencia combo column with the CODIGO of every non-deleted reference, in
    ''' code order, as plain strings. The supplier combo is filled through LLENAR_COMBO, showing
    ''' RAZON_SOCIAL with ID as its value. There is no Try here, so a failure to open or read goes
    ''' back to the caller of Ficha.
    ''' </summary>
    Private Sub CARGAR_COMBOS()
        Dim CMM_FORM As OleDb.OleDbCommand
        Dim CON_FORM As New OleDb.OleDbConnection(STR_CADENA_CONEXION)
        Dim RST_FORM As OleDb.OleDbDataReader

        SQL_FORM = "SELECT * FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 ORDER BY CODIGO"

        CON_FORM.Open()
        CMM_FORM = New OleDb.OleDbCommand(SQL_FORM, CON_FORM)
        RST_FORM = CMM_FORM.ExecuteReader()

        While RST_FORM.Read
            Referencia.Items.Add(RST_FORM.Item("CODIGO").ToString)
        End While

        RST_FORM.Close() : CMM_FORM.Dispose()
        CON_FORM.Dispose()

        LLENAR_COMBO(CMB_PROVEEDOR, "SELECT * FROM TBL_PROVEEDORES WHERE ELIMINADO = 0 ORDER BY RAZON_SOCIAL", "RAZON_SOCIAL", "ID")
    End Sub
    ''' <summary>
    ''' Reads the header by id into the controls. If no row matches, the While body never runs and
    ''' the LIMPIAR defaults stay. The dates go through STR_FORMATO into the pickers' Text.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)
        Dim CMM_FORM As OleDb.OleDbCommand
        Dim CON_FORM As New OleDb.OleDbConnection(STR_CADENA_CONEXION)
        Dim RST_FORM As OleDb.OleDbDataReader

        SQL_FORM = "SELECT * FROM TBL_PEDIDOS_CABECERAS WHERE ID = " & LID

        Try
            CON_FORM.Open()
            CMM_FORM = New OleDb.OleDbCommand(SQL_FORM, CON_FORM)
            RST_FORM = CMM_FORM.ExecuteReader()

            While RST_FORM.Read
                If RST_FORM.Item("FECHA_PEDIDO") IsNot DBNull.Value Then DTP_FECHA.Text = STR_FORMATO(RST_FORM.Item("FECHA_PEDIDO").ToString, 1, 2)
                CMB_PROVEEDOR.SelectedValue = LNG_FILTRO(RST_FORM.Item("ID_PROVEEDOR").ToString.Trim)
                If RST_FORM.Item("FECHA_ULTIMA") IsNot DBNull.Value Then DTP_FECHA_ENTREGA.Text = STR_FORMATO(RST_FORM.Item("FECHA_ULTIMA").ToString, 1, 2)
                ' CBool accepts either "True"/"False" or numeric text such as "-1"/"0". A null
                ' ENTREGADO becomes "" and throws, which lands in the Catch below.
                CHK_ENTREGADO.Checked = CBool(RST_FORM.Item("ENTREGADO").ToString.Trim)
            End While

            RST_FORM.Close() : CMM_FORM.Dispose()

            ' The lines are loaded only after the header reader is closed; CARGAR_LINEAS opens its
            ' own connection. If an exception occurs before this call, the grid stays empty and
            ' BLN_CARGAR_LINEAS stays False.
            CARGAR_LINEAS(LID)

        Catch EX As Exception
            MsgBox("ERROR CARGANDO LOS DATOS", MsgBoxStyle.Exclamation)
        Finally
            CON_FORM.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the grid with the non-deleted lines of one order. The cells go in this order: line ID,
    ''' ID_REFERENCIA, reference code, DESCRIPCION, CANTIDAD, ENTREGADO. GUARDAR and
    ''' VALIDAR_CONTROLES address the cells by these indexes 0 to 5.
    ''' </summary>
    Private Sub CARGAR_LINEAS(ByVal LID As Long)
        Dim CMM_FORM As OleDb.OleDbCommand
        Dim CON_FORM As New OleDb.OleDbConnection(STR_CADENA_CONEXION)
        Dim RST_FORM As OleDb.OleDbDataReader
        Dim STR_REFERENCIA As String

        Try
            CON_FORM.Open()

            SQL_FORM = "SELECT * FROM TBL_PEDIDOS_LINEAS WHERE ELIMINADO = 0 AND ID_PEDIDO = " & LID
            CMM_FORM = New OleDb.OleDbCommand(SQL_FORM, CON_FORM)
            RST_FORM = CMM_FORM.ExecuteReader()

            ' Clearing first means a reload never duplicates rows.
            GRID_LINEAS.Rows.Clear()

            While RST_FORM.Read

                ' The reference's code is shown only when its ELIMINADO value is 0. For a deleted
                ' reference the code cell stays "", while column 1 still keeps its ID_REFERENCIA.
                SQL_FORM = "SELECT ELIMINADO FROM TBL_REFERENCIAS WHERE ID = " & DBL_FILTRO(RST_FORM.Item("ID_REFERENCIA").ToString)
                STR_REFERENCIA = ""
                If LNG_SCALAR(SQL_FORM, "") = 0 Then
                    SQL_FORM = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & DBL_FILTRO(RST_FORM.Item("ID_REFERENCIA").ToString)
                    STR_REFERENCIA = STR_SCALAR(SQL_FORM, "")
                End If

                GRID_LINEAS.Rows.Add(STR_FORMATO(RST_FORM.Item("ID").ToString, 7, 2), _
                                     STR_FORMATO(RST_FORM.Item("ID_REFERENCIA").ToString, 7, 2), _
                                     STR_FORMATO(STR_REFERENCIA, 6, 2), _
                                     STR_FORMATO(RST_FORM.Item("DESCRIPCION").ToString, 6, 2), _
                                     STR_FORMATO(RST_FORM.Item("CANTIDAD").ToString, 7, 2), _
                                     STR_FORMATO(RST_FORM.Item("ENTREGADO").ToString, 7, 2))
            End While

            RST_FORM.Close() : CMM_FORM.Dispose()

        Catch ex As Exception
            MsgBox("ERROR CARGANDO LAS LINEAS DEL PEDIDO", MsgBoxStyle.Exclamation)
            ' Disabling Guardar keeps a partly loaded grid from being saved. GUARDAR in mode 1
            ' treats every line missing from the grid as removed: it subtracts that line's stock
            ' and flags the line deleted.
            CMD_GUARDAR.Enabled = False
        Finally
            CON_FORM.Dispose()
            ' Set in Finally so that rows typed later get their defaults even after a load error.
            BLN_CARGAR_LINEAS = True
        End Try
    End Sub
    ''' <summary>
    ''' Opens the supplier form in new mode with id 0. When its Ficha returns, the combo is reloaded
    ''' so that a newly created supplier can be chosen.
    ''' </summary>
    Private Sub CMD_PROVEEDOR_NUEVO(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_PROVEEDOR.Click
        FRM_PROVEEDORES_DETALLE.Ficha(2, 0)
        LLENAR_COMBO(CMB_PROVEEDOR, "SELECT * FROM TBL_PROVEEDORES WHERE ELIMINADO = 0 ORDER BY RAZON_SOCIAL", "RAZON_SOCIAL", "ID")
    End Sub
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing ends the ShowDialog call in Ficha without saving anything.
        Me.Dispose()
    End Sub
    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' GUARDAR reports its own errors and returns no status, so Dispose follows it whether or
        ' not every step succeeded.
        If VALIDAR_CONTROLES() Then
            GUARDAR()
            Me.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' For a new order, the delete button only discards the form. For an existing one, only a Yes
    ''' answer proceeds: the header is flagged ELIMINADO = 1, then each active line's ENTREGADO is
    ''' subtracted from its reference's stock. The lines themselves keep ELIMINADO = 0.
    ''' </summary>
    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Select Case INT_ACCION
            Case Is = 2
                Me.Dispose()
            Case Is = 1
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
                    SQL_FORM = "UPDATE TBL_PEDIDOS_CABECERAS SET ELIMINADO = 1 " & _
                               " WHERE ID = " & LID_LOCAL
                    If SQL_QUERY(SQL_FORM) Then

                        Dim CMM_FORM As OleDb.OleDbCommand
                        Dim CON_FORM As New OleDb.OleDbConnection(STR_CADENA_CONEXION)
                        Dim RST_FORM As OleDb.OleDbDataReader
                        Dim LNG_PEDIDO As Long
                        Dim LNG_REFERENCIA As Long
                        Dim LNG_STOCK As Long


                        SQL_FORM = "SELECT ID FROM TBL_PEDIDOS_LINEAS WHERE ID_PEDIDO = " & LID_LOCAL & " AND ELIMINADO = 0"
                        Try
                            CON_FORM.Open()
                            CMM_FORM = New OleDb.OleDbCommand(SQL_FORM, CON_FORM)
                            RST_FORM = CMM_FORM.ExecuteReader()

                            While RST_FORM.Read
                                ' Each line's reference and delivered amount are read again by
                                ' line ID. Stock is reread for every line, so two lines on one
                                ' reference subtract in turn. For example, stock 50 with lines
                                ' delivering 8 and 2 ends at 40.
                                LNG_REFERENCIA = LNG_SCALAR("SELECT ID_REFERENCIA FROM TBL_PEDIDOS_LINEAS WHERE ID = " & RST_FORM.Item("ID").ToString, "")
                                LNG_STOCK = LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LNG_REFERENCIA, "")
                                LNG_PEDIDO = LNG_SCALAR("SELECT ENTREGADO FROM TBL_PEDIDOS_LINEAS WHERE ID = " & RST_FORM.Item("ID").ToString, "")
                                SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & (LNG_STOCK - LNG_PEDIDO) & _
                                           " WHERE ID = " & LNG_REFERENCIA & _
                                           " AND MARCA <> 'SERVICIOS'"
                                If Not SQL_QUERY(SQL_FORM) Then
                                    MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                                    ' Leaving here still runs the Finally below, which disposes
                                    ' the connection. The header is already flagged, and the form
                                    ' stays open.
                                    Exit Sub
                                End If
                            End While

                            RST_FORM.Close() : CMM_FORM.Dispose()

                        Catch ex As Exception
                            MsgBox("ERROR CARGANDO EL REGISTRO: " & LID_LOCAL, MsgBoxStyle.Exclamation)
                        Finally
                            CON_FORM.Dispose()
                        End Try

                        ' Reached after the stock loop, even when its Catch has shown an error.
                        Me.Dispose()
                    Else
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Works in two phases. First the header is updated or inserted according to INT_ACCION, and
    ''' any failure stops everything. Then the lines are written with matching stock changes, and
    ''' each failed statement shows a message and returns at once, so earlier statements stay
    ''' applied.
    ''' </summary>
    Private Sub GUARDAR()
        Dim j_IN1 As Integer

        Dim LNG_CANTIDAD As Long
        Dim LNG_CODIGO As Long
        Dim LID_REFERENCIA As Long
        Dim CON_FORM As OleDb.OleDbConnection
        Dim STR_LID As String
        Dim j_IN2 As Integer
        Dim LID_FAC As Long
        Dim LID_REFERENCIA_LOC_NEW As Long
        Dim LNG_STOCK_NEW As Long
        Dim LNG_ORIGINAL As Long
        Dim LNG_ENTREGADO As Long
        Dim CMM_FORM As OleDb.OleDbCommand
        Dim RST_FORM As OleDb.OleDbDataReader
        Dim LID_REFERENCIA_LOC As Long
        Dim LNG_STOCK_LOC As Long
        Dim LNG_PEDIDO_LOC As Long
        Dim LNG_STOCK As Long
        Dim LNG_REFERENCIA As Long
        Dim LNG_PEDIDO As Long

        Select Case INT_ACCION
            Case Is = 1
                SQL_FORM = "UPDATE TBL_PEDIDOS_CABECERAS SET"
                SQL_FORM &= " FECHA_PEDIDO = " & SQL_FORMATO(DTP_FECHA.Text, 1) & ","
                SQL_FORM &= " ID_PROVEEDOR = " & COMBO_FORMATO(CMB_PROVEEDOR) & ","
                ' FECHA_ULTIMA is written as today's date on every save; the value shown in
                ' DTP_FECHA_ENTREGA is not written.
                SQL_FORM &= " FECHA_ULTIMA = " & SQL_FORMATO(Today.ToShortDateString, 1) & ","
                SQL_FORM &= " ENTREGADO = " & BOOL_FORMATO(CHK_ENTREGADO.Checked)
                SQL_FORM &= " WHERE ID = " & LID_LOCAL
                If Not SQL_QUERY(SQL_FORM) Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL PEDIDO ...", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Case Is = 2
                ' LID_LOCAL is taken from OBTENER_ID before the INSERT, and the INSERT itself
                ' names no ID column. The lines below use this value as ID_PEDIDO, so it has to
                ' match the id the new header row receives.
                LID_LOCAL = OBTENER_ID("TBL_PEDIDOS_CABECERAS", "ID", False, "")
                SQL_FORM = " INSERT INTO TBL_PEDIDOS_CABECERAS (FECHA_PEDIDO, ID_PROVEEDOR, FECHA_ULTIMA, ENTREGADO, ELIMINADO)"
                SQL_FORM &= " VALUES ("
                SQL_FORM &= SQL_FORMATO(DTP_FECHA.Text, 1) & ","
                SQL_FORM &= COMBO_FORMATO(CMB_PROVEEDOR) & ","
                SQL_FORM &= SQL_FORMATO(Today.ToShortDateString, 1) & ","
                SQL_FORM &= BOOL_FORMATO(CHK_ENTREGADO.Checked) & ",0)"
                If Not SQL_QUERY(SQL_FORM) Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL PEDIDO ...", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
        End Select

        Select Case INT_ACCION
            Case Is = 2

                ' Count - 2 skips the grid's new-row placeholder. For example, 3 entered lines
                ' give Count 4 and indexes 0 to 2.
                For j_IN1 = 0 To GRID_LINEAS.Rows.Count - 2

                    SQL_FORM = " INSERT INTO TBL_PEDIDOS_LINEAS (ID_PEDIDO, ID_REFERENCIA, CODIGO, DESCRIPCION, CANTIDAD, ENTREGADO, ELIMINADO)"
                    SQL_FORM &= " VALUES ("
                    SQL_FORM &= LID_LOCAL & ","
                    SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(1, j_IN1).Value.ToString, 7) & ","
                    SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(2, j_IN1).Value.ToString, 6) & ","
                    SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(3, j_IN1).Value.ToString, 6) & ","
                    SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(4, j_IN1).Value.ToString, 7) & ","
                    SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(5, j_IN1).Value.ToString, 7) & ",0)"

                    If SQL_QUERY(SQL_FORM) Then

                        ' Column 1 holds the reference ID, which was filled by CellEndEdit or
                        ' VALIDAR_SelectedValueChanged.
                        LID_REFERENCIA = SQL_FORMATO(GRID_LINEAS.Item(1, j_IN1).Value.ToString, 7)
                        LNG_STOCK = LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA, "")
                        LNG_ENTREGADO = CLng(CDbl(SQL_FORMATO(GRID_LINEAS.Item(5, j_IN1).Value.ToString, 7)))
                        ' Only the delivered quantity, not the ordered one, goes into stock. For
                        ' example, stock 10 with 4 delivered becomes 14.
                        SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & (LNG_STOCK + LNG_ENTREGADO) & _
                                   " WHERE ID = " & LID_REFERENCIA & _
                                   " AND MARCA <> 'SERVICIOS'"
                        If Not SQL_QUERY(SQL_FORM) Then
                            MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    Else
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PEDIDO ...", MsgBoxStyle.Exclamation)
                        INT_ACCION = 1 'LA CABECERA YA ESTA GUARDADA: AL VOLVER A GUARDAR SE ACTUALIZA
                        Exit Sub
                    End If
                Next
            Case Is = 1
                STR_LID = "" 'necesito generar una lista de todos los codigos de factura de esta factura que hemos actualizado

                For j_IN2 = 0 To GRID_LINEAS.Rows.Count - 2

                    ' A row the user added has Nothing in column 0, which converts to 0 in a Long.
                    ' The COUNT below then sends that row to the insert branch.
                    LID_FAC = GRID_LINEAS.Rows(j_IN2).Cells.Item(0).Value

                    ' An id counts as an existing line only if it also belongs to this order.
                    If LNG_SCALAR("SELECT COUNT(*) FROM TBL_PEDIDOS_LINEAS WHERE ID = " & LID_FAC & " AND ID_PEDIDO = " & LID_LOCAL, "") > 0 Then
                        'aqui hay que actualizar
                        LID_REFERENCIA_LOC = LNG_SCALAR("SELECT ID_REFERENCIA FROM TBL_PEDIDOS_LINEAS WHERE ID = " & LID_FAC, "")
                        LID_REFERENCIA_LOC_NEW = SQL_FORMATO(GRID_LINEAS.Item(1, j_IN2).Value.ToString, 7)
                        ' Both stock values and the line's stored ENTREGADO are read before any
                        ' UPDATE, so the arithmetic below uses the values as they were before this
                        ' save.
                        LNG_STOCK_LOC = LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA_LOC, "")
                        LNG_STOCK_NEW = LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA_LOC_NEW, "")
                        LNG_PEDIDO_LOC = LNG_SCALAR("SELECT ENTREGADO FROM TBL_PEDIDOS_LINEAS WHERE ID = " & LID_FAC, "")
                        LNG_ENTREGADO = CLng(CDbl(SQL_FORMATO(GRID_LINEAS.Item(5, j_IN2).Value.ToString, 7)))
                        ' When the line moved to another reference, the old reference loses the
                        ' old delivered amount and the new one gains the new amount. For example,
                        ' A with stock 20 and 5 delivered becomes 15, and B with stock 7 and 3 now
                        ' delivered becomes 10.
                        If LID_REFERENCIA_LOC <> LID_REFERENCIA_LOC_NEW Then
                            SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & (LNG_STOCK_LOC - LNG_PEDIDO_LOC) & _
                                                                           " WHERE ID = " & LID_REFERENCIA_LOC & _
                                                                           " AND MARCA <> 'SERVICIOS'"
                            If SQL_QUERY(SQL_FORM) Then
                                SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & (LNG_STOCK_NEW + LNG_ENTREGADO) & _
                                       " WHERE ID = " & LID_REFERENCIA_LOC_NEW & _
                                       " AND MARCA <> 'SERVICIOS'"
                                If Not SQL_QUERY(SQL_FORM) Then
                                    MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                                    Exit Sub
                                End If
                            Else
                                MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                                Exit Sub
                            End If
                        Else
                            If LNG_PEDIDO_LOC <> LNG_ENTREGADO Then
                                ' With the same reference, only the difference is applied. For
                                ' example, stock 30 with delivered going from 4 to 6 becomes 32.
                                ' An unchanged quantity skips the UPDATE.
                                SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & (LNG_STOCK_NEW + (LNG_ENTREGADO - LNG_PEDIDO_LOC)) & _
                                                                           " WHERE ID = " & LID_REFERENCIA_LOC_NEW & _
                                                                           " AND MARCA <> 'SERVICIOS'"
                                If Not SQL_QUERY(SQL_FORM) Then
                                    MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                                    Exit Sub
                                End If
                            End If
                        End If

                        ' The line row is overwritten only after the stock step, because that step
                        ' needed the old ENTREGADO stored in it.
                        SQL_FORM = " UPDATE TBL_PEDIDOS_LINEAS SET"
                        SQL_FORM &= " ID_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS.Item(1, j_IN2).Value.ToString, 7) & ","
                        SQL_FORM &= " CODIGO = " & SQL_FORMATO(GRID_LINEAS.Item(2, j_IN2).Value.ToString, 6) & ","
                        SQL_FORM &= " DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(3, j_IN2).Value.ToString, 6) & ","
                        SQL_FORM &= " CANTIDAD = " & SQL_FORMATO(GRID_LINEAS.Item(4, j_IN2).Value.ToString, 7) & ","
                        SQL_FORM &= " ENTREGADO = " & SQL_FORMATO(GRID_LINEAS.Item(5, j_IN2).Value.ToString, 7)
                        SQL_FORM &= " WHERE ID = " & LID_FAC
                        If Not SQL_QUERY(SQL_FORM) Then
                            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PEDIDO ...", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If

                    Else
                        'hay que insertar
                        LID_FAC = OBTENER_ID("TBL_PEDIDOS_LINEAS", "ID", False, "")
                        SQL_FORM = " INSERT INTO TBL_PEDIDOS_LINEAS (ID_PEDIDO, ID_REFERENCIA, CODIGO, DESCRIPCION, CANTIDAD, ENTREGADO, ELIMINADO)"
                        SQL_FORM &= " VALUES ("
                        SQL_FORM &= LID_LOCAL & ","
                        SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(1, j_IN2).Value.ToString, 7) & ","
                        SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(2, j_IN2).Value.ToString, 6) & ","
                        SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(3, j_IN2).Value.ToString, 6) & ","
                        SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(4, j_IN2).Value.ToString, 7) & ","
                        SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(5, j_IN2).Value.ToString, 7) & ",0)"
                        If SQL_QUERY(SQL_FORM) Then
                            LNG_CODIGO = SQL_FORMATO(GRID_LINEAS.Item(1, j_IN2).Value.ToString, 7)
                            LNG_ORIGINAL = LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LNG_CODIGO, "")
                            LNG_CANTIDAD = CLng(CDbl(SQL_FORMATO(GRID_LINEAS.Item(5, j_IN2).Value.ToString, 7)))
                            SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & (LNG_ORIGINAL + LNG_CANTIDAD) & _
                                       " WHERE ID = " & LNG_CODIGO & _
                                       " AND MARCA <> 'SERVICIOS'"
                            If Not SQL_QUERY(SQL_FORM) Then
                                MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                                Exit Sub
                            End If
                        Else
                            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PEDIDO ...", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    End If
                    STR_LID &= LID_FAC.ToString & ","
                Next

                ' Drops the trailing comma, so "12,15," becomes "12,15". VALIDAR_CONTROLES refuses
                ' an empty grid, so at least one id is present; on an empty string, Substring
                ' would throw.
                STR_LID = STR_LID.Substring(0, Len(STR_LID) - 1)

                ' Finds the lines of this order that are still active but no longer in the grid,
                ' and reverses their delivered stock, using the same per-line arithmetic as
                ' CMD_ELIMINAR_Click.
                SQL_FORM = "SELECT ID FROM TBL_PEDIDOS_LINEAS WHERE ID_PEDIDO = " & LID_LOCAL & _
                           " AND ID NOT IN (" & STR_LID & ") AND ELIMINADO = 0"
                CON_FORM = New OleDb.OleDbConnection(STR_CADENA_CONEXION)
                Try
                    CON_FORM.Open()
                    CMM_FORM = New OleDb.OleDbCommand(SQL_FORM, CON_FORM)
                    RST_FORM = CMM_FORM.ExecuteReader()

                    While RST_FORM.Read
                        LNG_REFERENCIA = LNG_SCALAR("SELECT ID_REFERENCIA FROM TBL_PEDIDOS_LINEAS WHERE ID = " & RST_FORM.Item("ID").ToString, "")
                        LNG_STOCK = LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LNG_REFERENCIA, "")
                        LNG_PEDIDO = LNG_SCALAR("SELECT ENTREGADO FROM TBL_PEDIDOS_LINEAS WHERE ID = " & RST_FORM.Item("ID").ToString, "")
                        SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & (LNG_STOCK - LNG_PEDIDO) & _
                                   " WHERE ID = " & LNG_REFERENCIA & _
                                   " AND MARCA <> 'SERVICIOS'"
                        If Not SQL_QUERY(SQL_FORM) Then
                            MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    End While

                    RST_FORM.Close() : CMM_FORM.Dispose()

                Catch ex As Exception
                    ' A failure here only shows a message; the deletion flag below is still
                    ' applied.
                    MsgBox("ERROR CARGANDO EL REGISTRO: " & LID_LOCAL, MsgBoxStyle.Exclamation)
                Finally
                    CON_FORM.Dispose()
                End Try

                ' This must run after the SELECT above, which keeps only ELIMINADO = 0 rows;
                ' flagging first would hide the removed lines from the stock reversal. Lines
                ' already deleted are simply flagged again.
                SQL_FORM = "UPDATE TBL_PEDIDOS_LINEAS SET ELIMINADO = 1" & _
                           " WHERE ID_PEDIDO = " & LID_LOCAL & _
                           " AND ID NOT IN (" & STR_LID & ")"

                If Not SQL_QUERY(SQL_FORM) Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PEDIDO ...", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
        End Select

    End Sub
    ''' <summary>
    ''' EndEdit commits a cell still being edited, which also fires CellEndEdit, so the checks and
    ''' GUARDAR see its value. RowCount - 1 = 0 means only the new-row placeholder is present.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        Dim j_IN1 As Integer

        GRID_LINEAS.EndEdit()

        If COMBO_FORMATO(CMB_PROVEEDOR) = 0 Then
            MsgBox("EL CAMPO PROVEEDOR NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            CMB_PROVEEDOR.Focus()
            Return False
        End If
        If GRID_LINEAS.RowCount - 1 = 0 Then
            MsgBox("DEBE INTRODUCIR LINEAS EN LA FACTURA PARA PODER GUARDARLA... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            GRID_LINEAS.Focus()
            Return False
        End If


        For j_IN1 = 0 To GRID_LINEAS.Rows.Count - 2
            ' Nothing cells get defaults, with quantity set to "1", because GUARDAR calls
            ' Value.ToString on columns 1 to 5 and would fail on Nothing.
            If GRID_LINEAS.Rows(j_IN1).Cells.Item(1).Value Is Nothing Then GRID_LINEAS.Rows(j_IN1).Cells.Item(1).Value = ""
            If GRID_LINEAS.Rows(j_IN1).Cells.Item(2).Value Is Nothing Then GRID_LINEAS.Rows(j_IN1).Cells.Item(2).Value = ""
            If GRID_LINEAS.Rows(j_IN1).Cells.Item(4).Value Is Nothing Then GRID_LINEAS.Rows(j_IN1).Cells.Item(4).Value = "1"
            If GRID_LINEAS.Rows(j_IN1).Cells.Item(5).Value Is Nothing Then GRID_LINEAS.Rows(j_IN1).Cells.Item(5).Value = ""

            ' Under late binding, a Nothing description also compares equal to "", so a missing
            ' description blocks the save too.
            If GRID_LINEAS.Rows(j_IN1).Cells.Item(3).Value = "" Then
                MsgBox("SE HAN ENCONTRADO LINEAS CON LA DESCRIPCION DE LA REFERENCIA EN BLANCO, DEBE CORREGIRLAS" & _
                       " ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False
            End If
        Next

        Return True
    End Function
    ''' <summary>
    ''' Applies the per-column rules to the current cell. RowValidated calls this again, so the
    ''' rules also run when the user leaves a row.
    ''' </summary>
    Private Sub GRID_LINEAS_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit
        Dim LID_CODIGO As Long

        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
            Dim CODIGO As String = GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value
            If CODIGO Is Nothing Then Exit Sub
            ' The code is matched case-insensitively through UCASE. A result of 0 leaves the id
            ' cell at 0 and clears the code.
            LID_CODIGO = LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE UCASE(CODIGO) = " & SQL_FORMATO(CODIGO, 6), "").ToString.ToUpper
            GRID_LINEAS.Item("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LID_CODIGO
            If LID_CODIGO = 0 Then
                GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value = ""
            Else
                ' The description is filled from the reference only when empty, so text the user
                ' typed into Nombre is kept.
                If GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR("SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_CODIGO, "")
            End If
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            ' An empty quantity, "0" or "00" is reset to 1.
            If GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "" Or _
                GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "0" Or _
                GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "00" Then
                GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            End If
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Then
            If GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value = "" Or _
               GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value = "0" Then
                GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value = "0"

            End If
            ' Delivered may not exceed ordered. For example, cantidad 5 with entregado 7 is set
            ' back to 5. Empty text was already replaced with "0", so CLng does not receive "".
            If CLng(GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value) > CLng(GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value) Then
                MsgBox("La cantidad entregada no puede ser superior a la cantidad pedida")
                GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value = GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' The grid reuses its editing controls, so each handler is removed before it is added;
    ''' otherwise it would run once more for every edit.
    ''' </summary>
    Private Sub GRID_LINEAS_EDITINGCONTROLSHOWING(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
                                                  Handles GRID_LINEAS.EditingControlShowing
        If TypeOf e.Control Is TextBox Then

            Dim TB As TextBox = CType(e.Control, TextBox)

            RemoveHandler TB.KeyPress, AddressOf VALIDAR_KEYPRESS
            AddHandler TB.KeyPress, AddressOf VALIDAR_KEYPRESS

        End If

        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then

            Dim cboAdjustmentType As DataGridViewComboBoxEditingControl = CType(e.Control, DataGridViewComboBoxEditingControl)

            ' In the code column, the dropdown style lets the user type a code with suggestions as
            ' well as pick one; CellEndEdit then resolves the typed text.
            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                ' These two lines of code below set various properties of the drop down based on the column index of the GridView.
                cboAdjustmentType.DropDownStyle = ComboBoxStyle.DropDown
                cboAdjustmentType.AutoCompleteMode = AutoCompleteMode.Suggest
            End If

            RemoveHandler cboAdjustmentType.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged
            AddHandler cboAdjustmentType.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged
        End If
    End Sub
    Private Sub VALIDAR_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Below code gets the currently selected value from the combo box and shows it in the grid cell.
        Dim cmbBox As ComboBox = CType(sender, ComboBox)

        ' Picking a code from the list fills the id, code and description and resets the quantity
        ' to 1 and delivered to 0. Unlike CellEndEdit, this lookup compares CODIGO exactly.
        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
            If cmbBox.SelectedIndex < 0 Then Exit Sub
            Dim CODIGO As String = cmbBox.Items(cmbBox.SelectedIndex).ToString
            Dim LID_CODIGO As Long = LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE CODIGO = " & SQL_FORMATO(CODIGO, 6), "")
            GRID_LINEAS.Item("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LID_CODIGO
            GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value = CODIGO
            GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR("SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_CODIGO, "")
            GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value = "0"
        End If
    End Sub
    Private Sub VALIDAR_KEYPRESS(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' In the quantity columns, any key other than a digit or Backspace is replaced by ChrW(0),
        ' so it is discarded. This keeps the text to whole numbers for the CLng calls in
        ' CellEndEdit.
        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Or GRID_LINEAS.CurrentCell.ColumnIndex = 5 Then
            If Not IsNumeric(e.KeyChar) And Not e.KeyChar = Microsoft.VisualBasic.Chr(Keys.Back) Then
                e.KeyChar = Microsoft.VisualBasic.ChrW(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Defaults go only to the current row, not to e.RowIndex, and only when it has no saved line
    ''' ID and loading has finished. Rows loaded from the database keep their stored values.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GRID_LINEAS.RowsAdded
        If GRID_LINEAS.CurrentRow Is Nothing Then Exit Sub
        If Not BLN_CARGAR_LINEAS Then Exit Sub

        If Not GRID_LINEAS.Item("ID", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Exit Sub

        If GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
        If GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value = "0"
    End Sub
    Private Sub GRID_LINEAS_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.RowValidated
        ' Reruns the CellEndEdit rules for whichever cell is current when the row is left.
        Call GRID_LINEAS_CellEndEdit(sender, e)
    End Sub

End Class
