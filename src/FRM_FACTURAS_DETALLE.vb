Imports System.Data.OleDb


Public Class FRM_FACTURAS_DETALLE

    ''' <summary>
    ''' Mode set by Ficha: 1 edits the existing record LID_LOCAL, 2 creates a new one. GUARDAR,
    ''' CMD_ELIMINAR_Click, VALIDAR_CONTROLES and PNL_TIPO_CheckedChanged all branch on it. It is
    ''' switched from 2 to 1 once a header row exists (after a failed line insert, before printing
    ''' and before creating an invoice), so the next save updates that header instead of inserting
    ''' another.
    ''' </summary>
    Private INT_ACCION As Integer
    ''' <summary>
    ''' Header ID of the record on screen. It is set by Ficha, assigned a fresh value by GUARDAR in
    ''' mode 2, and replaced by GUARDAR_FACTURA or GUARDAR_ABONO only when their copy fully
    ''' succeeds.
    ''' </summary>
    Private LID_LOCAL As Long = 0
    ''' <summary>
    ''' Shared SQL text buffer. Each method rebuilds it before running a command, and CARGAR_LINEAS
    ''' even overwrites it inside its read loop once its command has been created. GUARDAR_FACTURA
    ''' and GUARDAR_ABONO declare a local of the same name instead.
    ''' </summary>
    Dim SQL_FORM As String = ""
    ''' <summary>
    ''' 1 when RD_FACTURA is chosen, 2 when RD_ALBARAN is chosen. It is stored in the TIPO column
    ''' and decides which series view is read for numbering: CS_FACTURAS_FACTURA for 1,
    ''' CS_FACTURAS_TICKET for 2.
    ''' </summary>
    Dim LID_TIPO As Long = 0
    ''' <summary>
    ''' Payment method stored in FPAGO. 1 is RD_METALICO, 2 is RD_TARJETA, 3 is RD_TALON and 4 is
    ''' RD_BANCO, kept in step by PNL_FPAGO_CheckedChanged and CARGAR.
    ''' </summary>
    Dim LID_FPAGO As Long = 0
    ''' <summary>
    ''' True only while CARGAR_LINEAS adds rows read from the database, so GRID_LINEAS_RowsAdded
    ''' does not stamp default values over loaded lines.
    ''' </summary>
    Dim BLN_CARGAR_LINEAS As Boolean = False
    ''' <summary>
    ''' Stays False until CARGAR_COMBOS has filled CMB_CLIENTE. Until then
    ''' CMB_CLIENTE_SelectedValueChanged returns at once, so loading the combo raises no debt
    ''' queries or messages. It is never reset, so later client changes (in LIMPIAR, CARGAR or by
    ''' the user) do run the debt check.
    ''' </summary>
    Dim BLN_CARGAR_COMBOS As Boolean = False

    ''' <summary>
    ''' Disposing the form ends the ShowDialog call made in Ficha, so control returns to whoever
    ''' opened this form, and nothing unsaved is written.
    ''' </summary>
    Private Sub CMD_SALIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub
    Private Sub FRM_FACTURAS_DETALLE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ASIGNAR_COLOR_FORM(Me)

        ' STR_ERROR is a shared error text. When it is non-empty as this form loads, the main form
        ' is hidden, the text is shown in a system-modal critical box with support contact
        ' details, and SALIR_APLICACION(True) ends the application before the form can be used.
        If STR_ERROR <> "" Then
            Dim CUERPO1 = STR_ERROR & vbCrLf & "Póngase en contacto con Callavo. " & vbCrLf & "Teléfonos: 600000000 / 900000000 Email:soporte@soporte.example"
            FRM_MAIN.Hide()
            MsgBox(CUERPO1, MsgBoxStyle.SystemModal + MsgBoxStyle.Critical, ".Net Framework Error")
            SALIR_APLICACION(True)
        End If


    End Sub
    ''' <summary>
    ''' Entry point that prepares and shows the form. With sACCION 1 the record with ID LID is
    ''' loaded. With sACCION 2 a blank ticket is prepared, and LID, if given, is read as a client ID
    ''' to preselect, not as an invoice ID. CARGAR_COMBOS must run before LIMPIAR, because LIMPIAR
    ''' selects client 1 in a combo that only has data after loading.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID

        CARGAR_COMBOS()
        Call Me.LIMPIAR()

        Select Case sACCION
            Case 1
                CARGAR(LID_LOCAL)
            Case 2
                ' The next ticket number comes from OBTENER_ID over the ticket series view,
                ' left-padded to eight characters: 57 becomes "00000057". The ticket series is
                ' used because LIMPIAR has just set the type to 2, and the box is disabled so the
                ' user cannot type over it.
                TXT_NUMERO.Text = Microsoft.VisualBasic.Right("00000000" & OBTENER_ID("CS_FACTURAS_TICKET", "NUMERO", False, "").ToString, 8)
                TXT_NUMERO.Enabled = False
                If LID > 0 Then
                    CMB_CLIENTE.SelectedValue = LID
                End If
                DTP_FECHA.Focus()
        End Select

        ' Shown modally last, so this call blocks until the form is disposed by one of the close,
        ' save, delete or cancel paths.
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' Resets the form to new-record defaults: empty number, today's date and time, ticket type,
    ''' cash payment, client 1, empty grid and blank totals. Checking a radio that was not already
    ''' checked raises its CheckedChanged handler, which can refill TXT_NUMERO. LID_TIPO and
    ''' LID_FPAGO are therefore also set explicitly, so they hold even when the radio was already
    ''' checked and no event fires.
    ''' </summary>
    Private Sub LIMPIAR()
        TXT_NUMERO.Text = ""
        DTP_FECHA.Value = Today()
        DTP_HORA.Value = Now()
        RD_ALBARAN.Checked = True
        LID_TIPO = 2
        RD_METALICO.Checked = True
        LID_FPAGO = 1

        ' Client 1 is the default client. CMD_CLIENTE_DEPASO selects it too, and the debt check
        ' excludes it through ID_CLIENTE > 1.
        CMB_CLIENTE.SelectedValue = 1L
        LBL_DEUDA.Visible = False

        GRID_LINEAS.Rows.Clear()

        Call Me.LIMPIAR_TOTALES()
    End Sub
    ''' <summary>
    ''' Blanks the five total boxes. CALCULAR_TOTALES also calls this when the grid has no rows at
    ''' all.
    ''' </summary>
    Private Sub LIMPIAR_TOTALES()

        TXT_SUMA.Text = ""
        TXT_DTO.Text = ""
        TXT_BASE_IMP.Text = ""
        TXT_IVA.Text = ""
        TXT_TOTAL.Text = ""

    End Sub
    ''' <summary>
    ''' Fills the grid's combo columns and the client combo. Referencia gets the codes of
    ''' non-deleted references ordered by brand then code, Iva gets the tax descriptions ordered by
    ''' VALOR, and Empleado gets "1" up to the configured employee count. The grid keeps tax rates
    ''' as description text, which GUARDAR later maps back to an ID.
    ''' </summary>
    Private Sub CARGAR_COMBOS()
        Dim LNG_EMPLEADOS As Long

        SQL_FORM = "SELECT * FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 ORDER BY MARCA, CODIGO"
        Dim cn3 As New OleDb.OleDbConnection(STR_CADENA_CONEXION)
        cn3.Open()
        Dim mCMD3 As New OleDbCommand(SQL_FORM, cn3)
        Dim rs3 As OleDbDataReader = mCMD3.ExecuteReader
        Do While rs3.Read = True
            Me.Referencia.Items.Add(rs3.Item("CODIGO").ToString)
        Loop
        ' The first reader is closed before the second command is run on the same connection cn3,
        ' so only one reader is open on it at a time.
        rs3.Close()
        mCMD3.Dispose()

        SQL_FORM = "SELECT * FROM TBL_AUX_TIPO_IVA ORDER BY VALOR"
        mCMD3 = New OleDbCommand(SQL_FORM, cn3)
        rs3 = mCMD3.ExecuteReader
        Do While rs3.Read = True
            Me.Iva.Items.Add(rs3.Item("DESCRIPCION").ToString)
        Loop
        rs3.Close()
        mCMD3.Dispose()

        cn3.Dispose()

        ' The client combo shows NOM and carries ID as its value. COMBO_FORMATO(CMB_CLIENTE) reads
        ' that value when saving and checking debts.
        LLENAR_COMBO(CMB_CLIENTE, "SELECT * FROM CS_CLIENTES ORDER BY NOM", "NOM", "ID")

        ' Selected while BLN_CARGAR_COMBOS is still False, so this default selection triggers no
        ' debt message.
        CMB_CLIENTE.SelectedValue = 1L

        Dim i As Integer

        ' Employee count of the active control row. For 3 the Empleado column offers "1", "2" and
        ' "3". For 0 the loop does not run and the column stays empty.
        LNG_EMPLEADOS = LNG_SCALAR("SELECT EMPLEADOS FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "")
        For i = 1 To LNG_EMPLEADOS
            Me.Empleado.Items.Add(i.ToString)
        Next
        ' From here on, client changes run the debt check in CMB_CLIENTE_SelectedValueChanged.
        BLN_CARGAR_COMBOS = True
    End Sub
    ''' <summary>
    ''' Loads header LID into the controls and decides whether its type may still be switched. It
    ''' then calls CARGAR_LINEAS, which in turn calls CARGAR_TOTALES and CALCULAR_TOTALES. If no
    ''' header row matches, the controls keep whatever LIMPIAR set. Any exception is shown as one
    ''' generic message, and the connection is disposed in Finally.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)
        SQL_FORM = "SELECT * FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID
        Dim cn3 As New OleDb.OleDbConnection(STR_CADENA_CONEXION)
        Dim STR_ANTERIOR As String
        Dim STR_ULTIMO As String
        Try
            cn3.Open()
            Dim mCMD3 As New OleDbCommand(SQL_FORM, cn3)
            Dim rs3 As OleDbDataReader = mCMD3.ExecuteReader
            Do While rs3.Read = True
                TXT_NUMERO.Text = STR_FORMATO(rs3.Item("NUMERO").ToString.Trim, 6, 2)
                If rs3.Item("FECHA") IsNot DBNull.Value Then
                    DTP_FECHA.Text = STR_FORMATO(rs3.Item("FECHA").ToString, 1, 2)
                End If
                If rs3.Item("HORA") IsNot DBNull.Value Then
                    DTP_HORA.Text = STR_FORMATO(rs3.Item("HORA").ToString, 5, 2)
                End If
                ' The client value is passed through LNG_FILTRO before selection. With
                ' BLN_CARGAR_COMBOS already True, this can show the debt message for that client.
                CMB_CLIENTE.SelectedValue = LNG_FILTRO(rs3.Item("CLIENTE").ToString.Trim)


                ' The stored text is converted implicitly to Long. Checking a radio can raise
                ' PNL_TIPO_CheckedChanged, which in mode 1 restores the record's own number when
                ' the radio matches its stored type. Stored invoices (1) cannot be turned into a
                ' new invoice, so CMD_CREAR_FACTURA is disabled for them and enabled for tickets
                ' (2).
                LID_TIPO = rs3.Item("TIPO").ToString
                Select Case LID_TIPO
                    Case 1
                        RD_FACTURA.Checked = True
                        CMD_CREAR_FACTURA.Enabled = False
                    Case 2
                        RD_ALBARAN.Checked = True
                        CMD_CREAR_FACTURA.Enabled = True
                End Select

                ' The type panel is editable only when this record holds the highest number of its
                ' series. With the record at "00000042" and the series maximum at "00000042" the
                ' panel is enabled; with a maximum of "00000043" it is locked. CMD_ELIMINAR_Click
                ' applies the same test before allowing a deletion.
                STR_ANTERIOR = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_LOCAL, "")
                STR_ULTIMO = ""

                Select Case LID_TIPO
                    Case 1
                        STR_ULTIMO = STR_SCALAR("SELECT MAX(NUMERO) FROM CS_FACTURAS_FACTURA", "")
                    Case 2
                        STR_ULTIMO = STR_SCALAR("SELECT MAX(NUMERO) FROM CS_FACTURAS_TICKET", "")
                End Select

                If STR_ANTERIOR = STR_ULTIMO Then
                    PNL_TIPO.Enabled = True
                Else
                    PNL_TIPO.Enabled = False
                End If

                ' Same 1 to 4 payment mapping as PNL_FPAGO_CheckedChanged. A value outside 1 to 4
                ' leaves the radios as LIMPIAR set them.
                LID_FPAGO = rs3.Item("FPAGO").ToString
                Select Case LID_FPAGO
                    Case 1
                        RD_METALICO.Checked = True
                    Case 2
                        RD_TARJETA.Checked = True
                    Case 3
                        RD_TALON.Checked = True
                    Case 4
                        RD_BANCO.Checked = True
                End Select

                ' Any positive pending debt amount on the header shows LBL_DEUDA. A null DEUDA
                ' becomes an empty string, which CLng rejects, so such a record ends in the Catch
                ' message.
                If CLng(rs3.Item("DEUDA").ToString) > 0 Then
                    LBL_DEUDA.Visible = True
                End If

                ' Lines are loaded while the header reader is still open; CARGAR_LINEAS opens its
                ' own connection for them.
                Call Me.CARGAR_LINEAS(LID)
            Loop
            rs3.Close()
            mCMD3.Dispose()
        Catch ex As Exception
            MsgBox("ERROR CARGANDO LOS DATOS", MsgBoxStyle.Exclamation)
        Finally
            cn3.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the non-deleted lines of invoice LID, joined to the tax table so the
    ''' Iva column gets its description text. For each line the reference's ELIMINADO flag is read.
    ''' Only when it is 0 is the reference CODIGO shown in column 2; otherwise that cell stays blank
    ''' while the line's own stored description still appears.
    ''' </summary>
    Private Sub CARGAR_LINEAS(ByVal LID As Long)
        Dim SQL_DESC As String
        Dim LNG_AUX As Long

        Dim cn3 As New OleDb.OleDbConnection(STR_CADENA_CONEXION)

        Dim mCMD3 As OleDbCommand
        Dim rs3 As OleDbDataReader
        Try
            cn3.Open()

            SQL_FORM = "SELECT A.*, B.DESCRIPCION AS DESC_IVA FROM TBL_FACTURAS_LINEAS A "
            SQL_FORM = SQL_FORM & " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.IVA = B.ID" & " WHERE A.ELIMINADO = 0 AND A.ID_FACTURA = " & LID

            mCMD3 = New OleDbCommand(SQL_FORM, cn3)
            rs3 = mCMD3.ExecuteReader
            GRID_LINEAS.Rows.Clear()

            ' Set before the first row is added and cleared both after the loop and in the Catch,
            ' so GRID_LINEAS_RowsAdded never stays disabled after a failure.
            BLN_CARGAR_LINEAS = True

            Do While rs3.Read = True

                SQL_FORM = "SELECT ELIMINADO FROM TBL_REFERENCIAS WHERE ID = " & DBL_FILTRO(rs3.Item("ID_REFERENCIA").ToString)
                SQL_DESC = ""
                LNG_AUX = LNG_SCALAR(SQL_FORM, "")
                If LNG_AUX = 0 Then
                    SQL_FORM = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & DBL_FILTRO(rs3.Item("ID_REFERENCIA").ToString)

                    SQL_DESC = STR_SCALAR(SQL_FORM, "")
                End If

                ' Column layout relied on by index everywhere else: 0 line ID, 1 reference ID, 2
                ' reference code, 3 description, 4 quantity, 5 price, 6 tax description, 7
                ' discount, 8 employee. GUARDAR, CALCULAR_TOTALES, VALIDAR_CONTROLES and
                ' CMD_AD_Click all read these positions.
                GRID_LINEAS.Rows.Add(
                        STR_FORMATO(rs3.Item("ID").ToString, 7, 2),
                        STR_FORMATO(rs3.Item("ID_REFERENCIA").ToString, 7, 2),
                        STR_FORMATO(SQL_DESC, 6, 2),
                        STR_FORMATO(rs3.Item("DESCRIPCION").ToString, 6, 2),
                        STR_FORMATO(rs3.Item("CANTIDAD").ToString, 6, 2),
                        STR_FORMATO(rs3.Item("PRECIO").ToString, 3, 2),
                        rs3.Item("DESC_IVA").ToString.Trim,
                        STR_FORMATO(rs3.Item("DESCUENTO").ToString, 2, 2),
                        STR_FORMATO(rs3.Item("EMPLEADO").ToString, 6, 2))
            Loop

            rs3.Close()
            mCMD3.Dispose()

            BLN_CARGAR_LINEAS = False

            ' Totals are loaded only after the lines, because CARGAR_TOTALES ends by recalculating
            ' from the grid.
            Call CARGAR_TOTALES(LID)

        Catch ex As Exception
            BLN_CARGAR_LINEAS = False
            MsgBox("ERROR CARGANDO LAS LINEAS DEL REGISTRO: " & LID, MsgBoxStyle.Exclamation)
        Finally
            cn3.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Shows the stored totals row for invoice LID, then calls CALCULAR_TOTALES. The boxes
    ''' therefore end up with figures derived from the grid lines, and the stored values remain
    ''' visible only until that recalculation replaces them.
    ''' </summary>
    Private Sub CARGAR_TOTALES(ByVal LID As Long)
        SQL_FORM = "SELECT * FROM TBL_FACTURAS_TOTALES WHERE ID_FACTURA = " & LID
        Dim cn3 As New OleDb.OleDbConnection(STR_CADENA_CONEXION)
        Try
            cn3.Open()
            Dim mCMD3 As New OleDbCommand(SQL_FORM, cn3)
            Dim rs3 As OleDbDataReader = mCMD3.ExecuteReader
            Do While rs3.Read = True

                TXT_SUMA.Text = STR_FORMATO(rs3.Item("SUMA").ToString, 3, 2)
                TXT_DTO.Text = STR_FORMATO(rs3.Item("DTO").ToString, 3, 2)
                TXT_BASE_IMP.Text = STR_FORMATO(rs3.Item("BASE_IMP").ToString, 3, 2)
                TXT_IVA.Text = STR_FORMATO(rs3.Item("IVA").ToString, 3, 2)
                TXT_TOTAL.Text = STR_FORMATO(rs3.Item("TOTAL").ToString, 3, 2)

            Loop
            rs3.Close()
            mCMD3.Dispose()

            Call CALCULAR_TOTALES()

        Catch ex As Exception
            MsgBox("ERROR CARGANDO EL REGISTRO: " & LID_LOCAL, MsgBoxStyle.Exclamation)
        Finally
            cn3.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' The form closes only when both validation and every save step succeed. On any failure the
    ''' edits stay on screen for another attempt.
    ''' </summary>
    Private Sub CMD_GUARDAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        If VALIDAR_CONTROLES() Then
            If GUARDAR() Then
                Me.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' In mode 1 only the last number of its series can be deleted, by flagging the header
    ''' ELIMINADO = 1 and returning each active line's quantity to stock. For an older ticket (type
    ''' 2) the user may instead create a negative copy through GUARDAR_ABONO; an older invoice only
    ''' gets a message. In mode 2 nothing has been saved yet, so the form simply closes.
    ''' </summary>
    Private Sub CMD_ELIMINAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim STR_ANTERIOR As String
        Dim STR_ULTIMO As String
        Dim LNG_SALDO As Long
        Dim LNG_CANTIDAD As Long
        Dim LNG_REFERENCIA As Long
        Select Case INT_ACCION
            Case 1
                STR_ANTERIOR = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_LOCAL, "")
                STR_ULTIMO = ""

                Select Case LID_TIPO
                    Case 1
                        STR_ULTIMO = STR_SCALAR("SELECT MAX(NUMERO) FROM CS_FACTURAS_FACTURA", "")
                    Case 2
                        STR_ULTIMO = STR_SCALAR("SELECT MAX(NUMERO) FROM CS_FACTURAS_TICKET", "")
                End Select

                If STR_ANTERIOR <> STR_ULTIMO Then
                    If LID_TIPO = 2 Then
                        If MsgBox("SOLO SE PUEDE ELIMINAR LA ULTIMA FACTURA/TICKET. ¿DESEA CREAR UNA FACTURA/TICKET EN NEGATIVO?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            If GUARDAR_ABONO() Then
                                ' On success LID_LOCAL already points at the new negative ticket,
                                ' so CARGAR shows that ticket. INT_ACCION stays 1.
                                CARGAR(LID_LOCAL)
                            End If
                        End If
                    Else
                        MsgBox("SOLO SE PUEDE ELIMINAR LA ULTIMA FACTURA/TICKET. SI DESEA ANULAR LA ACTUAL DEBE HACER UNA FACTURA/TICKET NEGATIVA.")
                    End If
                Else
                    ' Only Yes proceeds; No and Cancel both leave the record untouched.
                    If MsgBox("SE VA A ELIMINAR LA FACTURA. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
                        SQL_FORM = "UPDATE TBL_FACTURAS_CABECERAS SET ELIMINADO = 1 " & _
                                " WHERE ID = " & LID_LOCAL
                        If SQL_QUERY(SQL_FORM) Then
                            'RECUPERAR STOCK ARTICULOS

                            SQL_FORM = "SELECT ID FROM TBL_FACTURAS_LINEAS WHERE ID_FACTURA = " & LID_LOCAL & " AND ELIMINADO = 0"
                            Dim cn As New OleDb.OleDbConnection(STR_CADENA_CONEXION)
                            Dim mCMD As OleDbCommand
                            Dim rs As OleDbDataReader
                            Try
                                cn.Open()
                                mCMD = New OleDbCommand(SQL_FORM, cn)
                                rs = mCMD.ExecuteReader

                                Do While rs.Read = True
                                    ' Each active line's quantity is added back: STOCK 5 and
                                    ' CANTIDAD 2 give 7. The MARCA <> 'SERVICIOS' filter leaves
                                    ' service references unchanged. The line rows keep ELIMINADO =
                                    ' 0; only the header is flagged.
                                    LNG_REFERENCIA = LNG_SCALAR("SELECT ID_REFERENCIA FROM TBL_FACTURAS_LINEAS WHERE ID = " & rs.Item("ID").ToString, "")

                                    LNG_SALDO = LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LNG_REFERENCIA, "")
                                    LNG_CANTIDAD = LNG_SCALAR("SELECT CANTIDAD FROM TBL_FACTURAS_LINEAS WHERE ID = " & rs.Item("ID").ToString, "")

                                    SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & LNG_SALDO + LNG_CANTIDAD & " WHERE ID = " & LNG_REFERENCIA & " AND MARCA <> 'SERVICIOS'"
                                    If Not SQL_QUERY(SQL_FORM) Then
                                        MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                                        ' Leaving here skips the remaining lines and the closing
                                        ' of the form, but Finally still disposes cn. The header
                                        ' is already flagged as deleted at this point.
                                        Exit Sub
                                    End If
                                Loop
                                rs.Close()
                                mCMD.Dispose()
                            Catch ex As Exception
                                MsgBox("ERROR CARGANDO EL REGISTRO: " & LID_LOCAL, MsgBoxStyle.Exclamation)
                            Finally
                                cn.Dispose()
                            End Try

                            ' Reached after both a normal pass and the Catch message, so the form
                            ' closes once the header update has succeeded.
                            Me.Dispose()
                        Else
                            MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                        End If
                    End If
                End If
            Case 2
                Me.Dispose()
        End Select
    End Sub
    ''' <summary>
    ''' Saves in three phases and returns False at the first failed statement, leaving earlier
    ''' statements applied. First the header (UPDATE in mode 1, INSERT in mode 2), then the totals
    ''' row (UPDATE if one exists for LID_LOCAL, otherwise INSERT), then the lines with their stock
    ''' adjustments. Only the data rows of the grid are processed, never the trailing new-row
    ''' placeholder.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim i As Integer
        Dim STR_LID_LINEA As String
        Dim LID_LINEA As Long
        Dim LNG_SALDO As Long
        Dim LNG_CANTIDAD As Long
        Dim LNG_REFERENCIA As Long
        Dim LNG_REFERENCIA_ANTERIOR As Long
        Dim LNG_SALDO_NUEVO As Long
        Dim LNG_CANTIDAD_ANTERIOR As Long
        Dim LNG_CANTIDAD_NUEVA As Long

        Select Case INT_ACCION
            Case 1
                SQL_FORM = "UPDATE TBL_FACTURAS_CABECERAS SET"
                SQL_FORM = SQL_FORM & " NUMERO = " & SQL_FORMATO(TXT_NUMERO.Text, 6) & ","
                SQL_FORM = SQL_FORM & " FECHA = " & SQL_FORMATO(DTP_FECHA.Text, 1) & ","
                SQL_FORM = SQL_FORM & " HORA = " & SQL_FORMATO(DTP_HORA.Text, 5) & ","
                SQL_FORM = SQL_FORM & " CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & ","

                SQL_FORM = SQL_FORM & " TIPO = " & LID_TIPO & ","
                SQL_FORM = SQL_FORM & " FPAGO = " & LID_FPAGO

                SQL_FORM = SQL_FORM & " WHERE ID = " & LID_LOCAL

                If Not SQL_QUERY(SQL_FORM) Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Case 2
                ' The INSERT below does not list ID, so the totals and lines written afterwards
                ' are keyed by the value obtained here.
                LID_LOCAL = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID", False, "")

                SQL_FORM = " INSERT INTO TBL_FACTURAS_CABECERAS (NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO)"
                SQL_FORM = SQL_FORM & " VALUES ("
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_NUMERO.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(DTP_FECHA.Text, 1) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(DTP_HORA.Text, 5) & ","
                SQL_FORM = SQL_FORM & COMBO_FORMATO(CMB_CLIENTE) & ","
                SQL_FORM = SQL_FORM & LID_TIPO & ","
                SQL_FORM = SQL_FORM & LID_FPAGO
                ' A new header always starts with DEUDA 0 and ELIMINADO 0.
                SQL_FORM = SQL_FORM & ",0,0)"

                If Not SQL_QUERY(SQL_FORM) Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
                    Return False
                End If
        End Select
        Dim LNG_TOTALES As Long
        ' Decides between updating and inserting the single totals row kept per invoice.
        LNG_TOTALES = LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_TOTALES WHERE ID_FACTURA = " & LID_LOCAL, "")

        If LNG_TOTALES > 0 Then
            SQL_FORM = "UPDATE TBL_FACTURAS_TOTALES SET"
            SQL_FORM = SQL_FORM & " SUMA = " & SQL_FORMATO(TXT_SUMA.Text, 2) & ","
            SQL_FORM = SQL_FORM & " DTO = " & SQL_FORMATO(TXT_DTO.Text, 2) & ","
            SQL_FORM = SQL_FORM & " BASE_IMP = " & SQL_FORMATO(TXT_BASE_IMP.Text, 2) & ","
            SQL_FORM = SQL_FORM & " IVA = " & SQL_FORMATO(TXT_IVA.Text, 2) & ","
            SQL_FORM = SQL_FORM & " TOTAL = " & SQL_FORMATO(TXT_TOTAL.Text, 2)
            SQL_FORM = SQL_FORM & " WHERE ID_FACTURA = " & LID_LOCAL
        Else
            SQL_FORM = "INSERT INTO TBL_FACTURAS_TOTALES (ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
            SQL_FORM = SQL_FORM & " VALUES ("
            SQL_FORM = SQL_FORM & LID_LOCAL & ","
            SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_SUMA.Text, 2) & ","
            SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_DTO.Text, 2) & ","
            SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_BASE_IMP.Text, 2) & ","
            SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_IVA.Text, 2) & ","
            SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_TOTAL.Text, 2) & ")"
        End If


        If Not SQL_QUERY(SQL_FORM) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DE LA FACTURA ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        Select Case INT_ACCION
            Case 2
                ' Mode 2: every grid line is new, so each one is inserted and its quantity taken
                ' from stock. The tax description in column 6 is looked up to store the tax ID.
                For i = 0 To GRID_LINEAS.Rows.Count - 2 ' el -2 es para no tener en cuenta la última fila

                    Dim LID_TIPO_IVA As Long

                    LID_TIPO_IVA = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(6, i).Value.ToString, 6), "")
                    SQL_FORM = " INSERT INTO TBL_FACTURAS_LINEAS (ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
                    SQL_FORM = SQL_FORM & " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
                    SQL_FORM = SQL_FORM & " VALUES ("
                    SQL_FORM = SQL_FORM & LID_LOCAL & ","
                    SQL_FORM = SQL_FORM & SQL_FORMATO(GRID_LINEAS.Item(1, i).Value.ToString, 7) & ","
                    SQL_FORM = SQL_FORM & SQL_FORMATO(GRID_LINEAS.Item(2, i).Value.ToString, 6) & ","
                    SQL_FORM = SQL_FORM & SQL_FORMATO(GRID_LINEAS.Item(3, i).Value.ToString, 6) & ","
                    SQL_FORM = SQL_FORM & SQL_FORMATO(GRID_LINEAS.Item(4, i).Value.ToString, 7) & ","
                    SQL_FORM = SQL_FORM & SQL_FORMATO(GRID_LINEAS.Item(5, i).Value.ToString, 2) & ","
                    SQL_FORM = SQL_FORM & LID_TIPO_IVA & ","
                    SQL_FORM = SQL_FORM & SQL_FORMATO(GRID_LINEAS.Item(7, i).Value.ToString, 2) & ","
                    SQL_FORM = SQL_FORM & SQL_FORMATO(GRID_LINEAS.Item(8, i).Value.ToString, 7) & ",0)"

                    ' Stock falls by the line quantity: STOCK 10 and quantity 3 give 7. A negative
                    ' quantity raises stock instead. The value from CDbl is rounded when it is
                    ' stored in the Long LNG_CANTIDAD.
                    If SQL_QUERY(SQL_FORM) Then

                        LNG_REFERENCIA = SQL_FORMATO(GRID_LINEAS.Item(1, i).Value.ToString, 7)
                        LNG_SALDO = LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LNG_REFERENCIA, "")
                        LNG_CANTIDAD = CDbl(SQL_FORMATO(GRID_LINEAS.Item(4, i).Value.ToString, 7))
                        SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & LNG_SALDO - LNG_CANTIDAD & " WHERE ID = " & LNG_REFERENCIA & " AND MARCA <> 'SERVICIOS'"
                        If Not SQL_QUERY(SQL_FORM) Then
                            MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                            Return False
                        End If
                    Else
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
                        INT_ACCION = 1 'LA CABECERA YA ESTA GUARDADA: AL VOLVER A GUARDAR SE ACTUALIZA
                        Return False

                    End If
                Next
            ' Mode 1: a grid row whose cell 0 ID is a line of this invoice is updated, with its
            ' stock change reconciled; any other row is inserted as a new line. The IDs handled
            ' are collected in STR_LID_LINEA, so invoice lines missing from the grid can then be
            ' returned to stock and flagged as deleted.
            Case 1
                STR_LID_LINEA = ""
                For i = 0 To GRID_LINEAS.Rows.Count - 2 ' el -2 es para no tener en cuenta la última fila
                    ' A row added by the user has no ID in cell 0, which converts to 0 and takes
                    ' the new-line branch below.
                    LID_LINEA = GRID_LINEAS.Rows(i).Cells(0).Value
                    Dim LID_TIPO_IVA As Long

                    LID_TIPO_IVA = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(6, i).Value.ToString, 6), "")

                    If LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_LINEAS WHERE ID = " & LID_LINEA & " AND ID_FACTURA = " & LID_LOCAL, "") > 0 Then
                        LNG_REFERENCIA_ANTERIOR = LNG_SCALAR("SELECT ID_REFERENCIA FROM TBL_FACTURAS_LINEAS WHERE ID = " & LID_LINEA, "")
                        LNG_REFERENCIA = SQL_FORMATO(GRID_LINEAS.Item(1, i).Value.ToString, 7)
                        ' All stock values are read before any update. When the reference is
                        ' unchanged, LNG_SALDO and LNG_SALDO_NUEVO hold the same figure.
                        LNG_SALDO = LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LNG_REFERENCIA_ANTERIOR, "")
                        LNG_SALDO_NUEVO = LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LNG_REFERENCIA, "")
                        LNG_CANTIDAD_ANTERIOR = LNG_SCALAR("SELECT CANTIDAD FROM TBL_FACTURAS_LINEAS WHERE ID = " & LID_LINEA, "")
                        LNG_CANTIDAD_NUEVA = CDbl(SQL_FORMATO(GRID_LINEAS.Item(4, i).Value.ToString, 7))

                        ' When the reference changed, the old quantity goes back to the old
                        ' reference and the new quantity leaves the new one. Old A at stock 4 with
                        ' quantity 2 and new B at stock 9 with quantity 3 give A = 6 and B = 6.
                        If LNG_REFERENCIA_ANTERIOR <> LNG_REFERENCIA Then
                            SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & LNG_SALDO + LNG_CANTIDAD_ANTERIOR & " WHERE ID = " & LNG_REFERENCIA_ANTERIOR & " AND MARCA <> 'SERVICIOS'"
                            If Not SQL_QUERY(SQL_FORM) Then
                                MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                                Return False
                            Else
                                SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & LNG_SALDO_NUEVO - LNG_CANTIDAD_NUEVA & " WHERE ID = " & LNG_REFERENCIA & " AND MARCA <> 'SERVICIOS'"
                                If Not SQL_QUERY(SQL_FORM) Then
                                    MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                                    Return False
                                End If
                            End If
                        Else
                            ' When the reference is the same, only the difference is applied:
                            ' stock 10, old quantity 2 and new quantity 5 give 10 - (5 - 2) = 7.
                            ' An unchanged quantity writes no stock at all.
                            If LNG_CANTIDAD_ANTERIOR <> LNG_CANTIDAD_NUEVA Then
                                SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & LNG_SALDO_NUEVO - (LNG_CANTIDAD_NUEVA - LNG_CANTIDAD_ANTERIOR) & " WHERE ID = " & LNG_REFERENCIA & " AND MARCA <> 'SERVICIOS'"
                                If Not SQL_QUERY(SQL_FORM) Then
                                    MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                                    Return False
                                End If
                            End If
                        End If

                        SQL_FORM = " UPDATE TBL_FACTURAS_LINEAS SET"
                        SQL_FORM = SQL_FORM & " ID_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS.Item(1, i).Value.ToString, 7) & ","
                        SQL_FORM = SQL_FORM & " COD_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS.Item(2, i).Value.ToString, 6) & ","
                        SQL_FORM = SQL_FORM & " DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(3, i).Value.ToString, 6) & ","
                        SQL_FORM = SQL_FORM & " CANTIDAD = " & SQL_FORMATO(GRID_LINEAS.Item(4, i).Value.ToString, 7) & ","
                        SQL_FORM = SQL_FORM & " PRECIO = " & SQL_FORMATO(GRID_LINEAS.Item(5, i).Value.ToString, 2) & ","
                        SQL_FORM = SQL_FORM & " IVA = " & LID_TIPO_IVA & ","
                        SQL_FORM = SQL_FORM & " DESCUENTO = " & SQL_FORMATO(GRID_LINEAS.Item(7, i).Value.ToString, 2) & ","
                        SQL_FORM = SQL_FORM & " EMPLEADO = " & SQL_FORMATO(GRID_LINEAS.Item(8, i).Value.ToString, 7)
                        SQL_FORM = SQL_FORM & " WHERE ID = " & LID_LINEA

                        If Not SQL_QUERY(SQL_FORM) Then
                            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
                            Return False
                        End If

                    Else 'Es una linea nueva
                        ' The ID obtained here is not part of the INSERT. It is recorded in
                        ' STR_LID_LINEA so that the deletion step below skips this line's ID.
                        LID_LINEA = OBTENER_ID("TBL_FACTURAS_LINEAS", "ID", False, "")

                        SQL_FORM = " INSERT INTO TBL_FACTURAS_LINEAS (ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
                        SQL_FORM = SQL_FORM & " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
                        SQL_FORM = SQL_FORM & " VALUES ("
                        SQL_FORM = SQL_FORM & LID_LOCAL & ","
                        SQL_FORM = SQL_FORM & SQL_FORMATO(GRID_LINEAS.Item(1, i).Value.ToString, 7) & ","
                        SQL_FORM = SQL_FORM & SQL_FORMATO(GRID_LINEAS.Item(2, i).Value.ToString, 6) & ","
                        SQL_FORM = SQL_FORM & SQL_FORMATO(GRID_LINEAS.Item(3, i).Value.ToString, 6) & ","
                        SQL_FORM = SQL_FORM & SQL_FORMATO(GRID_LINEAS.Item(4, i).Value.ToString, 7) & ","
                        SQL_FORM = SQL_FORM & SQL_FORMATO(GRID_LINEAS.Item(5, i).Value.ToString, 2) & ","
                        SQL_FORM = SQL_FORM & LID_TIPO_IVA & ","
                        SQL_FORM = SQL_FORM & SQL_FORMATO(GRID_LINEAS.Item(7, i).Value.ToString, 2) & ","
                        SQL_FORM = SQL_FORM & SQL_FORMATO(GRID_LINEAS.Item(8, i).Value.ToString, 7) & ",0)"

                        If SQL_QUERY(SQL_FORM) Then

                            LNG_REFERENCIA = SQL_FORMATO(GRID_LINEAS.Item(1, i).Value.ToString, 7)
                            LNG_SALDO = LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LNG_REFERENCIA, "")
                            LNG_CANTIDAD = CDbl(SQL_FORMATO(GRID_LINEAS.Item(4, i).Value.ToString, 7))
                            SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & LNG_SALDO - LNG_CANTIDAD & " WHERE ID = " & LNG_REFERENCIA & " AND MARCA <> 'SERVICIOS'"
                            If Not SQL_QUERY(SQL_FORM) Then
                                MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                                Return False
                            End If

                        Else
                            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
                            Return False

                        End If
                    End If
                    ' IDs collect as "12,15,20," and the trailing comma is cut afterwards, leaving
                    ' "12,15,20" for the NOT IN lists.
                    STR_LID_LINEA = STR_LID_LINEA & LID_LINEA.ToString & ","
                Next
                STR_LID_LINEA = STR_LID_LINEA.Substring(0, Len(STR_LID_LINEA) - 1)

                Dim cn As New OleDb.OleDbConnection(STR_CADENA_CONEXION)
                Dim mCMD As OleDbCommand
                Dim rs As OleDbDataReader
                ' Active lines of this invoice that no longer appear in the grid have been removed
                ' by the user, so their quantities return to stock before they are flagged.
                SQL_FORM = "SELECT ID FROM TBL_FACTURAS_LINEAS WHERE ID_FACTURA = " & LID_LOCAL & " AND ID NOT IN (" & STR_LID_LINEA & ") AND ELIMINADO = 0"
                Try
                    cn.Open()
                    mCMD = New OleDbCommand(SQL_FORM, cn)
                    rs = mCMD.ExecuteReader

                    Do While rs.Read = True
                        LNG_REFERENCIA = LNG_SCALAR("SELECT ID_REFERENCIA FROM TBL_FACTURAS_LINEAS WHERE ID = " & rs.Item("ID").ToString, "")

                        LNG_SALDO = LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LNG_REFERENCIA, "")
                        LNG_CANTIDAD = LNG_SCALAR("SELECT CANTIDAD FROM TBL_FACTURAS_LINEAS WHERE ID = " & rs.Item("ID").ToString, "")

                        SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & LNG_SALDO + LNG_CANTIDAD & " WHERE ID = " & LNG_REFERENCIA & " AND MARCA <> 'SERVICIOS'"
                        If Not SQL_QUERY(SQL_FORM) Then
                            MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                            ' Exit Function inside Try still runs Finally, so cn is disposed on
                            ' this path too.
                            GUARDAR = False
                            Exit Function
                        End If

                    Loop
                    rs.Close()
                    mCMD.Dispose()
                Catch ex As Exception
                    MsgBox("ERROR CARGANDO EL REGISTRO: " & LID_LOCAL, MsgBoxStyle.Exclamation)
                Finally
                    cn.Dispose()
                End Try

                ' Soft delete: removed lines keep their data with ELIMINADO = 1, which
                ' CARGAR_LINEAS and the stock queries filter out. Lines already flagged match
                ' again, which changes nothing.
                SQL_FORM = "UPDATE TBL_FACTURAS_LINEAS SET ELIMINADO = 1 WHERE ID_FACTURA = " & LID_LOCAL & " AND ID NOT IN (" & STR_LID_LINEA & ")"

                If Not SQL_QUERY(SQL_FORM) Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
                    Return False
                End If
        End Select
        GUARDAR = True
    End Function
    ''' <summary>
    ''' The ID is read before the client form opens, and after the combo is reloaded that ID is
    ''' selected. When it matches no entry and the combo ends with empty text, the default client 1
    ''' is selected again.
    ''' </summary>
    Private Sub CMD_CLIENTE_NUEVO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_CLIENTE_NUEVO.Click
        Dim lid_cliente As Long
        lid_cliente = OBTENER_ID("TBL_CLIENTES", "ID", False, "")
        FRM_CLIENTES_DETALLE.Ficha(2, 0)
        LLENAR_COMBO(CMB_CLIENTE, "SELECT * FROM CS_CLIENTES ORDER BY NOM", "NOM", "ID")
        CMB_CLIENTE.SelectedValue = lid_cliente


        If CMB_CLIENTE.Text = "" Then
            CMB_CLIENTE.SelectedValue = 1L
        End If
    End Sub
    ''' <summary>
    ''' Recomputes the totals from every grid row. The amount is quantity times price, the discount
    ''' is amount times dto / 100, and the base is (amount - discount) * 100 / (rate + 100), so
    ''' prices are treated as tax-inclusive. Quantity 2, price 12,10, dto 0 and a rate of 21 give an
    ''' amount of 24,20, a base of 20,00, tax of 4,20 and a total of 24,20. DBL_PORCENTAJE
    ''' accumulates discount amounts.
    ''' </summary>
    Private Sub CALCULAR_TOTALES()
        Dim DBL_SUMA As Double = 0
        Dim DBL_IMP As Double = 0
        Dim DBL_BASE_IMP As Double = 0
        Dim DBL_TOTAL As Double = 0
        Dim DBL_DTO As Double = 0
        Dim DBL_IVA As Double = 0
        Dim DBL_PORCENTAJE As Double = 0
        Dim DBL_SUMA_BASE As Double = 0

        If GRID_LINEAS.RowCount = 0 Then
            LIMPIAR_TOTALES()
            Exit Sub
        End If
        ' This loop includes the trailing row. Its quantity cell, when Nothing, converts to 0, so
        ' it adds nothing to the sums.
        For i As Integer = 0 To GRID_LINEAS.Rows.Count - 1
            DBL_IMP = CLng(GRID_LINEAS.Rows(i).Cells(4).Value) * CDbl(GRID_LINEAS.Rows(i).Cells(5).Value)
            DBL_SUMA = DBL_SUMA + DBL_IMP
            DBL_DTO = DBL_IMP * DBL_FILTRO(GRID_LINEAS.Rows(i).Cells(7).Value) / 100
            DBL_PORCENTAJE = DBL_DTO + DBL_PORCENTAJE

            DBL_BASE_IMP = (DBL_IMP - DBL_DTO) * 100 / (CLng(SQL_FORMATO(GRID_LINEAS.Rows(i).Cells(6).Value, 7)) + 100)
            DBL_SUMA_BASE = DBL_SUMA_BASE + DBL_BASE_IMP


        Next
        ' Tax is not summed per line; it is what remains after discounts and bases are subtracted
        ' from the gross sum, so rounding differences end up in the tax figure.
        DBL_IVA = DBL_SUMA - DBL_PORCENTAJE - DBL_SUMA_BASE
        DBL_TOTAL = DBL_SUMA - DBL_PORCENTAJE

        TXT_SUMA.Text = STR_FORMATO(DBL_SUMA.ToString, 3, 2)
        TXT_DTO.Text = STR_FORMATO(DBL_PORCENTAJE.ToString, 3, 2)
        TXT_BASE_IMP.Text = STR_FORMATO(DBL_SUMA_BASE.ToString, 3, 2)
        TXT_IVA.Text = STR_FORMATO(DBL_IVA.ToString, 3, 2)
        TXT_TOTAL.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)

        ' Only a ticket with a positive total can be turned into an invoice, so negative tickets
        ' and invoices keep the button off.
        If DBL_TOTAL > 0 AndAlso LID_TIPO = 2 Then
            CMD_CREAR_FACTURA.Enabled = True
        Else
            CMD_CREAR_FACTURA.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Normalises the edited cell by column, reading CurrentCell rather than e, so when called from
    ''' RowValidated it acts on whichever cell is current. For column 2 a typed code is looked up by
    ''' comparing UCASE(CODIGO) with the typed text; an unknown code clears the cell, while a known
    ''' one sets the reference ID and fills description, price and tax only where still empty.
    ''' Columns 4, 5 and 7 get defaults or reformatting, and each branch recalculates totals.
    ''' </summary>
    Private Sub GRID_LINEAS_CellEndEdit(ByVal sender As Object, _
                                                       ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit

        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
            Dim LNG_REF As Long
            Dim LNG_IVA As Long

            Dim STR_REF As String
            STR_REF = GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value
            If STR_REF Is Nothing Then
                Exit Sub
            End If
            LNG_REF = LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE UCASE(CODIGO) = " & SQL_FORMATO(STR_REF, 6), "").ToString.ToUpper
            ' A code with no match yields 0, so the typed code is wiped and the row gets no
            ' reference ID.
            If LNG_REF = 0 Then
                GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value = ""
            Else
                LNG_IVA = LNG_SCALAR("SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LNG_REF, "")

                GRID_LINEAS.Item("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LNG_REF
                If GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                    GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR("SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LNG_REF, "")
                End If
                If GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                    GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(STR_SCALAR("SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LNG_REF, ""), 3, 2)
                End If
                If GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                    GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ID = " & LNG_IVA, "")
                End If

                Call Me.CALCULAR_TOTALES()
            End If
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            ' An empty quantity, "0" or "00" becomes "1", so a line never keeps a zero quantity
            ' after editing.
            If GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "" _
            Or GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "0" Or GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "00" Then
                GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            End If
            Call Me.CALCULAR_TOTALES()
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Then
            If GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                ' An emptied price becomes "0,00 €" so CALCULAR_TOTALES always has a value to
                ' convert.
                GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 €"
            Else
                GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value, 3, 2)
            End If
            Call Me.CALCULAR_TOTALES()
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then
            ' An emptied discount becomes "0". Other values are reformatted by STR_FORMATO before
            ' totals are recalculated.
            If GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
            Else
                GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value, 2, 2)
            End If
            Call Me.CALCULAR_TOTALES()
        End If

    End Sub
    ''' <summary>
    ''' The grid reuses its editing controls between cells, so each handler is removed before being
    ''' added. This keeps one subscription per control instead of firing several times per keystroke
    ''' or selection. In column 2 the combo is made editable with suggestions, so a code can be
    ''' typed and then resolved by GRID_LINEAS_CellEndEdit.
    ''' </summary>
    Private Sub GRID_LINEAS_EDITINGCONTROLSHOWING(ByVal sender As Object, _
                                             ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
                                             Handles GRID_LINEAS.EditingControlShowing

        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox = CType(e.Control, TextBox)

            RemoveHandler tb.KeyPress, AddressOf VALIDAR_KEYPRESS
            AddHandler tb.KeyPress, _
                    AddressOf VALIDAR_KEYPRESS
        End If


        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
            Dim cb As DataGridViewComboBoxEditingControl = CType(e.Control, DataGridViewComboBoxEditingControl)
            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                cb.DropDownStyle = ComboBoxStyle.DropDown
                cb.AutoCompleteMode = AutoCompleteMode.Suggest
            End If
            RemoveHandler cb.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged
            AddHandler cb.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged
        End If

    End Sub
    ''' <summary>
    ''' Handles a selection in a grid combo. In column 2 the whole row is filled from the chosen
    ''' reference and quantity, discount and employee are reset to "1", "0" and "1", overwriting
    ''' earlier values, unlike the typed-code path. In column 6 the chosen tax description is
    ''' committed with EndEdit. The handler then unsubscribes itself, and
    ''' GRID_LINEAS_EDITINGCONTROLSHOWING subscribes it again on the next edit.
    ''' </summary>
    Private Sub VALIDAR_SelectedValueChanged(sender As Object, e As EventArgs)
        Dim ComboSimple As ComboBox = DirectCast(sender, ComboBox)

        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
            Dim LNG_IVA As Long
            Dim LNG_ID_REFERENCIA As Long
            Dim STR_REF As String
            STR_REF = ComboSimple.Items(ComboSimple.SelectedIndex).ToString
            LNG_ID_REFERENCIA = LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE CODIGO = " & SQL_FORMATO(STR_REF, 6), "")
            LNG_IVA = LNG_SCALAR("SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID_REFERENCIA, "")
            GRID_LINEAS.Item("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LNG_ID_REFERENCIA
            GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value = STR_REF
            GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR("SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID_REFERENCIA, "")
            GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(STR_SCALAR("SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LNG_ID_REFERENCIA, ""), 3, 2)
            GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ID = " & LNG_IVA, "")
            GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
            GRID_LINEAS.Item("empleado", GRID_LINEAS.CurrentRow.Index).Value = "1"

            Call Me.CALCULAR_TOTALES()

        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 6 Then
            GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = ComboSimple.Items(ComboSimple.SelectedIndex).ToString

            GRID_LINEAS.EndEdit()
            Call Me.CALCULAR_TOTALES()
        End If
        RemoveHandler ComboSimple.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged
    End Sub
    ''' <summary>
    ''' Filters keystrokes typed into grid text cells; setting KeyChar to Chr(0) swallows the key.
    ''' Quantity (4) takes digits, backspace and a minus sign only as the first character, so
    ''' negative quantities are possible. Discount (7) takes digits and backspace only. Price (5)
    ''' takes digits, backspace and one comma, never as the first character: "12" accepts a comma,
    ''' but "12,5" rejects a second one.
    ''' </summary>
    Private Sub VALIDAR_KEYPRESS(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            If Not IsNumeric(e.KeyChar) And e.KeyChar <> Microsoft.VisualBasic.ChrW(8) And Not e.KeyChar = "-" Then
                e.KeyChar = Chr(0)
            End If
            If e.KeyChar = "-" Then
                If CType(sender, TextBox).Text.Length > 0 Then
                    e.KeyChar = Chr(0)
                End If
            End If
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then
            If Not IsNumeric(e.KeyChar) And e.KeyChar <> Microsoft.VisualBasic.ChrW(8) Then
                e.KeyChar = Chr(0)
            End If
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Then
            If Not IsNumeric(e.KeyChar) And e.KeyChar <> Microsoft.VisualBasic.ChrW(8) And Not e.KeyChar = "," Then
                e.KeyChar = Chr(0)
            End If

            If e.KeyChar = "," Then
                If CType(sender, TextBox).Text.Length = 0 Then
                    e.KeyChar = Chr(0)
                End If
                If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then
                    e.KeyChar = Chr(0)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Gives a row added by the user its defaults: quantity "1", discount "0", price "0,00 €" and
    ''' the default tax description where empty, while the employee is always set to "1". Rows added
    ''' by CARGAR_LINEAS, and rows already holding a line ID, are left untouched. The default tax is
    ''' the description whose DEFECTO flag equals -1.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GRID_LINEAS.RowsAdded
        If GRID_LINEAS.CurrentRow Is Nothing Then
            Exit Sub
        End If
        If BLN_CARGAR_LINEAS = True Then
            Exit Sub
        End If

        Dim LID_TIPO_IVA As String
        LID_TIPO_IVA = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE DEFECTO = -1", "")

        If Me.GRID_LINEAS.Item("ID", Me.GRID_LINEAS.CurrentRow.Index).Value IsNot Nothing Then
            Exit Sub
        End If

        If Me.GRID_LINEAS.Item("cantidad", Me.GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            Me.GRID_LINEAS.Item("cantidad", Me.GRID_LINEAS.CurrentRow.Index).Value = "1"
        End If
        If Me.GRID_LINEAS.Item("dto", Me.GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            Me.GRID_LINEAS.Item("dto", Me.GRID_LINEAS.CurrentRow.Index).Value = "0"
        End If

        Me.GRID_LINEAS.Item("empleado", Me.GRID_LINEAS.CurrentRow.Index).Value = "1"


        If Me.GRID_LINEAS.Item("Precio", Me.GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            Me.GRID_LINEAS.Item("Precio", Me.GRID_LINEAS.CurrentRow.Index).Value = "0,00 €"
        End If

        If Me.GRID_LINEAS.Item("Iva", Me.GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            Me.GRID_LINEAS.Item("Iva", Me.GRID_LINEAS.CurrentRow.Index).Value = LID_TIPO_IVA
        End If

    End Sub
    ''' <summary>
    ''' When a row is left, the current cell is run through the end-edit rules once more and the
    ''' totals are recalculated, so the totals match the grid even if no end-edit branch matched.
    ''' </summary>
    Private Sub GRID_LINEAS_RowValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles GRID_LINEAS.RowValidated
        GRID_LINEAS_CellEndEdit(sender, e)
        Call Me.CALCULAR_TOTALES()
    End Sub
    ''' <summary>
    ''' Commits any pending cell edit and recalculates the totals first, so the checks see current
    ''' values. It then checks the number, client, lines, non-zero totals and each line's
    ''' description and employee. A number already used by another active record of the same type is
    ''' rejected in mode 1, while in mode 2 a fresh number from the chosen series is taken and
    ''' validation continues.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        Dim i As Integer
        GRID_LINEAS.EndEdit()
        Call Me.CALCULAR_TOTALES()

        If TXT_NUMERO.Text = "" Then
            Call MsgBox("EL CAMPO NUMERO DE FACTURA NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_NUMERO.Focus()
            Return False
        Else
            ' Pads to eight characters: "57" becomes "00000057". A longer text keeps only its last
            ' eight characters.
            TXT_NUMERO.Text = Microsoft.VisualBasic.Right("00000000" & TXT_NUMERO.Text, 8)
            SQL_FORM = "SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE ELIMINADO = 0 AND NUMERO = " & SQL_FORMATO(TXT_NUMERO.Text, 6) & " AND TIPO = " & LID_TIPO
            If INT_ACCION = 1 Then
                ' In mode 1 the record's own row is excluded, so saving it unchanged does not
                ' count as a duplicate.
                SQL_FORM = SQL_FORM & " AND ID <> " & LID_LOCAL
            End If

            If LNG_SCALAR(SQL_FORM, "") > 0 Then
                Select Case INT_ACCION
                    Case 1
                        MsgBox("YA EXISTE UNA FACTURA CON ESTE CÓDIGO")
                        TXT_NUMERO.Focus()
                        Return False
                    Case 2
                        If RD_FACTURA.Checked Then
                            LID_TIPO = 1
                            TXT_NUMERO.Text = Microsoft.VisualBasic.Right("00000000" & OBTENER_ID("CS_FACTURAS_FACTURA", "NUMERO", False, "").ToString, 8)
                        ElseIf RD_ALBARAN.Checked Then
                            LID_TIPO = 2
                            TXT_NUMERO.Text = Microsoft.VisualBasic.Right("00000000" & OBTENER_ID("CS_FACTURAS_TICKET", "NUMERO", False, "").ToString, 8)
                        End If
                End Select
            End If
        End If

        ' A client value of 0 counts as no client selected.
        If COMBO_FORMATO(CMB_CLIENTE) = 0 Then
            Call MsgBox("EL CAMPO CLIENTE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            CMB_CLIENTE.Focus()
            Return False
        End If

        If GRID_LINEAS.RowCount = 0 Then
            Call MsgBox("DEBE INTRODUCIR LINEAS EN LA FACTURA PARA PODER GUARDARLA... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            GRID_LINEAS.Focus()
            Return False
        End If

        ' The sum, base and total boxes are compared as numbers through STR_FORMATO, so "0,00 €"
        ' counts as zero.
        If STR_FORMATO(TXT_SUMA.Text, 2, 2) = 0 Then
            Call MsgBox("LA SUMA DE LAS LINEAS NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_SUMA.Focus()
            Return False
        End If

        If STR_FORMATO(TXT_BASE_IMP.Text, 2, 2) = 0 Then
            Call MsgBox("LA SUMA DE LA BASE IMPONIBLE DE LAS LINEAS NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_BASE_IMP.Focus()
            Return False
        End If
        If STR_FORMATO(TXT_TOTAL.Text, 2, 2) = 0 Then
            Call MsgBox("LA SUMA DEL TOTAL LAS LINEAS NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_TOTAL.Focus()
            Return False
        End If

        For i = 0 To GRID_LINEAS.Rows.Count - 2 ' el -2 es para no tener en cuenta la última fila

            ' Empty reference ID and code cells become "" because GUARDAR calls .Value.ToString on
            ' them, which would fail on Nothing.
            If GRID_LINEAS.Rows(i).Cells(1).Value Is Nothing Then
                GRID_LINEAS.Rows(i).Cells(1).Value = ""
            End If
            If GRID_LINEAS.Rows(i).Cells(2).Value Is Nothing Then
                GRID_LINEAS.Rows(i).Cells(2).Value = ""
            End If
            ' A description cell that was never set compares equal to "" here, so it is rejected
            ' the same way as one left blank.
            If GRID_LINEAS.Rows(i).Cells(3).Value = "" Then
                Call MsgBox("SE HAN ENCONTRADO LINEAS CON LA DESCRIPCION DE LA REFERENCIA EN BLANCO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False

            End If
            If GRID_LINEAS.Rows(i).Cells(8).Value = "" Then
                Call MsgBox("SE HAN ENCONTRADO LINEAS SIN EMPLEADO ASIGNADO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False

            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Raised for both radios on every switch, once for the one cleared and once for the one
    ''' checked, so the Checked tests decide which branch runs. In mode 1, choosing the record's
    ''' stored type restores its stored number, and choosing the other type draws the next number of
    ''' that series. A ticket switched to invoice gets the next invoice number and gets its own
    ''' number back when switched again. In mode 2 the next number of the chosen series is always
    ''' drawn.
    ''' </summary>
    Private Sub PNL_TIPO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RD_ALBARAN.CheckedChanged, RD_FACTURA.CheckedChanged
        Select Case INT_ACCION
            Case 1
                Dim LNG_ACTUAL As Long
                LNG_ACTUAL = LNG_SCALAR("SELECT TIPO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_LOCAL, "")
                If RD_FACTURA.Checked Then
                    If LNG_ACTUAL = 1 Then
                        TXT_NUMERO.Text = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_LOCAL, "")
                    Else
                        TXT_NUMERO.Text = Microsoft.VisualBasic.Right("00000000" & OBTENER_ID("CS_FACTURAS_FACTURA", "NUMERO", False, "").ToString, 8)
                    End If
                    LID_TIPO = 1
                End If
                If RD_ALBARAN.Checked Then
                    If LNG_ACTUAL = 1 Then
                        TXT_NUMERO.Text = Microsoft.VisualBasic.Right("00000000" & OBTENER_ID("CS_FACTURAS_TICKET", "NUMERO", False, "").ToString, 8)
                    Else
                        TXT_NUMERO.Text = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_LOCAL, "")
                    End If
                    LID_TIPO = 2
                End If
            Case 2
                If RD_FACTURA.Checked Then
                    LID_TIPO = 1
                    TXT_NUMERO.Text = Microsoft.VisualBasic.Right("00000000" & OBTENER_ID("CS_FACTURAS_FACTURA", "NUMERO", False, "").ToString, 8)

                ElseIf RD_ALBARAN.Checked Then
                    LID_TIPO = 2
                    TXT_NUMERO.Text = Microsoft.VisualBasic.Right("00000000" & OBTENER_ID("CS_FACTURAS_TICKET", "NUMERO", False, "").ToString, 8)
                End If
        End Select
        TXT_NUMERO.Focus()
    End Sub
    ''' <summary>
    ''' Keeps LID_FPAGO in step with the payment radios; it is stored as FPAGO by GUARDAR.
    ''' </summary>
    Private Sub PNL_FPAGO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RD_BANCO.CheckedChanged, RD_METALICO.CheckedChanged, RD_TALON.CheckedChanged, RD_TARJETA.CheckedChanged
        If RD_METALICO.Checked Then
            LID_FPAGO = 1
        ElseIf RD_TARJETA.Checked Then
            LID_FPAGO = 2
        ElseIf RD_TALON.Checked Then
            LID_FPAGO = 3
        ElseIf RD_BANCO.Checked Then
            LID_FPAGO = 4
        End If

    End Sub
    ''' <summary>
    ''' Printing always saves first, so the report reads what is on screen. Two application settings
    ''' choose the report: IMPRESION_TICKET picks the A4 layout ("0") or the ticket layout ("1"),
    ''' and IMPRESION_DIRECTA picks which flag pair is passed to FRM_REPORTS.FICHA. Missing settings
    ''' are stored as 0. Any other stored value prints nothing.
    ''' </summary>
    Private Sub CMD_IMPRIMIR_Click(sender As Object, e As EventArgs) Handles CMD_IMPRIMIR.Click
        Dim STR_TICKET As String
        Dim STR_DIRECTO As String


        STR_TICKET = GetSetting("ERP_OPTICAS", "CONFIG", "IMPRESION_TICKET", "")
        STR_DIRECTO = GetSetting("ERP_OPTICAS", "CONFIG", "IMPRESION_DIRECTA", "")

        If STR_TICKET = "" Then
            SaveSetting("ERP_OPTICAS", "CONFIG", "IMPRESION_TICKET", 0)
            STR_TICKET = "0"
        End If

        If STR_DIRECTO = "" Then
            SaveSetting("ERP_OPTICAS", "CONFIG", "IMPRESION_DIRECTA", 0)
            STR_DIRECTO = "0"
        End If

        If VALIDAR_CONTROLES() Then
            If Not GUARDAR() Then
                Exit Sub
            End If
            ' A new record becomes an edit of the saved one and is reloaded, so a later save
            ' updates it rather than inserting another header.
            If INT_ACCION = 2 Then
                INT_ACCION = 1
                CARGAR(LID_LOCAL)
            End If

            Select Case STR_TICKET
                Case "0"
                    Select Case STR_DIRECTO
                        Case "0"
                            ' The report is filtered to this record through its ID.
                            FRM_REPORTS.FICHA("FACTURA VENTA A4.RPT", "{CS_REPORT_FACTURAS_RESUMEN.ID} = " & LID_LOCAL, True, False, 1, "", False)
                        Case "1"
                            FRM_REPORTS.FICHA("FACTURA VENTA A4.RPT", "{CS_REPORT_FACTURAS_RESUMEN.ID} = " & LID_LOCAL, False, True, 1, "", False)
                    End Select
                Case "1"
                    Select Case STR_DIRECTO
                        Case "0"
                            FRM_REPORTS.FICHA("FACTURA VENTA TICKET.RPT", "{CS_REPORT_FACTURAS_RESUMEN.ID} = " & LID_LOCAL, True, False, 1, "TICKETS", False)
                        Case "1"
                            FRM_REPORTS.FICHA("FACTURA VENTA TICKET.RPT", "{CS_REPORT_FACTURAS_RESUMEN.ID} = " & LID_LOCAL, False, True, 1, "TICKETS", False)
                    End Select
            End Select


        End If


    End Sub
    ''' <summary>
    ''' Opens the configuration form modally; nothing on this form is reloaded afterwards.
    ''' </summary>
    Private Sub CMD_PERSONALIZAR_Click(sender As Object, e As EventArgs) Handles CMD_PERSONALIZAR.Click
        FRM_FACTURAS_CONFIGURACION.ShowDialog()
    End Sub
    Private Sub CMD_CLIENTE_DEPASO_Click(sender As Object, e As EventArgs) Handles CMD_CLIENTE_DEPASO.Click
        ' Selects default client 1, for which the debt check never warns.
        CMB_CLIENTE.SelectedValue = 1L
    End Sub
    ''' <summary>
    ''' Warns when the selected client has open debts, those neither deleted nor completed. Client 1
    ''' is excluded through ID_CLIENTE &gt; 1, so no message appears for it. The message gives the
    ''' number of debts and the sum of PENDIENTE, formatted by STR_FORMATO.
    ''' </summary>
    Private Sub CMB_CLIENTE_SelectedValueChanged(sender As Object, e As EventArgs) Handles CMB_CLIENTE.SelectedValueChanged
        Dim LNG_DEUDAS As Long
        Dim STR_DEUDA As String

        If BLN_CARGAR_COMBOS = False Then Exit Sub


        SQL_FORM = "SELECT COUNT(ID) FROM TBL_DEUDAS WHERE ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ELIMINADO = 0 AND ID_CLIENTE > 1 AND COMPLETADO = 0 "
        If LNG_SCALAR(SQL_FORM, "") > 0 Then
            LNG_DEUDAS = LNG_SCALAR(SQL_FORM, "")
            STR_DEUDA = STR_SCALAR("SELECT SUM(PENDIENTE) FROM TBL_DEUDAS WHERE ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ELIMINADO = 0 AND COMPLETADO = 0", "")

            MsgBox("EL CLIENTE SELECCIONADO TIENE " & LNG_DEUDAS & " DEUDA(S) POR UN IMPORTE DE " & STR_FORMATO(STR_DEUDA, 3, 2))
        End If

    End Sub
    ''' <summary>
    ''' Saves the ticket first so the copy uses current data, then switches to mode 1 because the
    ''' header now exists. After a successful copy, LID_LOCAL points at the new invoice and CARGAR
    ''' shows it; on failure the ticket stays on screen.
    ''' </summary>
    Private Sub CMD_CREAR_FACTURA_Click(sender As Object, e As EventArgs) Handles CMD_CREAR_FACTURA.Click
        If VALIDAR_CONTROLES() Then
            If GUARDAR() Then
                INT_ACCION = 1
                If GUARDAR_FACTURA() Then
                    MsgBox("FACTURA CREADA CORRECTAMENTE A PARTIR DEL TICKET")
                    CARGAR(LID_LOCAL)
                Else
                    MsgBox("ERROR GUARDANDO FACTURA A PARTIR DEL TICKET")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the current ticket into a new invoice with INSERT ... SELECT statements. The header
    ''' gets the next invoice number, TIPO 1, DEUDA 0 and ELIMINADO 0, and keeps date, time, client
    ''' and payment. Totals and all lines are copied as they are, each line with its own ELIMINADO
    ''' flag. Stock is not touched and the ticket is kept.
    ''' </summary>
    Private Function GUARDAR_FACTURA() As Boolean
        Dim SQL_FORM As String = ""
        Dim ID_ACTUAL As Long
        Dim ID_NUEVO As Long
        ID_ACTUAL = LID_LOCAL

        ' This value is replaced at the next scalar read, which takes MAX(ID) after the header
        ' insert as the new invoice's ID.
        ID_NUEVO = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID", False, "")


        Dim STR_NUMERO As String
        STR_NUMERO = Microsoft.VisualBasic.Right("00000000" & OBTENER_ID("CS_FACTURAS_FACTURA", "NUMERO", False, "").ToString, 8)

        SQL_FORM = " INSERT INTO TBL_FACTURAS_CABECERAS (NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO)"
        ' The literal number and fixed values are selected alongside the source columns, so only
        ' the row with ID_ACTUAL is copied.
        SQL_FORM = SQL_FORM & " SELECT " &
                SQL_FORMATO(STR_NUMERO, 6) & ", FECHA, HORA, CLIENTE, 1, FPAGO, 0, 0 FROM TBL_FACTURAS_CABECERAS WHERE ID = " & ID_ACTUAL

        If Not SQL_QUERY(SQL_FORM) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
            GUARDAR_FACTURA = False
            Exit Function
        End If

        'COGER EL NUEVO ID PARA LA FACTURA
        ID_NUEVO = LNG_SCALAR("SELECT MAX(ID) FROM TBL_FACTURAS_CABECERAS", "")

        'COPIAR LOS TOTALES
        SQL_FORM = "INSERT INTO TBL_FACTURAS_TOTALES (ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        ' Totals are copied unchanged, keyed to the new ID.
        SQL_FORM = SQL_FORM & " SELECT " & ID_NUEVO & ", SUMA, DTO, BASE_IMP, IVA, TOTAL FROM TBL_FACTURAS_TOTALES WHERE ID_FACTURA = " & ID_ACTUAL
        If Not SQL_QUERY(SQL_FORM) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DE LA FACTURA ...", MsgBoxStyle.Exclamation)
            GUARDAR_FACTURA = False
            Exit Function
        End If
        'COPIAR LOS PRODUCTOS

        SQL_FORM = " INSERT INTO TBL_FACTURAS_LINEAS (ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
        SQL_FORM = SQL_FORM & " SELECT " & ID_NUEVO & ", ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO FROM TBL_FACTURAS_LINEAS WHERE ID_FACTURA = " & ID_ACTUAL

        If Not SQL_QUERY(SQL_FORM) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
            GUARDAR_FACTURA = False
            Exit Function
        End If
        LID_LOCAL = ID_NUEVO 'SOLO SI TODO SE HA GUARDADO, LA PANTALLA PASA AL NUEVO REGISTRO
        GUARDAR_FACTURA = True
    End Function
    ''' <summary>
    ''' Creates a negative ticket that offsets the current one. The new header gets the next ticket
    ''' number, today's date and current time, TIPO 2, and the same client and payment. Its totals
    ''' are negated and its lines keep their prices while their quantities are negated. The
    ''' quantities shown in the grid then go back to stock.
    ''' </summary>
    Private Function GUARDAR_ABONO() As Boolean
        Dim SQL_FORM As String = ""
        Dim ID_ACTUAL As Long
        Dim ID_NUEVO As Long
        ID_ACTUAL = LID_LOCAL

        ID_NUEVO = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID", False, "")

        Dim STR_NUMERO As String
        Dim i As Integer

        Dim LNG_REFERENCIA As Long
        Dim LNG_SALDO As Long
        Dim LNG_CANTIDAD As Long

        ' The series view is read before the new header exists, so this is the number for the
        ' offsetting ticket.
        STR_NUMERO = Microsoft.VisualBasic.Right("00000000" & OBTENER_ID("CS_FACTURAS_TICKET", "NUMERO", False, "").ToString, 8)

        SQL_FORM = " INSERT INTO TBL_FACTURAS_CABECERAS (NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO)"
        SQL_FORM = SQL_FORM & " SELECT " & SQL_FORMATO(STR_NUMERO, 6) & ","
        SQL_FORM = SQL_FORM & SQL_FORMATO(Today.ToShortDateString, 1) & ","
        SQL_FORM = SQL_FORM & SQL_FORMATO(Now.ToShortTimeString, 5) & ","
        SQL_FORM = SQL_FORM & " CLIENTE, 2, FPAGO, 0, 0 FROM TBL_FACTURAS_CABECERAS WHERE ID = " & ID_ACTUAL

        If Not SQL_QUERY(SQL_FORM) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            GUARDAR_ABONO = False
            Exit Function
        End If

        'COGER EL NUEVO ID PARA LA FACTURA
        ID_NUEVO = LNG_SCALAR("SELECT MAX(ID) FROM TBL_FACTURAS_CABECERAS", "")

        'COPIAR LOS TOTALES
        SQL_FORM = "INSERT INTO TBL_FACTURAS_TOTALES (ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        ' Every total is multiplied by -1: a TOTAL of 24,20 becomes -24,20.
        SQL_FORM = SQL_FORM & " SELECT " & ID_NUEVO & ", SUMA * -1, DTO * -1, BASE_IMP * -1, IVA * -1, TOTAL * -1 FROM TBL_FACTURAS_TOTALES WHERE ID_FACTURA = " & ID_ACTUAL
        If Not SQL_QUERY(SQL_FORM) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DE LA FACTURA ...", MsgBoxStyle.Exclamation)
            GUARDAR_ABONO = False
            Exit Function
        End If

        'COPIAR LOS PRODUCTOS

        SQL_FORM = " INSERT INTO TBL_FACTURAS_LINEAS (ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
        ' Only CANTIDAD is negated, so quantity 2 at price 10 becomes -2 at 10, and the line
        ' amount turns negative through the quantity.
        SQL_FORM = SQL_FORM & " SELECT " & ID_NUEVO & ", ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD * -1, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO FROM TBL_FACTURAS_LINEAS WHERE ID_FACTURA = " & ID_ACTUAL

        If Not SQL_QUERY(SQL_FORM) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            GUARDAR_ABONO = False
            Exit Function
        End If

        ' The grid still holds the original ticket's lines, so each quantity is added back: STOCK
        ' 5 and quantity 2 give 7. Service references are again skipped by the MARCA filter.
        For i = 0 To GRID_LINEAS.Rows.Count - 2 ' el -2 es para no tener en cuenta la última fila

            LNG_REFERENCIA = SQL_FORMATO(GRID_LINEAS.Item(1, i).Value.ToString, 7)
            LNG_SALDO = LNG_SCALAR("SELECT STOCK FROM TBL_REFERENCIAS WHERE ID = " & LNG_REFERENCIA, "")
            LNG_CANTIDAD = CDbl(SQL_FORMATO(GRID_LINEAS.Item(4, i).Value.ToString, 7))
            SQL_FORM = "UPDATE TBL_REFERENCIAS SET STOCK = " & LNG_SALDO + LNG_CANTIDAD & " WHERE ID = " & LNG_REFERENCIA & " AND MARCA <> 'SERVICIOS'"
            If Not SQL_QUERY(SQL_FORM) Then
                MsgBox("ERROR ACTUALIZANDO EL STOCK", MsgBoxStyle.Exclamation)
                GUARDAR_ABONO = False
                Exit Function
            End If

        Next

        LID_LOCAL = ID_NUEVO 'SOLO SI TODO SE HA GUARDADO, LA PANTALLA PASA AL NUEVO REGISTRO
        GUARDAR_ABONO = True
    End Function
    ''' <summary>
    ''' The global discount box accepts digits and backspace only, so no comma or sign can be typed.
    ''' </summary>
    Private Sub TXT_AD_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXT_AD.KeyPress
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> Microsoft.VisualBasic.ChrW(8) Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    ''' <summary>
    ''' Turns the amount typed in TXT_AD into a uniform line discount. The gross sum is quantity
    ''' times price over the data rows; an amount above it is rejected. The code then writes (gross
    ''' - amount) / gross * 100 into every row's dto, replacing earlier discounts, and recalculates.
    ''' With gross 100 and 20 typed, the result is 80: every dto becomes 80, and CALCULAR_TOTALES
    ''' deducts 80% of each line.
    ''' </summary>
    Private Sub CMD_AD_Click(sender As Object, e As EventArgs) Handles CMD_AD.Click
        Dim DBL_DESCUENTO As Double
        Dim DBL_IMPORTE As Double
        Dim DBL_AD As Double = 0
        Dim i As Integer
        Dim DBL_PORCENTAJE As Double

        DBL_DESCUENTO = 0
        DBL_AD = 0
        DBL_IMPORTE = 0


        ' A zero or unreadable amount is rejected and the box is cleared.
        If STR_FORMATO(TXT_AD.Text, 2, 2) = 0 Then
            Call MsgBox("EL IMPORTE DE DESCUENTO GLOBAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_AD.Focus()
            TXT_AD.Text = ""
            Exit Sub
        End If
        DBL_AD = STR_FORMATO(TXT_AD.Text, 2, 2)

        ' A zero total is rejected before the division below, which needs a non-zero gross sum.
        If STR_FORMATO(TXT_TOTAL.Text, 2, 2) = 0 Then
            Call MsgBox("LA SUMA DEL TOTAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_TOTAL.Focus()
            TXT_AD.Text = ""
            Exit Sub
        End If
        DBL_DESCUENTO = 0
        For i = 0 To GRID_LINEAS.Rows.Count - 2 ' el -2 es para no tener en cuenta la última fila

            DBL_DESCUENTO = DBL_DESCUENTO + LNG_FILTRO(GRID_LINEAS.Rows(i).Cells(4).Value) * DBL_FILTRO(GRID_LINEAS.Rows(i).Cells(5).Value)
        Next

        If DBL_AD > DBL_DESCUENTO Then
            MsgBox("EL DESCUENTO NO PUEDE VALER MAS QUE EL IMPORTE DEL TICKET", MsgBoxStyle.Exclamation, "ERROR")
            TXT_AD.Focus()
            TXT_AD.Text = ""
            Exit Sub
        End If

        DBL_IMPORTE = DBL_DESCUENTO - DBL_AD
        DBL_PORCENTAJE = DBL_IMPORTE / DBL_DESCUENTO * 100

        For i = 0 To GRID_LINEAS.Rows.Count - 2 ' el -2 es para no tener en cuenta la última fila
            ' The same figure goes to every data row, so the discount applies to all lines
            ' equally.
            GRID_LINEAS.Rows(i).Cells(7).Value = STR_FORMATO(DBL_PORCENTAJE.ToString, 4, 2)
        Next

        Call CALCULAR_TOTALES()

        ' The box is cleared after applying, so pressing the button again without typing hits the
        ' zero check.
        TXT_AD.Text = ""
    End Sub
End Class
