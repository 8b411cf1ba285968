' Edits one customer debt: it loads the debt with its item lines and the payments recorded against
' it, keeps the amount, paid and pending figures in step as lines change, and writes the header
' and lines back. Ficha must be called to open it. It fills the lookup lists, clears the fields,
' then either loads a stored debt (mode 1) or preselects a client (mode 2), and shows the form
' modally. Grid edits flow through the cell and row handlers into CALCULAR_TOTALES, which sets the
' amount and then calls CALCULAR_PENDIENTE, which reads the paid sum from TBL_GASTOS. Saving goes
' through VALIDAR_CONTROLES and GUARDAR, and a fully paid debt can be turned into a ticket with
' its own lines, totals and stock updates. Every SQL statement is built as text in the shared
' SQL_FORM field.
Imports System.Data.OleDb

Public Class FRM_IMPAGADOS_DETALLE

    ''' <summary>
    ''' Mode passed to Ficha: 1 edits a stored debt and 2 creates one. It decides whether GUARDAR
    ''' inserts or updates, and whether CALCULAR_PENDIENTE reads the paid sum at all.
    ''' </summary>
    Dim INT_ACCION As Integer
    ''' <summary>
    ''' Holds the debt id in mode 1. In mode 2 Ficha first stores the optional client id here, and
    ''' GUARDAR replaces it with the new debt id.
    ''' </summary>
    Dim LID_LOCAL As Long
    ''' <summary>
    ''' Debt kind written to the DEUDA column: 1 while RB_ACUENTA is checked and 2 while RB_DEUDA
    ''' is. It is set from the record on load and kept in step by the radio handler.
    ''' </summary>
    Dim LID_TIPO As Long = 1
    ''' <summary>
    ''' Client id read from the stored record by CARGAR.
    ''' </summary>
    Dim LID_CLIENTE As Long = 0
    ''' <summary>
    ''' Id of the ticket header written by GUARDAR_FACTURA, which CMD_NUEVO_TICKET uses to open that
    ''' ticket.
    ''' </summary>
    Dim LID_FACTURA As Long = 0
    ''' <summary>
    ''' Scratch buffer for every SQL statement in the form. Each method overwrites it, so its
    ''' content is only good until the next method builds a query.
    ''' </summary>
    Dim SQL_FORM As String = ""
    ''' <summary>
    ''' Raised while CARGAR_LINEAS fills the grid from the database and lowered afterwards, on the
    ''' error path too.
    ''' </summary>
    Dim BLN_CARGAR_LINEAS As Boolean = False

#Region "INICIO"

    ''' <summary>
    ''' The Load event only applies colours; all data loading happens in Ficha, which callers use
    ''' instead of Show.
    ''' </summary>
    Private Sub FRM_IMPAGADOS_DETALLE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
    End Sub

#End Region

#Region "CARGAR DATOS"

    '################################################################################
    ' BLOQUE PARA LA CARGA DE DATOS
    '################################################################################

    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)

        '1: Modificacion de un registro existente
        '2: Nuevo registro con opción a seleccionar cliente

        INT_ACCION = sACCION
        LID_LOCAL = LID

        ' The combos are filled before LIMPIAR and CARGAR so that the client and lookup lists
        ' already exist when values are selected in them.
        CARGAR_COMBOS()

        LIMPIAR()

        Select Case sACCION

            Case 1

                CARGAR(LID_LOCAL)

                TXT_PAGADO.Select()

            Case 2

                If LID > 0 Then
                    ' In mode 2 the optional id is a client to preselect.
                    CMB_CLIENTE.SelectedValue = LID
                End If

                DTP_FECHA.Select()

                ' A new debt has no id yet for a payment to point at, so the receipt button stays
                ' off.
                CMD_RECIBO.Enabled = False

        End Select

        ' ShowDialog blocks until a button disposes the form, so Ficha returns only after the user
        ' is done.
        Me.ShowDialog()

    End Sub

    ''' <summary>
    ''' Resets the header to a blank new-debt state with "a cuenta" as the kind; CARGAR overwrites
    ''' these fields in mode 1.
    ''' </summary>
    Private Sub LIMPIAR()

        DTP_FECHA.Value = Today
        CMB_CLIENTE.SelectedValue = 1L
        TXT_CONCEPTO.Text = ""
        RB_ACUENTA.Checked = True
        CHK_COMPLETADO.Checked = False
        CHK_RECIBIDO.Checked = False
        CHK_ENTREGADO.Checked = False
        CMD_NUEVO_TICKET.Enabled = False
        LID_TIPO = 1

        TXT_IMPORTE.Text = "0 €"
        TXT_PAGADO.Text = "0 €"
        TXT_PENDIENTE.Text = "0 €"

    End Sub

    ''' <summary>
    ''' Fills the item lists of the grid's reference, VAT and employee columns and the client combo.
    ''' Reference codes and VAT descriptions are read on one connection, which is disposed before
    ''' the helper calls run.
    ''' </summary>
    Private Sub CARGAR_COMBOS()

        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim CONEXION As OleDbConnection

        '--------------------------------------------------------------------------------
        'REFERENCIAS
        SQL_FORM = "SELECT * FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 ORDER BY MARCA, CODIGO"
        CONEXION = New OleDbConnection(STR_CADENA_CONEXION)
        CONEXION.Open()
        cmd = New OleDbCommand(SQL_FORM, CONEXION)
        dr = cmd.ExecuteReader
        While dr.Read
            Referencia.Items.Add(dr("CODIGO").ToString())
        End While
        dr.Close()
        cmd.Dispose()

        '--------------------------------------------------------------------------------
        'TIPOS DE IVA
        SQL_FORM = "SELECT * FROM TBL_AUX_TIPO_IVA ORDER BY VALOR"
        cmd = New OleDbCommand(SQL_FORM, CONEXION)
        dr = cmd.ExecuteReader
        While dr.Read
            Iva.Items.Add(dr("DESCRIPCION").ToString())
        End While
        dr.Close()
        cmd.Dispose()
        CONEXION.Dispose()

        '--------------------------------------------------------------------------------
        'CLIENTE
        LLENAR_COMBO(CMB_CLIENTE, "SELECT * FROM CS_CLIENTES WHERE ELIMINADO = 0 AND ID > 1 ORDER BY NOM", "NOM", "ID")

        '--------------------------------------------------------------------------------
        'EMPLEADOS
        Dim I As Integer
        ' Employee choices run from 1 up to the EMPLEADOS count in the active control row. A count
        ' of 3 gives "1", "2", "3", and a count of 0 leaves the list empty.
        Dim limite As Integer = CInt(LNG_SCALAR("SELECT EMPLEADOS FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", ""))
        For I = 1 To limite
            Empleado.Items.Add(I.ToString)
        Next I

    End Sub


    ''' <summary>
    ''' Shows the payments linked to this debt through TBL_GASTOS.IMPAGO. Type 1 shows as positive
    ''' and any other type is negated, so an amount of 50 with TIPO 2 shows as -50. Totals are then
    ''' recomputed so the paid figure matches the grid.
    ''' </summary>
    Private Sub LLENAR_GRID_COBROS(ByVal LID As Long)

        SQL_FORM = "SELECT A.ID, A.FECHA, A.DESCRIPCION, IIF(TIPO=1, IMPORTE, IMPORTE * -1) AS TOTAL, B.FPAGO "
        SQL_FORM += " FROM TBL_GASTOS A LEFT JOIN TBL_AUX_FPAGO B ON A.FPAGO = B.ID"
        SQL_FORM += " WHERE A.ELIMINADO = 0 AND IMPAGO = " & LID
        SQL_FORM += " ORDER BY A.FECHA"

        LLENAR_GRID(GRID_COBROS, SQL_FORM, True)

        CALCULAR_TOTALES()

    End Sub

    ''' <summary>
    ''' Reads the TBL_DEUDAS row with this id into the header, then its lines and payments. Any
    ''' failure shows one message, and the fields keep whatever LIMPIAR or the partial load put
    ''' there.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)

        SQL_FORM = "SELECT * FROM TBL_DEUDAS WHERE ID = " & LID

        Dim CONEXION As New OleDbConnection(STR_CADENA_CONEXION)

        Try
            Dim cmd As OleDbCommand
            Dim dr As OleDbDataReader

            CONEXION.Open()
            cmd = New OleDbCommand(SQL_FORM, CONEXION)
            dr = cmd.ExecuteReader

            While dr.Read
                If dr("FECHA_IMPAGO") IsNot DBNull.Value Then
                    DTP_FECHA.Text = STR_FORMATO(dr("FECHA_IMPAGO").ToString, 1, 2)
                End If
                LID_CLIENTE = DBL_FILTRO(dr("ID_CLIENTE").ToString().Trim)
                CMB_CLIENTE.SelectedValue = LID_CLIENTE
                TXT_CONCEPTO.Text = STR_FORMATO(dr("CONCEPTO").ToString, 6, 2)
                TXT_IMPORTE.Text = STR_FORMATO(dr("IMPORTE").ToString, 3, 2)
                TXT_PAGADO.Text = STR_FORMATO(dr("PAGADO").ToString, 3, 2)
                TXT_PENDIENTE.Text = STR_FORMATO(dr("PENDIENTE").ToString, 3, 2)
                ' The check states come from the column text through VB's string-to-Boolean
                ' conversion.
                CHK_COMPLETADO.Checked = dr("COMPLETADO").ToString.Trim
                CHK_RECIBIDO.Checked = dr("RECIBIDO").ToString.Trim
                CHK_ENTREGADO.Checked = dr("ENTREGADO").ToString.Trim

                ' A DEUDA value other than 1 or 2 leaves the radio choice made by LIMPIAR.
                LID_TIPO = dr("DEUDA").ToString
                Select Case LID_TIPO
                    Case 1 : RB_ACUENTA.Checked = True
                    Case 2 : RB_DEUDA.Checked = True
                End Select

                ' CARGAR_LINEAS ends in CALCULAR_TOTALES, so the amount shown is recomputed from
                ' the lines and replaces the stored IMPORTE read just above.
                CARGAR_LINEAS(LID)

            End While

            ' Payments load after the loop, so paid and pending end up taken from TBL_GASTOS
            ' rather than from the stored PAGADO and PENDIENTE.
            LLENAR_GRID_COBROS(LID)

            dr.Close()
            cmd.Dispose()

        Catch ex As Exception
            MsgBox("ERROR CARGANDO LOS DATOS", MsgBoxStyle.Exclamation)
        Finally
            CONEXION.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds GRID_LINEAS from the debt's non-deleted TBL_DEUDAS_LINEAS rows, with the VAT shown
    ''' as its description joined from TBL_AUX_TIPO_IVA. The column order used here (id, reference
    ''' id, code, description, quantity, price, VAT, discount, employee) is the one the index-based
    ''' code in CALCULAR_TOTALES, GUARDAR and GUARDAR_FACTURA reads back.
    ''' </summary>
    Private Sub CARGAR_LINEAS(ByVal LID As Long)

        Dim CONEXION As New OleDbConnection(STR_CADENA_CONEXION)

        Try
            Dim cmd As OleDbCommand
            Dim dr As OleDbDataReader

            CONEXION.Open()

            SQL_FORM = "SELECT A.*, B.DESCRIPCION AS DESC_IVA FROM TBL_DEUDAS_LINEAS A "
            SQL_FORM += " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.IVA = B.ID WHERE A.ELIMINADO = 0 AND A.ID_DEUDA = " & LID
            cmd = New OleDbCommand(SQL_FORM, CONEXION)
            dr = cmd.ExecuteReader

            ' Clearing first stops a reload from appending to rows already shown.
            GRID_LINEAS.Rows.Clear()
            BLN_CARGAR_LINEAS = True
            While dr.Read

                SQL_FORM = "SELECT ELIMINADO FROM TBL_REFERENCIAS WHERE ID = " & DBL_FILTRO(dr("ID_REFERENCIA").ToString)
                Dim STR_CODIGO As String = ""
                ' The code column is filled only when the reference's ELIMINADO lookup yields 0.
                ' Otherwise it stays empty, while the stored reference id still goes into column
                ' 1.
                If LNG_SCALAR(SQL_FORM, "") = 0 Then
                    SQL_FORM = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & DBL_FILTRO(dr("ID_REFERENCIA").ToString)
                    STR_CODIGO = STR_SCALAR(SQL_FORM, "")
                End If

                GRID_LINEAS.Rows.Add(STR_FORMATO(dr("ID").ToString, 7, 2), _
                                    STR_FORMATO(dr("ID_REFERENCIA").ToString, 7, 2), _
                                    STR_FORMATO(STR_CODIGO, 6, 2), _
                                    STR_FORMATO(dr("DESCRIPCION").ToString, 6, 2), _
                                    STR_FORMATO(dr("CANTIDAD").ToString, 6, 2), _
                                    STR_FORMATO(dr("PRECIO").ToString, 3, 2), _
                                    dr("DESC_IVA").ToString.Trim, _
                                    STR_FORMATO(dr("DESCUENTO").ToString, 2, 2), _
                                    STR_FORMATO(dr("EMPLEADO").ToString, 6, 2))
            End While

            dr.Close()
            cmd.Dispose()
            BLN_CARGAR_LINEAS = False

            CALCULAR_TOTALES()

        Catch ex As Exception
            BLN_CARGAR_LINEAS = False
            MsgBox("ERROR CARGANDO LAS LINEAS DEL REGISTRO: " & LID, MsgBoxStyle.Exclamation)
        Finally
            CONEXION.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Sets paid and pending from the payment table and the amount box. Example: amount 100 and
    ''' payments of 40 give pending 60, not completed, and the receipt button on in mode 1. Payments
    ''' of 100 give completed, the ticket button on and the receipt button off.
    ''' </summary>
    Private Sub CALCULAR_PENDIENTE()

        Dim DBL_IMPORTE As Double = 0
        Dim DBL_PAGADO As Double = 0
        Dim DBL_PENDIENTE As Double = 0

        'Constantes       
        SQL_FORM = "SELECT ROUND(SUM(IIF(TIPO=1, IMPORTE, IMPORTE * -1)),2) AS TOTAL "
        SQL_FORM += " FROM TBL_GASTOS A"
        SQL_FORM += " WHERE A.ELIMINADO = 0 AND IMPAGO = " & LID_LOCAL

        'TOTALES
        DBL_IMPORTE = DBL_FILTRO(STR_FORMATO(TXT_IMPORTE.Text, 2, 2))
        ' In mode 2 paid stays 0, since no payment can point at a debt that is not saved yet.
        If INT_ACCION <> 2 Then
            DBL_PAGADO = DBL_SCALAR(SQL_FORM, "")
        End If
        DBL_PENDIENTE = DBL_IMPORTE - DBL_PAGADO

        ' Because the test is ">=", an amount of 0 with nothing paid also counts as completed.
        If DBL_PAGADO >= DBL_IMPORTE Then
            CHK_COMPLETADO.Checked = True
            CMD_NUEVO_TICKET.Enabled = True
            CMD_RECIBO.Enabled = False
        Else
            CHK_COMPLETADO.Checked = False
            CMD_NUEVO_TICKET.Enabled = False
            If INT_ACCION = 1 Then
                CMD_RECIBO.Enabled = True
            End If
        End If

        ' All three boxes are rewritten in currency format, which also normalises an amount typed
        ' by hand.
        TXT_IMPORTE.Text = STR_FORMATO(DBL_IMPORTE.ToString, 3, 2)
        TXT_PAGADO.Text = STR_FORMATO(DBL_PAGADO.ToString, 3, 2)
        TXT_PENDIENTE.Text = STR_FORMATO(DBL_PENDIENTE.ToString, 3, 2)

    End Sub

    ''' <summary>
    ''' Sums quantity × price per grid row, subtracts each row's percentage discount, writes the net
    ''' as the amount and hands on to CALCULAR_PENDIENTE. Example: 2 × 10 with a discount of 5 gives
    ''' 20 − 1 = 19. The quantity goes through CLng, so a fractional quantity is rounded before the
    ''' multiplication.
    ''' </summary>
    Private Sub CALCULAR_TOTALES()

        Dim INT_I As Integer
        Dim DBL_TOTAL As Double = 0
        Dim DBL_PARCIAL_DTO As Double = 0
        Dim DBL_PARCIAL_IMPORTE As Double = 0
        Dim DBL_TOTAL_GENERAL As Double = 0
        Dim DBL_TOTAL_DTO As Double = 0

        For INT_I = 0 To GRID_LINEAS.Rows.Count - 1

            'CALCULAR EL TOTAL BRUTO
            DBL_PARCIAL_IMPORTE = CLng(GRID_LINEAS.Rows(INT_I).Cells(4).Value) * CDbl(GRID_LINEAS.Rows(INT_I).Cells(5).Value)
            DBL_TOTAL += DBL_PARCIAL_IMPORTE

            'CALCULAR DESCUENTO
            DBL_PARCIAL_DTO = DBL_PARCIAL_IMPORTE * DBL_FILTRO(CStr(GRID_LINEAS.Rows(INT_I).Cells(7).Value)) / 100
            DBL_TOTAL_DTO += DBL_PARCIAL_DTO

        Next

        'CALCULAR TOTAL NETO
        DBL_TOTAL_GENERAL = DBL_TOTAL - DBL_TOTAL_DTO

        ' This overwrites any amount typed in the box whenever the lines change.
        TXT_IMPORTE.Text = STR_FORMATO(DBL_TOTAL_GENERAL.ToString, 3, 2)

        CALCULAR_PENDIENTE()

    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, because one change raises the event on the button
    ''' being checked and on the one being cleared.
    ''' </summary>
    Private Sub PNL_TIPO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_ACUENTA.CheckedChanged, RB_DEUDA.CheckedChanged
        If RB_DEUDA.Checked = True Then
            LID_TIPO = 2
        ElseIf RB_ACUENTA.Checked = True Then
            LID_TIPO = 1
        End If
    End Sub


    ''' <summary>
    ''' Opens the clicked payment for editing, then reloads the payments. If the header still
    ''' validates, the debt is saved so the stored paid, pending and completed values follow the
    ''' edited payment. An exception in any of these steps ends the handler without a message.
    ''' </summary>
    Private Sub GRID_COBROS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_COBROS.DoubleClick

        Try

            If GRID_COBROS.Rows.Count < 1 Then Exit Sub

            FRM_GASTOS_DETALLE.Ficha(1, GRID_COBROS.CurrentRow.Cells("ID").Value)

            LLENAR_GRID_COBROS(LID_LOCAL)

            If VALIDAR_CONTROLES() Then
                GUARDAR()
            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "ACCIONES DE CONTROL"

    '################################################################################
    ' BLOQUE PARA LAS ACCIONES DE CONTROL
    '################################################################################

    Private Sub CMD_SALIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing closes the form and ends the ShowDialog call in Ficha; nothing is saved.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The form closes only after validation and a successful save; otherwise it stays open with
    ''' the entered data.
    ''' </summary>
    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click

        If VALIDAR_CONTROLES() = False Then Exit Sub

        If GUARDAR() = True Then
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' A new debt has nothing stored, so deleting just closes the form. For a stored debt only a
    ''' Yes answer goes on.
    ''' </summary>
    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click

        Select Case INT_ACCION

            Case 2
                Me.Dispose()

            Case 1

                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If

                ' The debt and then its payments are flagged ELIMINADO = 1 rather than removed. If
                ' flagging the debt fails, the payments are not touched.
                SQL_FORM = "UPDATE TBL_DEUDAS SET ELIMINADO = 1  WHERE ID = " & LID_LOCAL
                If Not SQL_QUERY(SQL_FORM) Then
                    MsgBox("ERROR BORRANDO DEUDA", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                SQL_FORM = "UPDATE TBL_GASTOS SET ELIMINADO = 1 WHERE IMPAGO = " & LID_LOCAL
                If Not SQL_QUERY(SQL_FORM) Then
                    MsgBox("ERROR BORRANDO LOS MOVIMIENTOS ASOCIADOS A LA DEUDA", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                Me.Dispose()

        End Select
    End Sub

    ''' <summary>
    ''' After the client form closes, the combo is refilled so that a client just created can be
    ''' chosen.
    ''' </summary>
    Private Sub CMD_CLIENTE_NUEVO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_CLIENTE_NUEVO.Click
        FRM_CLIENTES_DETALLE.Ficha(2, 0)
        LLENAR_COMBO(CMB_CLIENTE, "SELECT * FROM CS_CLIENTES WHERE ELIMINADO = 0 AND ID > 1 ORDER BY NOM", "NOM", "ID")
    End Sub

    ''' <summary>
    ''' Opens a new payment in mode 2 for this debt, then reloads the payments and re-saves the
    ''' header so PAGADO and PENDIENTE include it. CALCULAR_PENDIENTE enables this button only in
    ''' mode 1 with an amount still pending.
    ''' </summary>
    Private Sub CMD_RECIBO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_RECIBO.Click
        FRM_GASTOS_DETALLE.Ficha(2, LID_LOCAL)
        LLENAR_GRID_COBROS(LID_LOCAL)
        If VALIDAR_CONTROLES() Then
            GUARDAR()
        End If
    End Sub

    ''' <summary>
    ''' The debt is validated and saved before the ticket is written, so the ticket copies the
    ''' client and lines just stored. If the ticket then fails, the debt save still stands.
    ''' </summary>
    Private Sub CMD_NUEVO_TICKET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO_TICKET.Click

        If VALIDAR_CONTROLES() = False Then Exit Sub

        If GUARDAR() = False Then Exit Sub

        If GUARDAR_FACTURA() Then
            ' This form is hidden before the ticket form opens on the new ticket id, and closed
            ' after it (under Mono a dialog opened after its owner is disposed ends at once).
            Me.Hide()
            FRM_FACTURAS_DETALLE.Ficha(1, LID_FACTURA)
            Me.Dispose()
        Else
            MsgBox("ERROR GUARDANDO EL TICKET A PARTIR DE LA DEUDA")
        End If

    End Sub

    ''' <summary>
    ''' Writes the header and then the lines, and returns False at the first failing statement.
    ''' Statements already run stay applied.
    ''' </summary>
    Private Function GUARDAR() As Boolean

        Select Case INT_ACCION

            Case 2

                ' From here on LID_LOCAL is the debt id. If a line then fails, INT_ACCION becomes 1
                ' (below), so saving again updates this debt.
                LID_LOCAL = OBTENER_ID("TBL_DEUDAS", "ID", False, "")

                ' The header values come from the controls after VALIDAR_CONTROLES has recomputed
                ' amount, paid and pending.
                SQL_FORM = "INSERT INTO TBL_DEUDAS (FECHA_IMPAGO, ID_CLIENTE, CONCEPTO, IMPORTE, PAGADO, PENDIENTE, RECIBIDO, ENTREGADO, COMPLETADO, DEUDA, ELIMINADO)"
                SQL_FORM += " VALUES ("
                SQL_FORM += SQL_FORMATO(DTP_FECHA.Text, 1) & ","
                SQL_FORM += COMBO_FORMATO(CMB_CLIENTE) & ","
                SQL_FORM += SQL_FORMATO(TXT_CONCEPTO.Text, 6) & ","
                SQL_FORM += SQL_FORMATO(TXT_IMPORTE.Text, 2) & ","
                SQL_FORM += SQL_FORMATO(TXT_PAGADO.Text, 2) & ","
                SQL_FORM += SQL_FORMATO(TXT_PENDIENTE.Text, 2) & ","
                SQL_FORM += BOOL_FORMATO(CHK_RECIBIDO.Checked) & ","
                SQL_FORM += BOOL_FORMATO(CHK_ENTREGADO.Checked) & ","
                SQL_FORM += BOOL_FORMATO(CHK_COMPLETADO.Checked) & ","
                SQL_FORM += LID_TIPO & ",0)"

            Case 1

                SQL_FORM = "UPDATE TBL_DEUDAS"
                SQL_FORM += " SET FECHA_IMPAGO = " & SQL_FORMATO(DTP_FECHA.Text, 1) & ","
                SQL_FORM += " ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & ","
                SQL_FORM += " CONCEPTO = " & SQL_FORMATO(TXT_CONCEPTO.Text, 6) & ","
                SQL_FORM += " IMPORTE = " & SQL_FORMATO(TXT_IMPORTE.Text, 2) & ","
                SQL_FORM += " PAGADO = " & SQL_FORMATO(TXT_PAGADO.Text, 2) & ","
                SQL_FORM += " PENDIENTE = " & SQL_FORMATO(TXT_PENDIENTE.Text, 2) & ","
                SQL_FORM += " RECIBIDO = " & BOOL_FORMATO(CHK_RECIBIDO.Checked) & ","
                SQL_FORM += " ENTREGADO = " & BOOL_FORMATO(CHK_ENTREGADO.Checked) & ","
                SQL_FORM += " COMPLETADO = " & BOOL_FORMATO(CHK_COMPLETADO.Checked) & ","
                SQL_FORM += " DEUDA = " & LID_TIPO
                SQL_FORM += " WHERE ID = " & LID_LOCAL

        End Select

        ' The single header statement built above, insert or update, runs here for both modes.
        If SQL_QUERY(SQL_FORM) = False Then
            MsgBox("ERROR ACTUALIZANDO LA DEUDA", MsgBoxStyle.Exclamation)
            Return False
        End If

        Dim INT_I As Integer
        Dim LNG_ID_TIPO_IVA As Long
        Dim STR_CADENA_EXISTENTES As String
        Dim INT_J As Integer
        Dim LNG_EXISTENTE_ID As Long
        Dim LNG_LINEA_EXISTENTE As Long

        Select Case INT_ACCION

            Case 2

                ' Rows are stored up to Count − 2, so the grid's last row is never saved.
                For INT_I = 0 To GRID_LINEAS.Rows.Count - 2

                    ' The grid holds the VAT description, and this lookup turns it back into the
                    ' TBL_AUX_TIPO_IVA id that is stored.
                    LNG_ID_TIPO_IVA = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(6, INT_I).Value.ToString, 6), "")

                    SQL_FORM = " INSERT INTO TBL_DEUDAS_LINEAS (ID_DEUDA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
                    SQL_FORM += " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
                    SQL_FORM += " VALUES ("
                    SQL_FORM += LID_LOCAL & ","
                    SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(1, INT_I).Value.ToString, 7) & ","
                    SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(2, INT_I).Value.ToString, 6) & ","
                    SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(3, INT_I).Value.ToString, 6) & ","
                    SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(4, INT_I).Value.ToString, 7) & ","
                    SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(5, INT_I).Value.ToString, 2) & ","
                    SQL_FORM += LNG_ID_TIPO_IVA & ","
                    SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(7, INT_I).Value.ToString, 2) & ","
                    SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(8, INT_I).Value.ToString, 7) & ",0)"

                    If SQL_QUERY(SQL_FORM) = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA DEUDA ...", MsgBoxStyle.Exclamation)
                        INT_ACCION = 1
                        Return False
                    End If

                Next

            Case 1

                STR_CADENA_EXISTENTES = ""
                ' Mode 1 syncs the stored lines with the grid. A row whose id column names a line
                ' of this debt is updated and any other row is inserted. Each id handled is
                ' collected so that the soft delete below spares it.
                For INT_J = 0 To GRID_LINEAS.Rows.Count - 2

                    LNG_EXISTENTE_ID = GRID_LINEAS.Rows(INT_J).Cells(0).Value
                    LNG_LINEA_EXISTENTE = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(6, INT_J).Value.ToString, 6), "")
                    ' Matching on both line id and debt id keeps a grid row from updating a line
                    ' that belongs to another debt.
                    If LNG_SCALAR("SELECT COUNT(*) FROM TBL_DEUDAS_LINEAS WHERE ID = " & LNG_EXISTENTE_ID & " AND ID_DEUDA = " & LID_LOCAL, "") > 0 Then

                        SQL_FORM = " UPDATE TBL_DEUDAS_LINEAS SET"
                        SQL_FORM += " ID_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS.Item(1, INT_J).Value.ToString, 7) & ","
                        SQL_FORM += " COD_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS.Item(2, INT_J).Value.ToString, 6) & ","
                        SQL_FORM += " DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(3, INT_J).Value.ToString, 6) & ","
                        SQL_FORM += " CANTIDAD = " & SQL_FORMATO(GRID_LINEAS.Item(4, INT_J).Value.ToString, 7) & ","
                        SQL_FORM += " PRECIO = " & SQL_FORMATO(GRID_LINEAS.Item(5, INT_J).Value.ToString, 2) & ","
                        SQL_FORM += " IVA = " & LNG_LINEA_EXISTENTE & ","
                        SQL_FORM += " DESCUENTO = " & SQL_FORMATO(GRID_LINEAS.Item(7, INT_J).Value.ToString, 2) & ","
                        SQL_FORM += " EMPLEADO = " & SQL_FORMATO(GRID_LINEAS.Item(8, INT_J).Value.ToString, 7)
                        SQL_FORM += " WHERE ID = " & LNG_EXISTENTE_ID
                    Else

                        ' A new line gets its id from OBTENER_ID, and it is that value that goes
                        ' into the kept list.
                        LNG_EXISTENTE_ID = OBTENER_ID("TBL_DEUDAS_LINEAS", "ID", False, "")

                        SQL_FORM = " INSERT INTO TBL_DEUDAS_LINEAS (ID_DEUDA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
                        SQL_FORM += " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
                        SQL_FORM += " VALUES ("
                        SQL_FORM += LID_LOCAL & ","
                        SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(1, INT_J).Value.ToString, 7) & ","
                        SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(2, INT_J).Value.ToString, 6) & ","
                        SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(3, INT_J).Value.ToString, 6) & ","
                        SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(4, INT_J).Value.ToString, 7) & ","
                        SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(5, INT_J).Value.ToString, 2) & ","
                        SQL_FORM += LNG_LINEA_EXISTENTE & ","
                        SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(7, INT_J).Value.ToString, 2) & ","
                        SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(8, INT_J).Value.ToString, 7) & ",0)"

                    End If

                    If SQL_QUERY(SQL_FORM) = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA DEUDA ...", MsgBoxStyle.Exclamation)
                        Return False
                    End If

                    ' The list grows as "12,15,18,", and the trailing comma is cut off before use.
                    STR_CADENA_EXISTENTES += LNG_EXISTENTE_ID.ToString & ","

                Next

                'MARCAR COMO ELIMINADAS TODAS LAS LINEAS QUE NO SE HAN LISTADO EN EL BLOQUE ANTERIOR
                STR_CADENA_EXISTENTES = STR_CADENA_EXISTENTES.Substring(0, Len(STR_CADENA_EXISTENTES) - 1)
                SQL_FORM = "UPDATE TBL_DEUDAS_LINEAS SET ELIMINADO = 1 WHERE ID_DEUDA = " & LID_LOCAL & " AND ID NOT IN (" & STR_CADENA_EXISTENTES & ")"
                If SQL_QUERY(SQL_FORM) = False Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA DEUDA ...", MsgBoxStyle.Exclamation)
                    Return False
                End If

        End Select

        'SI LLEGA HASTA AQUI SALIO OK
        Return True

    End Function

    ''' <summary>
    ''' The checks run in order and stop at the first failure, focusing the control to correct.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean

        Dim DBL_COMBO As Double = 0
        DBL_COMBO = COMBO_FORMATO(CMB_CLIENTE)

        ' A 0 from COMBO_FORMATO is treated as no client chosen.
        If DBL_COMBO = 0 Then
            MsgBox("DEBE SELECCIONAR EL CLIENTE ANTES DE CONTINUAR")
            CMB_CLIENTE.Focus()
            Return False
        End If

        If TXT_IMPORTE.Text = "" Then
            MsgBox("EL CAMPO IMPORTE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_IMPORTE.Focus()
            Return False
        End If

        If CDbl(STR_FORMATO(TXT_IMPORTE.Text, 2, 2)) = 0 Then
            MsgBox("EL CAMPO IMPORTE NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_IMPORTE.Focus()
            Return False
        End If

        ' Paid and pending are refreshed from the payments before the paid-over-amount check
        ' below, so that check uses the sum stored in TBL_GASTOS.
        CALCULAR_PENDIENTE()

        If TXT_CONCEPTO.Text = "" Then
            MsgBox("EL CAMPO CONCEPTO NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_CONCEPTO.Focus()
            Return False
        End If

        If CDbl(STR_FORMATO(TXT_PAGADO.Text, 2, 2)) > CDbl(STR_FORMATO(TXT_IMPORTE.Text, 2, 2)) Then
            MsgBox("EL CAMPO PAGADO NO PUEDE SER SUPERIOR A LA DEUDA TOTAL ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_PAGADO.Focus()
            Return False
        End If

        If GRID_LINEAS.RowCount = 0 Then
            MsgBox("DEBE INTRODUCIR LINEAS EN LA FACTURA PARA PODER GUARDARLA... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            GRID_LINEAS.Focus()
            Return False
        End If

        Dim INT_I As Integer

        ' A line typed by hand may leave columns 1 and 2 as Nothing, and setting them to "" lets
        ' GUARDAR call ToString on them. Description (column 3) and employee (column 8) must be
        ' filled in.
        For INT_I = 0 To GRID_LINEAS.Rows.Count - 2

            If GRID_LINEAS.Rows(INT_I).Cells(1).Value Is Nothing Then GRID_LINEAS.Rows(INT_I).Cells(1).Value = ""
            If GRID_LINEAS.Rows(INT_I).Cells(2).Value Is Nothing Then GRID_LINEAS.Rows(INT_I).Cells(2).Value = ""

            If GRID_LINEAS.Rows(INT_I).Cells(3).Value = "" Then
                MsgBox("SE HAN ENCONTRADO LINEAS CON LA DESCRIPCION DE LA REFERENCIA EN BLANCO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False
            End If

            If GRID_LINEAS.Rows(INT_I).Cells(8).Value = "" Then
                MsgBox("SE HAN ENCONTRADO LINEAS SIN EMPLEADO ASIGNADO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False
            End If

        Next

        Return True

    End Function

    ''' <summary>
    ''' Turns the debt into a ticket: a header with the next ticket number, one totals row, then
    ''' each line followed by its stock deduction. It stops at the first failing statement, and rows
    ''' already written remain.
    ''' </summary>
    Private Function GUARDAR_FACTURA() As Boolean

        '=================================================================================
        'PREPARAR LOS VALORES NECESARIOS PARA EL INSERT
        '=================================================================================

        'DEFINIMOS EL ID DE LA FACTURA
        LID_FACTURA = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID", False, "")

        'formateamos los ceros que anteceden al número de factura real
        Dim STR_FORMATO_FACTURAS As String = "00000000"

        'declaramos las variables de la consulta
        Dim DBL_SUMA As Double
        Dim DBL_BASEIMP As Double
        Dim DBL_DTO As Double
        Dim DBL_TRABAJO As Double
        Dim DBL_PARCIAL_DTO As Double
        Dim LNG_PARCIAL_DTO As Double
        Dim LNG_SUMA_DTOS As Double

        'Formateamos el número de la factura sumando los ceros anteriores al número real
        Dim STR_REFERENCIA As String
        ' The ticket number is the next value OBTENER_ID gives for CS_FACTURAS_TICKET.NUMERO.
        Dim LNG_NUMERO As Long = OBTENER_ID("CS_FACTURAS_TICKET", "NUMERO", False, "")
        Dim INT_I As Integer
        Dim INT_J As Integer
        Dim LNG_ID_REFERENCIA As Long
        Dim LNG_STOCK_BASE As Long
        Dim LNG_STOCK_ACTUAL As Long
        Dim LNG_ID_TIPO_IVA As Long

        ' Pads the number to eight digits. Example: 123 becomes "00000000123", and the rightmost
        ' eight characters give "00000123".
        STR_REFERENCIA = Microsoft.VisualBasic.Right(STR_FORMATO_FACTURAS & LNG_NUMERO.ToString, 8)

        '=================================================================================
        'ARCHIVAMOS LOS DATOS DE LA FACTURA Y CABECERA EN LAS TABLAS CORRESPONDIENTES
        '=================================================================================

        SQL_FORM = " INSERT INTO TBL_FACTURAS_CABECERAS (NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO)"
        SQL_FORM += " VALUES ("
        SQL_FORM += SQL_FORMATO(STR_REFERENCIA, 6) & ","
        SQL_FORM += SQL_FORMATO(DTP_FECHA.Value.ToShortDateString, 1) & ","
        SQL_FORM += SQL_FORMATO(Now.ToShortTimeString, 5) & ","
        ' The client and the debt id go on the header; the other two literals are fixed values for
        ' the TIPO and FPAGO columns.
        SQL_FORM += COMBO_FORMATO(CMB_CLIENTE) & ",2,1," & LID_LOCAL & ",0)"

        If SQL_QUERY(SQL_FORM) = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        '=================================================================================
        'ARCHIVAMOS LOS TOTALES DE LA FACTURA
        '=================================================================================

        DBL_SUMA = 0
        LNG_PARCIAL_DTO = 0
        DBL_BASEIMP = 0
        DBL_DTO = 0
        LNG_SUMA_DTOS = 0
        DBL_PARCIAL_DTO = 0
        DBL_TRABAJO = 0

        'CALCULAMOS LOS VALORES NECESARIOS
        For INT_I = 0 To GRID_LINEAS.Rows.Count - 1

            'SUMA/IMPORTE TOTAL: cantidad * precio
            LNG_PARCIAL_DTO = CLng(GRID_LINEAS.Rows(INT_I).Cells(4).Value) * CDbl(GRID_LINEAS.Rows(INT_I).Cells(5).Value)
            ' For each line, gross is quantity × price and net is gross less the line's
            ' percentage. The base is net × 100 / (100 + the number parsed from the VAT cell).
            ' Example: 2 × 10 with 10% and a cell that parses to 21 gives gross 20, net 18 and
            ' base 14.88. The VAT total is net minus base, here 3.12.
            DBL_SUMA += LNG_PARCIAL_DTO

            'IMPORTE DE LA LINEA CON SU DESCUENTO
            DBL_PARCIAL_DTO = LNG_PARCIAL_DTO * (1 - DBL_FILTRO(CStr(GRID_LINEAS.Rows(INT_I).Cells(7).Value)) / 100)
            LNG_SUMA_DTOS += DBL_PARCIAL_DTO

            'CALCULAMOS LA BASE IMPONIBLE
            DBL_TRABAJO = DBL_PARCIAL_DTO * 100 / (CLng(SQL_FORMATO(CStr(GRID_LINEAS.Rows(INT_I).Cells(6).Value), 7)) + 100)
            DBL_BASEIMP += DBL_TRABAJO

        Next

        'CALCULAMOS EL IVA
        DBL_DTO = LNG_SUMA_DTOS - DBL_BASEIMP

        'ARCHIVAMOS LOS TOTALES
        SQL_FORM = "INSERT INTO TBL_FACTURAS_TOTALES (ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        SQL_FORM += " VALUES ("
        SQL_FORM += LID_FACTURA & ","
        SQL_FORM += SQL_FORMATO(DBL_SUMA.ToString, 2) & ","
        SQL_FORM += SQL_FORMATO(DBL_SUMA - LNG_SUMA_DTOS.ToString, 2) & ","
        SQL_FORM += SQL_FORMATO(DBL_BASEIMP.ToString, 2) & ","
        SQL_FORM += SQL_FORMATO(DBL_DTO.ToString, 2) & ","
        SQL_FORM += SQL_FORMATO(LNG_SUMA_DTOS.ToString, 2) & ")"

        If SQL_QUERY(SQL_FORM) = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        '=================================================================================
        'ARCHIVAMOS LAS LINEAS DEL TICKET
        '=================================================================================

        For INT_J = 0 To GRID_LINEAS.Rows.Count - 2

            ' The same description-to-id VAT lookup as in GUARDAR.
            LNG_ID_TIPO_IVA = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(6, INT_J).Value.ToString, 6), "")

            SQL_FORM = " INSERT INTO TBL_FACTURAS_LINEAS (ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
            SQL_FORM += " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
            SQL_FORM += " VALUES ("
            SQL_FORM += LID_FACTURA & ","
            SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(1, INT_J).Value.ToString, 7) & ","
            SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(2, INT_J).Value.ToString, 6) & ","
            SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(3, INT_J).Value.ToString, 6) & ","
            SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(4, INT_J).Value.ToString, 7) & ","
            SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(5, INT_J).Value.ToString, 2) & ","
            SQL_FORM += LNG_ID_TIPO_IVA & ","
            SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(7, INT_J).Value.ToString, 2) & ","
            SQL_FORM += SQL_FORMATO(GRID_LINEAS.Item(8, INT_J).Value.ToString, 7) & ",0)"

            If SQL_QUERY(SQL_FORM) Then

                'AHORA COMPROBAMOS EL STOCK DE LA REFERENCIA PARA RESTAR LO OPORTUNO
                LNG_ID_REFERENCIA = SQL_FORMATO(GRID_LINEAS.Item(1, INT_J).Value.ToString, 7)
                ' Stock is read, reduced by the line quantity and written back, so stock 10 with
                ' quantity 3 becomes 7. References whose MARCA is 'SERVICIOS' are not updated, and
                ' a negative quantity raises stock.
                LNG_STOCK_BASE = LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID_REFERENCIA, "")
                LNG_STOCK_ACTUAL = CLng(CDbl(SQL_FORMATO(GRID_LINEAS.Item(4, INT_J).Value.ToString, 7)))

                SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & LNG_STOCK_BASE - LNG_STOCK_ACTUAL & " WHERE ID = " & LNG_ID_REFERENCIA & " AND MARCA <> 'SERVICIOS'"
                If Not SQL_QUERY(SQL_FORM) Then
                    MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                    Return False
                End If

            Else
                MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL TICKET ...", MsgBoxStyle.Exclamation)
                Return False
            End If

        Next

        'SI LLEGA HASTA AQUI SALI POR PUERTA
        Return True

    End Function

#End Region

#Region "ACCIONES GRID"

    '################################################################################
    ' BLOQUE PARA LAS ACCIONES DE GRID
    '################################################################################

    Private Sub GRID_LINEAS_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit

        '################################################################################
        ' COLUMNA REFERENCIA
        '################################################################################

        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then

            ' Handles a reference code typed into the cell, compared against the upper-cased
            ' stored CODIGO.
            Dim STR_REFERENCIA As String = GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value
            If STR_REFERENCIA Is Nothing Then Exit Sub

            Dim LNG_ID As Long
            LNG_ID = LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE UCASE(CODIGO) = " & SQL_FORMATO(STR_REFERENCIA, 6), "").ToString.ToUpper

            ' An unknown code empties the cell and skips the totals update.
            If LNG_ID = 0 Then
                GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value = ""
                Exit Sub
            End If

            Dim LNG_ID_IVA As Long
            LNG_ID_IVA = LNG_SCALAR("SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID, "")

            GRID_LINEAS("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LNG_ID
            ' Name, price and VAT are filled only when they are empty, so values already on the
            ' row are kept. Picking from the list instead overwrites them.
            If GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR("SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID, "")
            End If
            If GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(STR_SCALAR("SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID, ""), 3, 2)
            End If
            If GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ID = " & LNG_ID_IVA, "")
            End If

            CALCULAR_TOTALES()

        End If

        '################################################################################
        ' COLUMNA CANTIDAD
        '################################################################################

        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then

            ' An empty, "0" or "00" quantity becomes 1, so a line always has a quantity.
            If GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "" Or GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "0" Or GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "00" Then
                GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            End If

            CALCULAR_TOTALES()

        End If

        '################################################################################
        ' COLUMNA PRECIO
        '################################################################################

        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Then

            ' An empty price becomes "0,00 €"; any other value is re-formatted as currency.
            If GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 €"
            Else
                GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value, 3, 2)
            End If

            CALCULAR_TOTALES()

        End If

        '################################################################################
        ' COLUMNA DESCUENTO
        '################################################################################

        If GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then

            ' An empty discount becomes "0"; any other value is normalised through STR_FORMATO.
            If GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
            Else
                GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value, 2, 2)
            End If

            CALCULAR_TOTALES()

        End If

    End Sub

    Private Sub GRID_LINEAS_EDITINGCONTROLSHOWING(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles GRID_LINEAS.EditingControlShowing

        '################################################################################
        ' FILTRO DE ENTRADA DE DATOS EN LA LINEA
        '################################################################################

        If TypeOf e.Control Is TextBox Then
            ' The grid reuses its editing controls, so removing the handler before adding it keeps
            ' it attached only once.
            Dim tb As TextBox = e.Control
            RemoveHandler tb.KeyPress, AddressOf VALIDAR_KEYPRESS
            AddHandler tb.KeyPress, AddressOf VALIDAR_KEYPRESS
        End If

        '################################################################################
        ' FILTRO DE ENTRADA DE DATOS EN LA LINEA
        '################################################################################

        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then

            Dim dgv As DataGridViewComboBoxEditingControl = e.Control

            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                ' The reference column's combo accepts typing and suggests matching codes from its
                ' item list.
                dgv.DropDownStyle = ComboBoxStyle.DropDown
                dgv.AutoCompleteMode = AutoCompleteMode.Suggest
            End If

            RemoveHandler dgv.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged ' Used to remove the event handler if it already has been added.
            AddHandler dgv.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged

        End If

    End Sub

    ''' <summary>
    ''' Runs once per edit session: it detaches itself at the end, and EditingControlShowing
    ''' attaches it again on the next edit.
    ''' </summary>
    Private Sub VALIDAR_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim DCB_SENDER As ComboBox = sender

        '################################################################################
        ' SI CAMBIA EL VALOR DE LA REFERENCIA, CARGAR EL VALOR Y AUTOCOMPLETAR LO NECESARIO
        '################################################################################

        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then

            Dim STR_REFERENCIA As String
            Dim LNG_ID As Long
            Dim LNG_ID_IVA As Long
            ' Picking a reference resets the whole row: reference id, code, name, price and VAT
            ' come from TBL_REFERENCIAS, with quantity 1, discount 0 and employee 1.
            STR_REFERENCIA = DCB_SENDER.Items.Item(DCB_SENDER.SelectedIndex).ToString
            LNG_ID = LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE CODIGO = " & SQL_FORMATO(STR_REFERENCIA, 6), "")
            LNG_ID_IVA = LNG_SCALAR("SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID, "")

            GRID_LINEAS("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LNG_ID
            GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value = STR_REFERENCIA
            GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR("SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID, "")
            GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(STR_SCALAR("SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID, ""), 3, 2)
            GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ID = " & LNG_ID_IVA, "")
            GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
            GRID_LINEAS("empleado", GRID_LINEAS.CurrentRow.Index).Value = "1"

            CALCULAR_TOTALES()

        End If

        '################################################################################
        ' SI CAMBIA EL VALOR DEL IVA, CARGAR EL VALOR, ESTO OBLIGA A RECALCULUAR LOS TOTALES
        '################################################################################

        If GRID_LINEAS.CurrentCell.ColumnIndex = 6 Then

            GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value = DCB_SENDER.Items.Item(DCB_SENDER.SelectedIndex).ToString
            ' EndEdit commits the VAT choice so that CALCULAR_TOTALES reads the new cell value.
            GRID_LINEAS.EndEdit()
            CALCULAR_TOTALES()

        End If

        RemoveHandler DCB_SENDER.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged

    End Sub

    ''' <summary>
    ''' Key filter shared by the grid's text editors; the rule applied depends on the current
    ''' column.
    ''' </summary>
    Private Sub VALIDAR_KEYPRESS(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        '################################################################################
        ' FILTRO DE ENTRADA DE DATOS EN LA LINEA CANTIDAD
        '################################################################################

        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            ' Quantity accepts digits and backspace, plus "-" only as the first character, so a
            ' line can be negative.
            If Not IsNumeric(e.KeyChar) And Not e.KeyChar = ControlChars.Back And Not e.KeyChar = "-" Then
                e.KeyChar = ""
            End If
            If e.KeyChar = "-" And DirectCast(sender, TextBox).Text.Length > 0 Then
                e.KeyChar = ""
            End If
        End If

        '################################################################################
        ' FILTRO DE ENTRADA DE DATOS EN LA LINEA DESCUENTO
        '################################################################################

        If GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then
            ' Discount accepts digits and backspace only, so the percentage is whole.
            If Not IsNumeric(e.KeyChar) And Not e.KeyChar = ControlChars.Back Then
                e.KeyChar = ""
            End If
        End If

        '################################################################################
        ' FILTRO DE ENTRADA DE DATOS EN LA LINEA IMPORTE
        '################################################################################

        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Then
            ' Price accepts digits, backspace and one comma as the decimal separator, but the
            ' comma not as the first character.
            If Not IsNumeric(e.KeyChar) And Not e.KeyChar = ControlChars.Back And Not e.KeyChar = "," Then
                e.KeyChar = ""
            End If
            If e.KeyChar = "," Then
                If DirectCast(sender, TextBox).Text.Length = 0 Then e.KeyChar = ""
                If InStr(DirectCast(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Gives a new row without a stored id its defaults: quantity 1, discount 0, price "0,00 €",
    ''' the VAT marked DEFECTO = -1, and employee always 1.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GRID_LINEAS.RowsAdded

        If GRID_LINEAS.CurrentRow Is Nothing Then Exit Sub

        Dim STR_DEFAULT_IVA As String = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE DEFECTO = -1", "")

        ' Rows loaded from the database carry an ID and keep their loaded values.
        If GRID_LINEAS("ID", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            If GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            If GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
            GRID_LINEAS("empleado", GRID_LINEAS.CurrentRow.Index).Value = "1"
            If GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 €"
            If GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_DEFAULT_IVA
        End If

    End Sub

    ''' <summary>
    ''' On leaving a row, the end-edit logic reruns for the current cell, then the totals are
    ''' recomputed.
    ''' </summary>
    Private Sub GRID_LINEAS_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.RowValidated
        GRID_LINEAS_CellEndEdit(sender, e)
        CALCULAR_TOTALES()
    End Sub

#End Region

#Region "DESCUENTO GLOBAL"

    ''' <summary>
    ''' The global discount box takes digits and backspace only, so the discount amount is whole.
    ''' </summary>
    Private Sub TXT_AD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_AD.KeyPress

        '################################################################################
        ' FILTRO DE ENTRADA DE DATOS EN LA LINEA DESCUENTO
        '################################################################################

        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = ControlChars.Back Then
            e.KeyChar = ""
        End If

    End Sub

    ''' <summary>
    ''' Spreads a fixed discount amount over all lines. It needs a non-zero amount, a non-zero
    ''' total, and an amount no larger than the gross sum of quantity × price.
    ''' </summary>
    Private Sub CMD_AD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_AD.Click

        '################################################################################
        ' APLICAR EL DESCUENTO INTRODUCIDO A TODAS LAS LINEAS DE LA FACTURA
        '################################################################################

        Dim DBL_BASE As Double = 0
        Dim DBL_DTO As Double = 0
        Dim DBL_TOTAL As Double = 0
        Dim DBL_PORCENTAJE As Double

        '################################################################################
        ' VALIDAR DATOS
        '################################################################################

        If CDbl(STR_FORMATO(TXT_AD.Text, 2, 2)) = 0 Then
            MsgBox("EL IMPORTE DE DESCUENTO GLOBAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_AD.Focus()
            TXT_AD.Text = ""
            Exit Sub
        End If

        DBL_DTO = STR_FORMATO(TXT_AD.Text, 2, 2)

        If CDbl(STR_FORMATO(TXT_IMPORTE.Text, 2, 2)) = 0 Then
            MsgBox("LA SUMA DEL TOTAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_IMPORTE.Focus()
            TXT_AD.Text = ""
            Exit Sub
        End If

        '################################################################################
        ' RECALCULAR EL DESCUENTO
        '################################################################################

        Dim INT_I As Integer
        DBL_BASE = 0

        ' Rows up to Count − 2 are summed, leaving the last row out as GUARDAR does.
        For INT_I = 0 To GRID_LINEAS.Rows.Count - 2
            DBL_BASE += LNG_FILTRO(CStr(GRID_LINEAS.Rows(INT_I).Cells(4).Value)) * DBL_FILTRO(CStr(GRID_LINEAS.Rows(INT_I).Cells(5).Value))
        Next

        If DBL_DTO > DBL_BASE Then
            MsgBox("EL DESCUENTO NO PUEDE VALER MAS QUE EL IMPORTE DEL TICKET", MsgBoxStyle.Exclamation, "ERROR")
            TXT_AD.Focus()
            TXT_AD.Text = ""
            Exit Sub
        End If

        DBL_TOTAL = DBL_BASE - DBL_DTO
        ' Example: a gross sum of 200 and an amount of 50 give a total of 150 and a percentage of
        ' 150 / 200 × 100 = 75, which is written into every line's discount cell.
        DBL_PORCENTAJE = DBL_TOTAL / DBL_BASE * 100

        '################################################################################
        ' APLICAR EL DESCUENTO CALCULADO A TODAS LAS LINEAS
        '################################################################################

        For INT_I = 0 To GRID_LINEAS.Rows.Count - 2
            GRID_LINEAS.Rows(INT_I).Cells(7).Value = STR_FORMATO(DBL_PORCENTAJE.ToString, 4, 2)
        Next

        ' The box is cleared after applying, so a second click without new input stops at the zero
        ' check.
        CALCULAR_TOTALES()
        TXT_AD.Text = ""

    End Sub

#End Region

End Class
