Imports System.Data.OleDb
Public Class FRM_PRESUPUESTOS_DETALLE
    ''' <summary>
    ''' Mode chosen by Ficha and read by GUARDAR, VALIDAR_CONTROLES and CMD_ELIMINAR_Click: 1 edits
    ''' an existing budget, 2 creates a new one. GUARDAR switches it from 2 to 1 when the header is
    ''' saved but a line insert fails, so the next save updates that header instead of inserting it
    ''' again.
    ''' </summary>
    Private INT_ACCION As Integer
    ''' <summary>
    ''' ID of the budget header being shown. It comes from Ficha when editing. For a new budget
    ''' GUARDAR sets it, and the totals, lines, delete, print filter and invoice copy are all keyed
    ''' by it.
    ''' </summary>
    Private LID_LOCAL As Int64 = 0
    ''' <summary>
    ''' ID taken for the invoice header in GUARDAR_FACTURA. CMD_CREAR_TICKET_Click then uses it to
    ''' open the invoice form on the new record.
    ''' </summary>
    Private LID_FACTURA As Int64 = 0
    ''' <summary>
    ''' Shared SQL text buffer that many methods overwrite. Build each statement right before it
    ''' runs; a value left from an earlier call is not meaningful. GUARDAR_FACTURA declares its own
    ''' local of the same name, which hides this field inside that function.
    ''' </summary>
    Private SQL_FORM As String = ""

    ''' <summary>
    ''' True while CARGAR_LINEAS fills the grid from the database. GRID_LINEAS_RowsAdded then skips
    ''' its default values so loaded rows keep their stored data.
    ''' </summary>
    Private BLN_CARGAR_LINEAS As Boolean = False

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing closes the modal dialog opened by Ficha and ends this instance without saving.
        Me.Dispose()
    End Sub

    Private Sub FRM_PRESUPUESTOS_DETALLE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
    End Sub

#Region "FORMS"


    ''' <summary>
    ''' Entry point for the form. sACCION 1 loads the budget with ID LID; sACCION 2 prepares a blank
    ''' budget with a proposed number. Combos are filled before LIMPIAR, because LIMPIAR selects
    ''' client 1 in CMB_CLIENTE and that needs the list loaded. ShowDialog at the end blocks the
    ''' caller until the form is disposed.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Int64 = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID

        CARGAR_COMBOS()
        LIMPIAR()

        Select Case sACCION
            Case 1 'CONSULTA
                ' Only an existing budget can be turned into a ticket, so the ticket button is
                ' enabled here and disabled for a new one.
                CARGAR(LID_LOCAL)
                Me.CMD_CREAR_TICKET.Enabled = True
            Case 2 'NUEVO
                ' The next number is left-padded with zeros and cut to its last 8 characters. For
                ' example 42 becomes "00000042". The box is locked, so the user cannot type over
                ' the proposed number.
                Me.TXT_NUMERO.Text = Microsoft.VisualBasic.Right("00000000" & OBTENER_ID("CS_REPORT_PRESUPUESTOS_RESUMEN", "NUMERO", False, "").ToString, 8)
                Me.TXT_NUMERO.Enabled = False
                Me.CMD_CREAR_TICKET.Enabled = False

                Me.DTP_FECHA.Focus()
        End Select

        Me.ShowDialog()
    End Sub

#End Region

#Region "OPERACIONES"

    ''' <summary>
    ''' Resets the header fields and grid to their defaults. The due date is set 15 days after
    ''' today, so a budget made on the 1st of a month falls due on the 16th. The client is reset to
    ''' ID 1 and all grid rows and total boxes are emptied.
    ''' </summary>
    Private Sub LIMPIAR()
        Me.TXT_NUMERO.Text = ""
        Me.DTP_FECHA.Value = Today
        Me.DTP_HORA.Value = Now
        Me.DTP_FECHA_VTO.Value = DateAdd(DateInterval.Day, 15, Today)
        Me.CMB_CLIENTE.SelectedValue = 1L

        Me.GRID_LINEAS.Rows.Clear()

        LIMPIAR_TOTALES()
    End Sub

    Private Sub LIMPIAR_TOTALES()
        Me.TXT_SUMA.Text = ""
        Me.TXT_DTO.Text = ""
        Me.TXT_BASE_IMP.Text = ""
        Me.TXT_IVA.Text = ""
        Me.TXT_TOTAL.Text = ""
    End Sub

    ''' <summary>
    ''' Fills the pick lists used by the grid and header. Reference codes come from non-deleted
    ''' references sorted by brand and code, and IVA descriptions are sorted by value. Both readers
    ''' share one connection, and the first reader is closed before the second command runs. The
    ''' client combo is loaded with names shown and IDs as values. The employee column is filled
    ''' with the numbers 1 through the EMPLEADOS count of the control row flagged -1.
    ''' </summary>
    Private Sub CARGAR_COMBOS()
        ' COMBO 1: REFERENCIAS
        SQL_FORM = "SELECT * FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 ORDER BY MARCA, CODIGO"
        Dim ADAPTADOR As OleDbDataReader
        Dim ORDEN As OleDbCommand
        'CONEXIÓN COMÚN PARA LOS COMBOS
        Dim CONEXION = New OleDbConnection(STR_CADENA_CONEXION)
        CONEXION.Open()

        ORDEN = New OleDbCommand(SQL_FORM, CONEXION)
        ADAPTADOR = ORDEN.ExecuteReader
        While ADAPTADOR.Read
            ' Items are added to the grid's Referencia combo column. VALIDAR_SelectedValueChanged
            ' later reads the chosen code back from that list.
            Me.Referencia.Items.Add(ADAPTADOR("CODIGO").ToString)
        End While
        ADAPTADOR.Close()
        ORDEN.Dispose()

        'COMBO 2: TIPO IVA
        SQL_FORM = "SELECT * FROM TBL_AUX_TIPO_IVA ORDER BY VALOR"
        ORDEN = New OleDbCommand(SQL_FORM, CONEXION)
        ADAPTADOR = ORDEN.ExecuteReader
        While ADAPTADOR.Read
            ' The IVA column holds descriptions, not IDs. GUARDAR converts each description back
            ' to an ID with a lookup on DESCRIPCION, so descriptions must stay unique in
            ' TBL_AUX_TIPO_IVA.
            Me.Iva.Items.Add(ADAPTADOR("DESCRIPCION").ToString)
        End While
        ADAPTADOR.Close()
        ORDEN.Dispose()

        CONEXION.Dispose()

        LLENAR_COMBO(Me.CMB_CLIENTE, "SELECT * FROM CS_CLIENTES ORDER BY NOM", "NOM", "ID")

        Dim N_EMPLEADOS As Integer = CInt(LNG_SCALAR("SELECT EMPLEADOS FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", ""))
        ' A count of 0 or less leaves the employee list empty, since the loop does not run.
        For I As Integer = 1 To N_EMPLEADOS
            Me.Empleado.Items.Add(I.ToString)
        Next

    End Sub

#End Region

#Region "UPDATE & INSERT"

    ''' <summary>
    ''' Loads the header row for LID into the controls and then loads its lines, which in turn load
    ''' the totals. Date and time fields that are null in the database keep the defaults set by
    ''' LIMPIAR. Any exception only shows a message, and the connection is disposed in Finally
    ''' either way.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Int64)
        SQL_FORM = "SELECT * FROM TBL_PRESUPUESTOS_CABECERAS WHERE ID = " & LID

        Dim CONEXION = New OleDbConnection(STR_CADENA_CONEXION)
        Try
            CONEXION.Open()

            Dim ORDEN = New OleDbCommand(SQL_FORM, CONEXION)
            Dim ADAPTADOR = ORDEN.ExecuteReader
            While ADAPTADOR.Read
                Me.TXT_NUMERO.Text = STR_FORMATO(ADAPTADOR("NUMERO").ToString.Trim, 6, 2)
                If Not ADAPTADOR("FECHA") Is DBNull.Value Then Me.DTP_FECHA.Text = STR_FORMATO(ADAPTADOR("FECHA").ToString, 1, 2)
                If Not ADAPTADOR("HORA") Is DBNull.Value Then Me.DTP_HORA.Text = STR_FORMATO(ADAPTADOR("HORA").ToString, 5, 2)
                If Not ADAPTADOR("FECHA_VTO") Is DBNull.Value Then Me.DTP_FECHA_VTO.Text = STR_FORMATO(ADAPTADOR("FECHA_VTO").ToString, 1, 2)
                Me.CMB_CLIENTE.SelectedValue = LNG_FILTRO(ADAPTADOR("CLIENTE").ToString.Trim)
                ' Lines are loaded inside the read loop, so they are loaded once per header row
                ' that matches the ID.
                CARGAR_LINEAS(LID)
            End While

            ADAPTADOR.Close()
            ORDEN.Dispose()
        Catch ex As Exception
            MsgBox("ERROR CARGANDO LOS DATOS", MsgBoxStyle.Exclamation)
        Finally
            CONEXION.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the non-deleted lines of budget LID. A left join adds the IVA
    ''' description, because the grid column shows descriptions. Grid columns are filled in this
    ''' order: line ID, reference ID, reference code, description, quantity, price, IVA description,
    ''' discount, employee. The rest of the form relies on these column positions.
    ''' </summary>
    Private Sub CARGAR_LINEAS(ByVal LID As Int64)

        Dim CONEXION = New OleDbConnection(STR_CADENA_CONEXION)
        Try
            CONEXION.Open()
            SQL_FORM = "SELECT A.*, B.DESCRIPCION AS DESC_IVA FROM TBL_PRESUPUESTOS_LINEAS A "
            SQL_FORM = SQL_FORM & " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.IVA = B.ID WHERE A.ELIMINADO = 0 AND A.ID_PRESUPUESTO = " & LID
            Dim ORDEN = New OleDbCommand(SQL_FORM, CONEXION)
            Dim ADAPTADOR = ORDEN.ExecuteReader

            Me.GRID_LINEAS.Rows.Clear()

            ' Raised before the first Rows.Add so GRID_LINEAS_RowsAdded does not overwrite loaded
            ' rows with defaults. It is lowered again both after the loop and in the Catch.
            BLN_CARGAR_LINEAS = True
            While ADAPTADOR.Read
                ' The reference code is shown only if the reference is not marked deleted.
                ' Otherwise COD_REFERENCIA stays empty and the line keeps only its description.
                SQL_FORM = "SELECT ELIMINADO FROM TBL_REFERENCIAS WHERE ID = " & DBL_FILTRO(ADAPTADOR("ID_REFERENCIA").ToString)
                Dim COD_REFERENCIA As String = ""
                If LNG_SCALAR(SQL_FORM, "") = 0 Then
                    SQL_FORM = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & DBL_FILTRO(ADAPTADOR("ID_REFERENCIA").ToString)
                    COD_REFERENCIA = STR_SCALAR(SQL_FORM, "")
                End If

                Me.GRID_LINEAS.Rows.Add(STR_FORMATO(ADAPTADOR("ID").ToString, 7, 2), _
                                        STR_FORMATO(ADAPTADOR("ID_REFERENCIA").ToString, 7, 2), _
                                        STR_FORMATO(COD_REFERENCIA, 6, 2), _
                                        STR_FORMATO(ADAPTADOR("DESCRIPCION").ToString, 6, 2), _
                                        STR_FORMATO(ADAPTADOR("CANTIDAD").ToString, 6, 2), _
                                        STR_FORMATO(ADAPTADOR("PRECIO").ToString, 3, 2), _
                                        ADAPTADOR("DESC_IVA").ToString.Trim, _
                                        STR_FORMATO(ADAPTADOR("DESCUENTO").ToString, 2, 2), _
                                        STR_FORMATO(ADAPTADOR("EMPLEADO").ToString, 6, 2))
            End While

            ADAPTADOR.Close()
            ORDEN.Dispose()

            BLN_CARGAR_LINEAS = False
            ' Totals load only after the lines are in the grid, because CARGAR_TOTALES ends by
            ' recomputing them from the grid rows.
            CARGAR_TOTALES(LID)


        Catch ex As Exception
            BLN_CARGAR_LINEAS = False
            MsgBox("ERROR CARGANDO LAS LINEAS DEL REGISTRO: " & LID, MsgBoxStyle.Exclamation)
        Finally
            CONEXION.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Shows the stored totals for budget LID and then calls CALCULAR_TOTALES. When the grid has
    ''' rows, the boxes end up holding values recomputed from the lines rather than the stored ones.
    ''' </summary>
    Private Sub CARGAR_TOTALES(ByVal LID As Int64)
        SQL_FORM = "SELECT * FROM TBL_PRESUPUESTOS_TOTALES WHERE ID_PRESUPUESTO = " & LID

        Dim CONEXION = New OleDbConnection(STR_CADENA_CONEXION)
        Try
            CONEXION.Open()

            Dim ORDEN = New OleDbCommand(SQL_FORM, CONEXION)
            Dim ADAPTADOR = ORDEN.ExecuteReader
            While ADAPTADOR.Read
                Me.TXT_SUMA.Text = STR_FORMATO(ADAPTADOR("SUMA").ToString, 3, 2)
                Me.TXT_DTO.Text = STR_FORMATO(ADAPTADOR("DTO").ToString, 3, 2)
                Me.TXT_BASE_IMP.Text = STR_FORMATO(ADAPTADOR("BASE_IMP").ToString, 3, 2)
                Me.TXT_IVA.Text = STR_FORMATO(ADAPTADOR("IVA").ToString, 3, 2)
                Me.TXT_TOTAL.Text = STR_FORMATO(ADAPTADOR("TOTAL").ToString, 3, 2)
            End While

            ADAPTADOR.Close()
            ORDEN.Dispose()
            CALCULAR_TOTALES()

        Catch ex As Exception
            MsgBox("ERROR CARGANDO EL REGISTRO: " & LID_LOCAL, MsgBoxStyle.Exclamation)
        Finally
            CONEXION.Dispose()
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' The form closes only when validation and the save both succeed. Otherwise it stays open with
    ''' the user's edits.
    ''' </summary>
    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        If Not VALIDAR_CONTROLES() Then Exit Sub

        If Not GUARDAR() Then Exit Sub

        Me.Dispose()
    End Sub

    ''' <summary>
    ''' For a new budget this button just discards it. For an existing one it asks for confirmation
    ''' and then sets ELIMINADO = 1 on the header; rows are not physically deleted. Any answer other
    ''' than Yes, including Cancel, leaves the record untouched.
    ''' </summary>
    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Select Case INT_ACCION
            Case 2 ' NUEVO
                Me.Dispose()
            Case 1 ' CONSULTA
                If MsgBox("SE VA A ELIMINAR EL PRESUPUESTO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) <> MsgBoxResult.Yes Then Exit Sub

                SQL_FORM = "UPDATE TBL_PRESUPUESTOS_CABECERAS SET ELIMINADO = 1 " & _
                " WHERE ID = " & LID_LOCAL
                If SQL_QUERY(SQL_FORM) Then
                    Me.Dispose()
                Else
                    MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                End If
        End Select

    End Sub

#Region "OPERACIONES AL GUARDAR"

    ''' <summary>
    ''' Saves in two phases: the header (update in mode 1, insert in mode 2), then the totals, then
    ''' the lines. Totals are upserted by counting rows for the budget first. Each failed statement
    ''' shows a message and returns False. Steps already done are not rolled back, because each
    ''' SQL_QUERY call runs on its own.
    ''' </summary>
    Private Function GUARDAR() As Boolean

        Select Case INT_ACCION
            Case 1 ' CONSULTA
                SQL_FORM = "UPDATE TBL_PRESUPUESTOS_CABECERAS SET"
                SQL_FORM = SQL_FORM & " NUMERO = " & SQL_FORMATO(Me.TXT_NUMERO.Text, 6) & ","
                SQL_FORM = SQL_FORM & " FECHA = " & SQL_FORMATO(Me.DTP_FECHA.Text, 1) & ","
                SQL_FORM = SQL_FORM & " HORA = " & SQL_FORMATO(Me.DTP_HORA.Text, 5) & ","
                SQL_FORM = SQL_FORM & " FECHA_VTO = " & SQL_FORMATO(Me.DTP_FECHA_VTO.Text, 1) & ","
                SQL_FORM = SQL_FORM & " CLIENTE = " & COMBO_FORMATO(Me.CMB_CLIENTE)

                SQL_FORM = SQL_FORM & " WHERE ID = " & LID_LOCAL
                If Not SQL_QUERY(SQL_FORM) Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
                    Return False
                End If

            Case 2 'NUEVO
                ' The new header's ID is taken from OBTENER_ID before the insert, and the insert
                ' does not write an ID column. The totals and lines below use this value as their
                ' foreign key, so it must match the ID the new header row receives.
                LID_LOCAL = OBTENER_ID("TBL_PRESUPUESTOS_CABECERAS", "ID", False, "")
                SQL_FORM = " INSERT INTO TBL_PRESUPUESTOS_CABECERAS (NUMERO, FECHA, HORA, FECHA_VTO, CLIENTE, ELIMINADO)"
                SQL_FORM = SQL_FORM & " VALUES ("
                SQL_FORM = SQL_FORM & SQL_FORMATO(Me.TXT_NUMERO.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(Me.DTP_FECHA.Text, 1) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(Me.DTP_HORA.Text, 5) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(Me.DTP_FECHA_VTO.Text, 1) & ","
                SQL_FORM = SQL_FORM & COMBO_FORMATO(Me.CMB_CLIENTE) & ",0)"

                If Not SQL_QUERY(SQL_FORM) Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
                    Return False
                End If
        End Select

        ' If a totals row already exists for the budget it is updated; otherwise one is inserted.
        ' This keeps at most one totals row per budget through this path.
        If LNG_SCALAR("SELECT COUNT(*) FROM TBL_PRESUPUESTOS_TOTALES WHERE ID_PRESUPUESTO = " & LID_LOCAL, "") > 0 Then
            SQL_FORM = "UPDATE TBL_PRESUPUESTOS_TOTALES SET"
            SQL_FORM = SQL_FORM & " SUMA = " & SQL_FORMATO(Me.TXT_SUMA.Text, 2) & ","
            SQL_FORM = SQL_FORM & " DTO = " & SQL_FORMATO(Me.TXT_DTO.Text, 2) & ","
            SQL_FORM = SQL_FORM & " BASE_IMP = " & SQL_FORMATO(Me.TXT_BASE_IMP.Text, 2) & ","
            SQL_FORM = SQL_FORM & " IVA = " & SQL_FORMATO(Me.TXT_IVA.Text, 2) & ","
            SQL_FORM = SQL_FORM & " TOTAL = " & SQL_FORMATO(Me.TXT_TOTAL.Text, 2)
            SQL_FORM = SQL_FORM & " WHERE ID_PRESUPUESTO = " & LID_LOCAL
        Else
            SQL_FORM = "INSERT INTO TBL_PRESUPUESTOS_TOTALES (ID_PRESUPUESTO, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
            SQL_FORM = SQL_FORM & " VALUES ("
            SQL_FORM = SQL_FORM & LID_LOCAL & ","
            SQL_FORM = SQL_FORM & SQL_FORMATO(Me.TXT_SUMA.Text, 2) & ","
            SQL_FORM = SQL_FORM & SQL_FORMATO(Me.TXT_DTO.Text, 2) & ","
            SQL_FORM = SQL_FORM & SQL_FORMATO(Me.TXT_BASE_IMP.Text, 2) & ","
            SQL_FORM = SQL_FORM & SQL_FORMATO(Me.TXT_IVA.Text, 2) & ","
            SQL_FORM = SQL_FORM & SQL_FORMATO(Me.TXT_TOTAL.Text, 2) & ")"
        End If

        If Not SQL_QUERY(SQL_FORM) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
            Return False
        End If


        ' FASE 2. GUARDAR LINEAS DE PRESUPUESTO
        Dim I As Integer
        Dim ID_IVA As Int64
        Select Case INT_ACCION
            Case 2 'NUEVO
                ' The loop stops at Rows.Count - 2, so the grid's last row is never saved.
                ' VALIDAR_CONTROLES treats a grid with only one row as having no lines, so that
                ' last row is taken as the empty entry row.
                For I = 0 To Me.GRID_LINEAS.Rows.Count - 2
                    ' The IVA ID is looked up by the description shown in column 6, since the grid
                    ' stores descriptions rather than IDs.
                    ID_IVA = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = " & _
                        SQL_FORMATO(Me.GRID_LINEAS.Item(6, I).Value.ToString, 6), "")
                    SQL_FORM = " INSERT INTO TBL_PRESUPUESTOS_LINEAS (ID_PRESUPUESTO, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
                    SQL_FORM = SQL_FORM & " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
                    SQL_FORM = SQL_FORM & " VALUES ("
                    SQL_FORM = SQL_FORM & LID_LOCAL & ","
                    SQL_FORM = SQL_FORM & SQL_FORMATO(Me.GRID_LINEAS.Item(1, I).Value.ToString, 7) & ","
                    SQL_FORM = SQL_FORM & SQL_FORMATO(Me.GRID_LINEAS.Item(2, I).Value.ToString, 6) & ","
                    SQL_FORM = SQL_FORM & SQL_FORMATO(Me.GRID_LINEAS.Item(3, I).Value.ToString, 6) & ","
                    SQL_FORM = SQL_FORM & SQL_FORMATO(Me.GRID_LINEAS.Item(4, I).Value.ToString, 7) & ","
                    SQL_FORM = SQL_FORM & SQL_FORMATO(Me.GRID_LINEAS.Item(5, I).Value.ToString, 2) & ","
                    SQL_FORM = SQL_FORM & ID_IVA & ","
                    SQL_FORM = SQL_FORM & SQL_FORMATO(Me.GRID_LINEAS.Item(7, I).Value.ToString, 2) & ","
                    SQL_FORM = SQL_FORM & SQL_FORMATO(Me.GRID_LINEAS.Item(8, I).Value.ToString, 7) & ",0)"

                    If Not SQL_QUERY(SQL_FORM) Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
                        INT_ACCION = 1 'LA CABECERA YA ESTA GUARDADA: AL VOLVER A GUARDAR SE ACTUALIZA
                        Return False
                    End If
                Next I
                ' In mode 2 the form is disposed from inside GUARDAR after all lines are inserted,
                ' before the function returns True to its caller.
                Me.Dispose()
            Case 1 'MODIFICAR
                Dim LID_LINEA As Int64
                Dim ID_PADRE As String = ""

                For I = 0 To Me.GRID_LINEAS.Rows.Count - 2
                    ' Column 0 holds the database ID for lines that were loaded, and is empty for
                    ' rows typed in this session. The count below decides whether the row is
                    ' updated or inserted.
                    LID_LINEA = GRID_LINEAS.Rows.Item(I).Cells(0).Value
                    ID_IVA = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = " & _
                        SQL_FORMATO(Me.GRID_LINEAS.Item(6, I).Value.ToString, 6), "")

                    'SI YA EXISTE EL REGISTRO ACTUALIZAMOS SINO LO CREAMOS EN LAS SIGUIENTES LINEAS
                    If LNG_SCALAR("SELECT COUNT(*) FROM TBL_PRESUPUESTOS_LINEAS WHERE ID = " & _
                                  LID_LINEA & " AND ID_PRESUPUESTO = " & LID_LOCAL, "") > 0 Then
                        SQL_FORM = " UPDATE TBL_PRESUPUESTOS_LINEAS SET"
                        SQL_FORM = SQL_FORM & " ID_REFERENCIA = " & SQL_FORMATO(Me.GRID_LINEAS.Item(1, I).Value.ToString, 7) & ","
                        SQL_FORM = SQL_FORM & " COD_REFERENCIA = " & SQL_FORMATO(Me.GRID_LINEAS.Item(2, I).Value.ToString, 6) & ","
                        SQL_FORM = SQL_FORM & " DESCRIPCION = " & SQL_FORMATO(Me.GRID_LINEAS.Item(3, I).Value.ToString, 6) & ","
                        SQL_FORM = SQL_FORM & " CANTIDAD = " & SQL_FORMATO(Me.GRID_LINEAS.Item(4, I).Value.ToString, 7) & ","
                        SQL_FORM = SQL_FORM & " PRECIO = " & SQL_FORMATO(Me.GRID_LINEAS.Item(5, I).Value.ToString, 2) & ","
                        SQL_FORM = SQL_FORM & " IVA = " & ID_IVA & ","
                        SQL_FORM = SQL_FORM & " DESCUENTO = " & SQL_FORMATO(Me.GRID_LINEAS.Item(7, I).Value.ToString, 2) & ","
                        SQL_FORM = SQL_FORM & " EMPLEADO = " & SQL_FORMATO(Me.GRID_LINEAS.Item(8, I).Value.ToString, 7)
                        SQL_FORM = SQL_FORM & " WHERE ID = " & LID_LINEA
                    Else
                        ' A new line's ID is taken before the insert so it can join the keep-list
                        ' below. The insert does not write an ID column, so the list entry is only
                        ' correct if the new row receives this value.
                        LID_LINEA = OBTENER_ID("TBL_PRESUPUESTOS_LINEAS", "ID", False, "")
                        SQL_FORM = " INSERT INTO TBL_PRESUPUESTOS_LINEAS (ID_PRESUPUESTO, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
                        SQL_FORM = SQL_FORM & " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
                        SQL_FORM = SQL_FORM & " VALUES ("
                        SQL_FORM = SQL_FORM & LID_LOCAL & ","
                        SQL_FORM = SQL_FORM & SQL_FORMATO(Me.GRID_LINEAS.Item(1, I).Value.ToString, 7) & ","
                        SQL_FORM = SQL_FORM & SQL_FORMATO(Me.GRID_LINEAS.Item(2, I).Value.ToString, 6) & ","
                        SQL_FORM = SQL_FORM & SQL_FORMATO(Me.GRID_LINEAS.Item(3, I).Value.ToString, 6) & ","
                        SQL_FORM = SQL_FORM & SQL_FORMATO(Me.GRID_LINEAS.Item(4, I).Value.ToString, 7) & ","
                        SQL_FORM = SQL_FORM & SQL_FORMATO(Me.GRID_LINEAS.Item(5, I).Value.ToString, 2) & ","
                        SQL_FORM = SQL_FORM & ID_IVA & ","
                        SQL_FORM = SQL_FORM & SQL_FORMATO(Me.GRID_LINEAS.Item(7, I).Value.ToString, 2) & ","
                        SQL_FORM = SQL_FORM & SQL_FORMATO(Me.GRID_LINEAS.Item(8, I).Value.ToString, 7) & ",0)"
                    End If

                    If Not SQL_QUERY(SQL_FORM) Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
                        Return False
                    End If

                    ID_PADRE = ID_PADRE & LID_LINEA.ToString & ","
                Next

                ' Drops the trailing comma, so "5,9," becomes "5,9". This needs at least one line
                ' to have been processed, which VALIDAR_CONTROLES ensures; an empty string would
                ' make Substring throw.
                ID_PADRE = ID_PADRE.Substring(0, Len(ID_PADRE) - 1)

                ' Any stored line of this budget whose ID is not in the list was removed from the
                ' grid, so it is marked ELIMINADO = 1 instead of being deleted.
                SQL_FORM = "UPDATE TBL_PRESUPUESTOS_LINEAS SET ELIMINADO = 1 WHERE ID_PRESUPUESTO = " & LID_LOCAL & _
                " AND ID NOT IN (" & ID_PADRE & ")"

                If Not SQL_QUERY(SQL_FORM) Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
                    Return False
                End If
        End Select

        Return True
    End Function


#End Region

    ''' <summary>
    ''' Opens the client form in mode 2 to add a client. The client combo is then reloaded so the
    ''' new client can be picked.
    ''' </summary>
    Private Sub CMD_CLIENTE_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CLIENTE_NUEVO.Click
        FRM_CLIENTES_DETALLE.Ficha(2, 0)
        LLENAR_COMBO(Me.CMB_CLIENTE, "SELECT * FROM CS_CLIENTES ORDER BY NOM", "NOM", "ID")
    End Sub


    ''' <summary>
    ''' Recomputes all five total boxes from every grid row. Gross is quantity times price; the line
    ''' discount is a percentage of gross. The IVA cell is read as a rate, and the line base is the
    ''' net amount with that rate removed. IVA is the net amount minus the base, and the total is
    ''' gross minus discounts. For example: quantity 2, price 10, 10% discount and rate 21 give
    ''' gross 20, discount 2, base 18*100/121 ≈ 14.88, IVA ≈ 3.12, total 18.
    ''' </summary>
    Private Sub CALCULAR_TOTALES()
        Dim I As Integer

        Dim DBL_SUMA As Double = 0
        Dim DBL_UNITARIO As Double = 0

        Dim DBL_BASE_IMP As Double = 0
        Dim DBL_BASE_IMP_UNITARIO As Double = 0

        Dim DBL_IVA As Double = 0

        Dim DBL_DTO_GLOBAL As Double = 0
        Dim DBL_DTO_UNITARIO As Double = 0

        Dim DBL_TOTAL As Double = 0

        'PRIMERO OBTENEMOS LOS TOTALES QUE NO DEPENDEN DE LOS DESGLOSES DE IMPOSITIVOS
        If Me.GRID_LINEAS.RowCount = 0 Then
            LIMPIAR_TOTALES()
            Return
        End If

        ' This loop runs to Rows.Count - 1, so it also visits the grid's last row. Blank quantity
        ' and price cells convert to 0 through CLng and CDbl, so that row adds nothing.
        For I = 0 To Me.GRID_LINEAS.Rows.Count - 1
            ' SUMA 1: CALCULAMOS LA SUMA BRUTA (CANTIDAD * PRECIO UNITARIO)
            DBL_UNITARIO = CLng(Me.GRID_LINEAS.Rows(I).Cells(4).Value) * CDbl(Me.GRID_LINEAS.Rows(I).Cells(5).Value)
            DBL_SUMA = DBL_SUMA + DBL_UNITARIO

            'CALCULAMOS EL DESCUENTO DE ESTA LINEA Y LO SUMAMOS AL DESCUENTO GLOBAL
            DBL_DTO_UNITARIO = DBL_UNITARIO * DBL_FILTRO(Me.GRID_LINEAS.Rows(I).Cells(7).Value) / 100
            DBL_DTO_GLOBAL = DBL_DTO_GLOBAL + DBL_DTO_UNITARIO

            ' CALCULAMOS LA BASE IMPONIBLE SIN IVA PARA ESTE PRODUCTO Y SUMAMOS AL TOTAL PARA TENER LA DEL TICKET
            DBL_BASE_IMP_UNITARIO = (DBL_UNITARIO - DBL_DTO_UNITARIO) * 100 / _
                (CLng(SQL_FORMATO(CStr(Me.GRID_LINEAS.Rows(I).Cells(6).Value), 7)) + 100)

            DBL_BASE_IMP = DBL_BASE_IMP + DBL_BASE_IMP_UNITARIO
        Next

        ' SUMA 2: CALCULAMOS EL IVA Y LA BASE IMPONIBLE
        DBL_IVA = DBL_SUMA - DBL_DTO_GLOBAL - DBL_BASE_IMP

        'SUMA 3: CALCULAMOS EL TOTAL PARA EL TICKET (SUMA TOTAL - DESCUENTOS)
        DBL_TOTAL = DBL_SUMA - DBL_DTO_GLOBAL

        Me.TXT_SUMA.Text = STR_FORMATO(DBL_SUMA.ToString, 3, 2)
        Me.TXT_DTO.Text = STR_FORMATO(DBL_DTO_GLOBAL.ToString, 3, 2)
        Me.TXT_BASE_IMP.Text = STR_FORMATO(DBL_BASE_IMP.ToString, 3, 2)
        Me.TXT_IVA.Text = STR_FORMATO(DBL_IVA.ToString, 3, 2)
        Me.TXT_TOTAL.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)
    End Sub

#Region "GRID LÍNEAS"

    ''' <summary>
    ''' Runs after a grid cell edit and branches on the current column. Column 2 (reference) looks
    ''' up the typed code without regard to case, then fills the reference ID and, only where empty,
    ''' name, price and IVA. Column 4 (quantity) replaces "", "0" or "00" with 1. Column 5 (price)
    ''' reformats the value, or sets a zero price when empty. Column 7 (discount) reformats the
    ''' value, or sets 0 when empty. Each branch ends by recomputing the totals.
    ''' </summary>
    Private Sub GRID_LINEAS_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit
        If Me.GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
            Dim LNG_ID_IVA As Int64
            Dim LNG_ID_REFERENCIA As Int64

            'SI SE GRABA UNA LINEA POR PRIMERA VEZ SE DEBE PODER GRABAR
            Dim STR_REFERENCIA As String = GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value
            If STR_REFERENCIA Is Nothing Then Exit Sub

            LNG_ID_REFERENCIA = LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE UCASE(CODIGO) = " & _
                                           SQL_FORMATO(STR_REFERENCIA, 6), "").ToString.ToUpper
            ' An unknown code clears the reference cell and stops there. The line keeps any name
            ' and price it already had, and the totals are not recomputed.
            If LNG_ID_REFERENCIA = 0 Then
                GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value = ""
                Exit Sub
            End If

            LNG_ID_IVA = LNG_SCALAR("SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID_REFERENCIA, "")
            GRID_LINEAS("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LNG_ID_REFERENCIA

            If GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value = _
                STR_SCALAR("SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID_REFERENCIA, "")
            End If

            If GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = _
                STR_FORMATO(STR_SCALAR("SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID_REFERENCIA, ""), 3, 2)
            End If

            If GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value = _
                STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ID = " & LNG_ID_IVA, "")
            End If

            CALCULAR_TOTALES()
        End If

        If Me.GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            If Me.GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "" Or _
                    Me.GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "0" Or _
                    Me.GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "00" Then
                Me.GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            End If
            CALCULAR_TOTALES()
        End If

        If Me.GRID_LINEAS.CurrentCell.ColumnIndex = 5 Then
            If Me.GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                Me.GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 €"
            Else
                Me.GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = _
                STR_FORMATO(Me.GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value, 3, 2)
            End If
            CALCULAR_TOTALES()
        End If

        If Me.GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then
            If Me.GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                Me.GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
            Else
                Me.GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = _
                STR_FORMATO(Me.GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value, 2, 2)
            End If
            CALCULAR_TOTALES()
        End If

    End Sub

    ''' <summary>
    ''' Hooks validation into the control the grid uses for editing. Handlers are removed before
    ''' they are added because the grid reuses editing controls between cells, so without the
    ''' removal each edit would add another subscription and the handler would run several times per
    ''' key or selection.
    ''' </summary>
    Private Sub GRID_LINEAS_EDITINGCONTROLSHOWING(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles GRID_LINEAS.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim txt As TextBox = DirectCast(e.Control, TextBox)
            RemoveHandler txt.KeyPress, AddressOf VALIDAR_KEYPRESS
            AddHandler txt.KeyPress, AddressOf VALIDAR_KEYPRESS
        End If


        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
            Dim combo As DataGridViewComboBoxEditingControl = DirectCast(e.Control, DataGridViewComboBoxEditingControl)

            ' In the reference column the combo allows typing with suggestions, so codes can be
            ' typed as well as picked. Typed codes are then resolved in GRID_LINEAS_CellEndEdit.
            If Me.GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                combo.DropDownStyle = ComboBoxStyle.DropDown
                combo.AutoCompleteMode = AutoCompleteMode.Suggest
            End If

            RemoveHandler combo.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged
            AddHandler combo.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged
        End If
    End Sub

    ''' <summary>
    ''' Handles a pick from a grid combo. In column 2 it fills the whole line from the chosen
    ''' reference and resets quantity to 1, discount to 0 and employee to 1, overwriting any values
    ''' already there. In column 6 it stores the chosen IVA description and commits the edit. It
    ''' detaches itself at the end, so it fires once per editing session until
    ''' GRID_LINEAS_EDITINGCONTROLSHOWING attaches it again.
    ''' </summary>
    Private Sub VALIDAR_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim combo As ComboBox = DirectCast(sender, ComboBox)
        Dim LNG_ID_REFERENCIA As Int64

        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
            Dim LNG_ID_IVA As Int64
            Dim STR_REFERENCIA As String

            ' Reads combo.Items at SelectedIndex. If the selection is ever cleared to -1 this
            ' raises an exception, because the list is indexed directly.
            STR_REFERENCIA = combo.Items.Item(combo.SelectedIndex).ToString
            LNG_ID_REFERENCIA = LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE CODIGO = " & SQL_FORMATO(STR_REFERENCIA, 6), "")

            LNG_ID_IVA = LNG_SCALAR("SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID_REFERENCIA, "")

            GRID_LINEAS("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LNG_ID_REFERENCIA
            GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value = STR_REFERENCIA
            GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value = _
            STR_SCALAR("SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID_REFERENCIA, "")
            GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = _
            STR_FORMATO(STR_SCALAR("SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID_REFERENCIA, ""), 3, 2)
            GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value = _
            STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ID = " & LNG_ID_IVA, "")

            Me.GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            Me.GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
            Me.GRID_LINEAS("empleado", GRID_LINEAS.CurrentRow.Index).Value = "1"
            CALCULAR_TOTALES()
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 6 Then
            Me.GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value = combo.Items.Item(combo.SelectedIndex).ToString
            Me.GRID_LINEAS.EndEdit()
            CALCULAR_TOTALES()
        End If

        RemoveHandler combo.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged
    End Sub

    ''' <summary>
    ''' Filters keys typed in grid text cells by column. Quantity (4) accepts digits, backspace and
    ''' a minus sign only as the first character. Discount (7) accepts digits and backspace. Price
    ''' (5) accepts digits, backspace and one comma as the decimal separator. A refused key is
    ''' replaced with Chr(Keys.None) so nothing is inserted.
    ''' </summary>
    Private Sub VALIDAR_KEYPRESS(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        'SI NO SE ADMITE, SE BORRA, QUE NO SE ENTERE EL USUARIO...
        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            If Not IsNumeric(e.KeyChar) And e.KeyChar <> Microsoft.VisualBasic.Chr(Keys.Back) And e.KeyChar <> "-" Then
                e.KeyChar = Microsoft.VisualBasic.Chr(Keys.None)
            End If
            If e.KeyChar = "-" Then
                If DirectCast(sender, TextBox).Text.Length > 0 Then
                    e.KeyChar = Microsoft.VisualBasic.Chr(Keys.None)
                End If
            End If
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then
            If Not IsNumeric(e.KeyChar) And e.KeyChar <> Microsoft.VisualBasic.Chr(Keys.Back) Then
                e.KeyChar = Microsoft.VisualBasic.Chr(Keys.None)
            End If

        End If


        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Then
            If Not IsNumeric(e.KeyChar) And e.KeyChar <> Microsoft.VisualBasic.Chr(Keys.Back) And e.KeyChar <> "," Then
                e.KeyChar = Microsoft.VisualBasic.Chr(Keys.None)
            End If

            If e.KeyChar = "," Then
                If DirectCast(sender, TextBox).Text.Length = 0 Then e.KeyChar = Microsoft.VisualBasic.Chr(Keys.None) 'PRIMER CARACTER NO PUEDE SER COMA
                If InStr(DirectCast(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = Microsoft.VisualBasic.Chr(Keys.None) 'SI YA HAY UNA COMA SIN BORRAR LA SEGUNDA
            End If
        End If

    End Sub

    ''' <summary>
    ''' Gives a newly typed row defaults: quantity 1, discount 0, employee 1, a zero price and the
    ''' IVA description of the tax type flagged DEFECTO = -1. It does nothing while CARGAR_LINEAS is
    ''' loading, and nothing for rows that already have a database ID in the "ID" column. Existing
    ''' quantity, discount, price and IVA values are kept; employee is always reset to 1.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles GRID_LINEAS.RowsAdded
        If Me.GRID_LINEAS.CurrentRow Is Nothing Then Exit Sub
        If BLN_CARGAR_LINEAS = True Then Exit Sub

        Dim DESCRIPCION As String = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE DEFECTO = -1", "")

        If Me.GRID_LINEAS("ID", GRID_LINEAS.CurrentRow.Index).Value IsNot Nothing Then Exit Sub

        If Me.GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then _
        Me.GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"

        If Me.GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then _
        Me.GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"

        Me.GRID_LINEAS("empleado", GRID_LINEAS.CurrentRow.Index).Value = "1"

        If Me.GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then _
        Me.GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 €"

        If Me.GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then _
        Me.GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value = DESCRIPCION
    End Sub

    ''' <summary>
    ''' Leaving a row replays the end-of-edit logic for the current cell and recomputes totals. This
    ''' keeps the totals current even when the last edit did not end through CellEndEdit.
    ''' </summary>
    Private Sub GRID_LINEAS_RowValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles GRID_LINEAS.RowValidated
        GRID_LINEAS_CellEndEdit(sender, e)
        CALCULAR_TOTALES()
    End Sub

#End Region

#Region "OPERACIONES DE VALIDACIÓN"
    ''' <summary>
    ''' Commits any cell still being edited and refreshes totals before checking anything, so the
    ''' checks and GUARDAR see the grid as displayed. It returns False at the first failed check,
    ''' after showing a message and moving focus to the field at fault.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        GRID_LINEAS.EndEdit()
        CALCULAR_TOTALES()


        If Me.TXT_NUMERO.Text = "" Then
            MsgBox("EL CAMPO NUMERO DE PRESUPUESTO NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            Me.TXT_NUMERO.Focus()
            Return False
        Else
            ' The number is padded to 8 digits before the duplicate check, so "123" is compared
            ' and saved as "00000123". In edit mode the budget's own ID is excluded from the
            ' check, so it does not clash with itself.
            Me.TXT_NUMERO.Text = Microsoft.VisualBasic.Right("00000000" & Me.TXT_NUMERO.Text, 8)
            SQL_FORM = "SELECT ID FROM TBL_PRESUPUESTOS_CABECERAS WHERE ELIMINADO = 0 AND NUMERO = " & SQL_FORMATO(Me.TXT_NUMERO.Text, 6)
            If INT_ACCION = 1 Then SQL_FORM = SQL_FORM & " AND ID <> " & LID_LOCAL
            If LNG_SCALAR(SQL_FORM, "") > 0 Then
                Select Case INT_ACCION
                    Case 1 'MODIFICAR
                        MsgBox("YA EXISTE UN PRESUPUESTO CON ESTE CÓDIGO")
                        Me.TXT_NUMERO.Focus()
                        Return False
                    Case 2 'NUEVO
                        ' For a new budget a clash is not reported: the number is silently
                        ' replaced with a freshly obtained one and validation continues.
                        Me.TXT_NUMERO.Text = Microsoft.VisualBasic.Right("00000000" & OBTENER_ID("CS_REPORT_PRESUPUESTOS_RESUMEN", "NUMERO", False, "").ToString, 8)
                End Select
            End If
        End If

        If CDbl(COMBO_FORMATO(Me.CMB_CLIENTE)) = 0 Then
            MsgBox("EL CAMPO CLIENTE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            Me.CMB_CLIENTE.Focus()
            Return False
        End If

        ' One row counts as empty because the grid's last row is the blank entry row, which
        ' GUARDAR never saves.
        If Me.GRID_LINEAS.RowCount <= 1 Then
            MsgBox("DEBE INTRODUCIR LINEAS EN LA PRESUPUESTO PARA PODER GUARDARLO... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            Me.GRID_LINEAS.Focus()
            Return False
        End If

        Dim I As Integer
        For I = 0 To Me.GRID_LINEAS.Rows.Count - 2
            ' Empty reference cells are set to "" so that GUARDAR's .Value.ToString calls on
            ' columns 1 and 2 do not hit Nothing.
            If Me.GRID_LINEAS.Rows.Item(I).Cells(1).Value Is Nothing Then Me.GRID_LINEAS.Rows.Item(I).Cells(1).Value = ""
            If Me.GRID_LINEAS.Rows.Item(I).Cells(2).Value Is Nothing Then Me.GRID_LINEAS.Rows.Item(I).Cells(2).Value = ""

            If GRID_LINEAS.Rows.Item(I).Cells(3).Value = "" Then
                MsgBox("SE HAN ENCONTRADO LINEAS CON LA DESCRIPCION DE LA REFERENCIA EN BLANCO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                Me.GRID_LINEAS.Focus()
                Return False
            End If

            If GRID_LINEAS.Rows.Item(I).Cells(8).Value = "" Then
                MsgBox("SE HAN ENCONTRADO LINEAS SIN EMPLEADO ASIGNADO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                Me.GRID_LINEAS.Focus()
                Return False
            End If

        Next I

        Return True
    End Function
#End Region

    ''' <summary>
    ''' Validates and saves, then opens the PRESUPUESTO report filtered on LID_LOCAL. In mode 2,
    ''' GUARDAR sets that ID before the report call.
    ''' </summary>
    Private Sub CMD_IMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_IMPRIMIR.Click
        If Not VALIDAR_CONTROLES() Then Exit Sub

        Call GUARDAR()

        FRM_REPORTS.FICHA("PRESUPUESTO.RPT", "{CS_REPORT_PRESUPUESTOS_RESUMEN.ID} = " & LID_LOCAL, True, False, 1, "", False)

    End Sub




    Private Sub CMD_CLIENTE_DEPASO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CLIENTE_DEPASO.Click
        CMB_CLIENTE.SelectedValue = 1L 'EL CLIENTE 1 SIEMPRE ES EL CLIENTE DE PASO
    End Sub

    ''' <summary>
    ''' Converts the budget into a ticket. It validates and saves the budget first, so the copy in
    ''' GUARDAR_FACTURA reads the current database rows and not unsaved grid edits. On success it
    ''' opens the new invoice in mode 1 and closes this form. On a conversion failure this form
    ''' stays open.
    ''' </summary>
    Private Sub CMD_CREAR_TICKET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CREAR_TICKET.Click

        'FUNCION PARA CREAR TICKET A PARTIR DEL PRESUPUESTO

        'HACE LO MISMO QUE AL GUARDAR, PERO GUARDANDOLO SI NO EXISTE, COMPROBEMOS QUE ESTE DEBE SER CON TODOS
        ' LOS VERIFICADORES

        If Not VALIDAR_CONTROLES() Then Exit Sub

        If Not GUARDAR() Then Exit Sub

        If GUARDAR_FACTURA() Then
            Me.Hide()
            FRM_FACTURAS_DETALLE.Ficha(1, LID_FACTURA)
            Me.Dispose()
        Else
            MsgBox("ERROR GUARDANDO EL TICKET A PARTIR DEL PRESUPUESTO")
        End If


    End Sub

    ''' <summary>
    ''' Builds an invoice from the saved budget using INSERT ... SELECT. The header gets a new
    ''' 8-digit number, today's date and time, and the budget's client. Totals and lines are copied
    ''' with ID_FACTURA set to LID_FACTURA. Stock is then lowered for each grid line. Each step that
    ''' fails shows a message and returns False, and earlier inserts are left in place.
    ''' </summary>
    Private Function GUARDAR_FACTURA() As Boolean
        Dim SQL_FORM As String = ""
        Dim I As Integer
        Dim STR_NUMERO As String
        Dim LNG_NUMERO As Int64
        Dim LNG_ID_REFERENCIA As Int64
        Dim LNG_STOCK As Int64
        Dim LNG_CANTIDAD As Int64

        'En primer lugar guardamos la cabecera con todos sus datos y sacamos el nuevo id
        Dim LNG_PRESUPUESTO_ID As Int64 = LID_LOCAL 'EN PRIMER LUGAR GUARDAREMOS UNA REFERENCIA DEL REGISTRO PRESUPUESTO
        ' The new invoice's ID is taken before its header is inserted, and the totals and lines
        ' copied below are tied to it. The insert itself does not write an ID column, so this
        ' value must be the ID the inserted row receives.
        LID_FACTURA = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID", False, "")

        '"00000000" Rellenamos de ceros y sacamos 8 digitos para el numero de ticket
        LNG_NUMERO = OBTENER_ID("CS_FACTURAS_TICKET", "NUMERO", False, "")
        STR_NUMERO = Microsoft.VisualBasic.Right("00000000" & LNG_NUMERO.ToString, 8)

        SQL_FORM = " INSERT INTO TBL_FACTURAS_CABECERAS (NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO)"
        SQL_FORM = SQL_FORM & " SELECT " & SQL_FORMATO(STR_NUMERO, 6) & ","
        SQL_FORM = SQL_FORM & SQL_FORMATO(Today.ToShortDateString, 1) & ","
        SQL_FORM = SQL_FORM & SQL_FORMATO(Now.ToShortTimeString, 5) & ","
        ' CLIENTE is read from the budget row itself. The remaining fields are fixed literals:
        ' TIPO 2, FPAGO 1, DEUDA 0 and ELIMINADO 0.
        SQL_FORM = SQL_FORM & "CLIENTE,2,1,0,0 FROM TBL_PRESUPUESTOS_CABECERAS WHERE ID = " & LNG_PRESUPUESTO_ID

        If Not SQL_QUERY(SQL_FORM) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        SQL_FORM = "INSERT INTO TBL_FACTURAS_TOTALES (ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        SQL_FORM = SQL_FORM & " SELECT " & LID_FACTURA & ", SUMA, DTO, BASE_IMP, IVA, TOTAL FROM TBL_PRESUPUESTOS_TOTALES " & _
        "WHERE ID_PRESUPUESTO = " & LNG_PRESUPUESTO_ID

        If Not SQL_QUERY(SQL_FORM) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        SQL_FORM = " INSERT INTO TBL_FACTURAS_LINEAS (ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
        SQL_FORM = SQL_FORM & " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
        SQL_FORM = SQL_FORM & " SELECT " & LID_FACTURA & ", ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
        ' All stored lines of the budget are copied with their own ELIMINADO value. Lines that
        ' GUARDAR soft-deleted arrive on the invoice already marked deleted.
        SQL_FORM = SQL_FORM & " IVA, DESCUENTO, EMPLEADO, ELIMINADO FROM TBL_PRESUPUESTOS_LINEAS WHERE ID_PRESUPUESTO = " & LNG_PRESUPUESTO_ID

        If SQL_QUERY(SQL_FORM) Then
            ' Stock is adjusted from the grid rows, skipping the last entry row, rather than from
            ' the copied database lines.
            For I = 0 To Me.GRID_LINEAS.Rows.Count - 2
                LNG_ID_REFERENCIA = CLng(SQL_FORMATO(Me.GRID_LINEAS.Item(1, I).Value.ToString, 7))

                LNG_STOCK = LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID_REFERENCIA, "")

                'ACTUALIZAMOS EL STOCK CON LO DEVUELTO
                LNG_CANTIDAD = CLng(CDbl(SQL_FORMATO(Me.GRID_LINEAS.Item(4, I).Value.ToString, 7)))
                ' Writes the stock read above minus the line quantity. For example, stock 10 and
                ' quantity 3 store 7, and a negative quantity raises stock. References whose MARCA
                ' is 'SERVICIOS' are excluded by the WHERE clause.
                SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & LNG_STOCK - LNG_CANTIDAD & " WHERE ID = " & LNG_ID_REFERENCIA & " AND MARCA <> 'SERVICIOS'"
                If Not SQL_QUERY(SQL_FORM) Then
                    MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Next
        Else
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Only digits and backspace reach the global discount box, so the amount can only be a whole
    ''' number.
    ''' </summary>
    Private Sub TXT_AD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_AD.KeyPress
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> Microsoft.VisualBasic.Chr(Keys.Back) Then
            e.KeyChar = Microsoft.VisualBasic.Chr(Keys.None)
        End If
    End Sub

    ''' <summary>
    ''' Takes an amount from TXT_AD and turns it into a single percentage written to every line's
    ''' discount cell. It refuses a zero amount, a zero displayed total, or an amount larger than
    ''' the gross sum of quantity times price over the saved rows. Every refusal shows a message and
    ''' clears TXT_AD.
    ''' </summary>
    Private Sub CMD_AD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_AD.Click
        'SE TRATA DE REALIZAR UN DESCUENTO PARA EL CLIENTE, AL VALOR FINAL DEL PRESUPUESTO.
        'EL PROGRAMA LO REPARTIRÁ PROPORCIONALMENTE ENTRE TODAS LAS LINEAS... LAS DA EN TANTO POR CIENTO

        Dim DBL_TOTAL As Double = 0
        Dim DBL_AD As Double = 0
        Dim DBL_TOTAL_PRESUPUESTO As Double = 0
        Dim DBL_DTO As Double


        If STR_FORMATO(TXT_AD.Text, 2, 2) = 0 Then
            MsgBox("EL IMPORTE DE DESCUENTO GLOBAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_AD.Focus()
            TXT_AD.Text = ""
            Return
        Else
            DBL_AD = STR_FORMATO(TXT_AD.Text, 2, 2)
        End If

        If STR_FORMATO(TXT_TOTAL.Text, 2, 2) = 0 Then
            MsgBox("LA SUMA DEL TOTAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_TOTAL.Focus()
            TXT_AD.Text = ""
            Return
        End If

        Dim I As Integer

        'AQUI HAREMOS LOS CALCULOS DE UNA MANERA GLOBAL.. SIN DESGLOSES. 
        DBL_TOTAL_PRESUPUESTO = 0
        ' Gross sum before any line discounts, over every row except the last entry row. For
        ' example, lines of 2×10 and 1×5 give 25.
        For I = 0 To Me.GRID_LINEAS.Rows.Count - 2
            DBL_TOTAL_PRESUPUESTO = DBL_TOTAL_PRESUPUESTO + _
            LNG_FILTRO(Me.GRID_LINEAS.Rows(I).Cells(4).Value) * DBL_FILTRO(Me.GRID_LINEAS.Rows(I).Cells(5).Value)
        Next

        If DBL_AD > DBL_TOTAL_PRESUPUESTO Then
            MsgBox("EL DESCUENTO NO PUEDE VALER MAS QUE EL IMPORTE DEL TICKET", MsgBoxStyle.Exclamation, "ERROR")
            TXT_AD.Focus()
            TXT_AD.Text = ""
            Return
        Else
            DBL_TOTAL = DBL_TOTAL_PRESUPUESTO - DBL_AD
        End If

        ' AHORA PROCEDEMOS A HACER EL REPARTO PROPORCIONAL ... LO HARÉ CON REGLA DE 3:
        'DTO LINEA = TOTAL LINEA * DTO GLOBAL / TOTAL LINEAS EN TANTO POR CIENTO
        DBL_DTO = DBL_TOTAL / DBL_TOTAL_PRESUPUESTO * 100
        ' The same percentage is written into column 7 of every saved row, replacing each line's
        ' own discount. The totals are then recomputed from the new values.
        For I = 0 To Me.GRID_LINEAS.Rows.Count - 2
            Me.GRID_LINEAS.Rows(I).Cells(7).Value = STR_FORMATO(DBL_DTO.ToString, 4, 2)
        Next I

        CALCULAR_TOTALES()
        TXT_AD.Text = ""

    End Sub

End Class
