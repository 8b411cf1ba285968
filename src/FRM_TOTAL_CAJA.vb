''' <summary>
''' Shows a cash-desk summary for a date range: a search builds a shared WHERE clause in
''' STR_CONDICION from the date pickers and the payment and movement radio buttons, then fills
''' GRID_CAJA, the count and sum boxes, and a one-row subtotal table. CMD_BUSCAR_Click fixes the
''' order: CARGAR_CONDICIONES sets STR_CONDICION and loads the grid, then CARGAR_TOTALES reads it
''' and calls ESCRIBIR_TOTALES_TABLA. SQL_FORM is scratch text that each query overwrites. Printing
''' does not use STR_CONDICION; it builds its own date formula for the report.
''' </summary>
Public Class FRM_TOTAL_CAJA
    Private SQL_FORM As String = ""
    Private STR_CONDICION As String = ""
    Private LID_TIPO As Long = 0
    Private LID_FPAGO As Long = 0

    Private Sub FRM_TOTAL_CAJA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A non-empty STR_ERROR hides the main form, shows the message and ends the application,
        ' before the form is set up.
        If STR_ERROR <> "" Then
            Dim STR_TEXTO = STR_ERROR & vbCrLf & "Póngase en contacto con Callavo. " & vbCrLf & "Teléfonos: 900000000 / 900000001 Email:soporte@empresa.example"
            FRM_MAIN.Hide()
            MsgBox(STR_TEXTO, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, ".Net Framework Error")
            Call SALIR_APLICACION(True)
        End If

        Call ASIGNAR_COLOR_FORM(Me)
        ' The form opens with today in both date fields, an empty grid and no search run.
        Call LIMPIAR()

    End Sub

    ''' <summary>
    ''' Sets today as both the start and end date, then searches, so one click shows the current
    ''' day.
    ''' </summary>
    Private Sub CMD_HOY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_HOY.Click
        MV_FECHA_INICIO.Text = Today.ToShortDateString.ToString
        MV_FECHA_FIN.Text = Today.ToShortDateString.ToString
        Call CMD_BUSCAR_Click(sender, e)

    End Sub

    Private Sub MV_FECHA_FIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MV_FECHA_FIN.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                ' Pressing Enter in the end-date field runs the same search as the search button.
                Call CMD_BUSCAR_Click(sender, e)

        End Select


    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Resets the inputs to their defaults but leaves STR_CONDICION and the total boxes other than
    ''' TXT_TOTAL as they were.
    ''' </summary>
    Private Sub LIMPIAR()
        MV_FECHA_INICIO.Text = Today.ToShortDateString.ToString
        MV_FECHA_FIN.Text = Today.ToShortDateString.ToString
        GRID_CAJA.Rows.Clear()
        OPT_TODO.Checked = True
        OPT_TODO_TIPO.Checked = True
        TXT_TOTAL.Text = ""


    End Sub

    ''' <summary>
    ''' The order matters: CARGAR_TOTALES appends " AND ..." to STR_CONDICION, which only
    ''' CARGAR_CONDICIONES sets to begin with " WHERE".
    ''' </summary>
    Private Sub CMD_BUSCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_BUSCAR.Click
        Call CARGAR_CONDICIONES()
        Call CARGAR_TOTALES()
        MV_FECHA_INICIO.Focus()

    End Sub

    ''' <summary>
    ''' Splits rows by ID: ID &gt; 0 rows give counts (CI) and sums (TI), and ID = 0 rows give
    ''' counts (CG) and absolute sums (TG), each for FPAGO 1 and 2.
    ''' </summary>
    Private Sub CARGAR_TOTALES()
        SQL_FORM = "SELECT COUNT(*) FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND FPAGO = 1 AND ID > 0"
        Me.TXT_CI_METALICO.Text = STR_FORMATO(STR_SCALAR(SQL_FORM, ""), 7, 2)

        SQL_FORM = "SELECT COUNT(*) FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND FPAGO = 2 AND ID > 0"
        Me.TXT_CI_VISAS.Text = STR_FORMATO(STR_SCALAR(SQL_FORM, ""), 7, 2)

        SQL_FORM = "SELECT SUM(TOTAL) FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND FPAGO = 1 AND ID > 0"
        Me.TXT_TI_METALICO.Text = STR_FORMATO(STR_SCALAR(SQL_FORM, ""), 3, 2)

        SQL_FORM = "SELECT SUM(TOTAL) FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND FPAGO = 2 AND ID > 0"
        Me.TXT_TI_VISAS.Text = STR_FORMATO(STR_SCALAR(SQL_FORM, ""), 3, 2)

        SQL_FORM = "SELECT COUNT(*) FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND FPAGO = 1 AND ID = 0"
        Me.TXT_CG_METALICO.Text = STR_FORMATO(STR_SCALAR(SQL_FORM, ""), 7, 2)

        SQL_FORM = "SELECT COUNT(*) FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND FPAGO = 2 AND ID = 0"
        Me.TXT_CG_VISAS.Text = STR_FORMATO(STR_SCALAR(SQL_FORM, ""), 7, 2)

        ' ABS wraps the sum, not each row, so ID = 0 totals of -20 and -5 show as 25.
        SQL_FORM = "SELECT ABS(SUM(TOTAL)) FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND FPAGO = 1 AND ID = 0"
        Me.TXT_TG_METALICO.Text = STR_FORMATO(STR_SCALAR(SQL_FORM, ""), 3, 2)

        SQL_FORM = "SELECT ABS(SUM(TOTAL)) FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND FPAGO = 2 AND ID = 0"
        Me.TXT_TG_VISAS.Text = STR_FORMATO(STR_SCALAR(SQL_FORM, ""), 3, 2)

        ' The grand total covers FPAGO 1 and 2 whatever the ID, so it nets ID > 0 and ID = 0 rows
        ' instead of adding the displayed boxes.
        SQL_FORM = "SELECT SUM(TOTAL) FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND FPAGO IN (1,2)"
        Me.TXT_TOTAL.Text = STR_FORMATO(STR_SCALAR(SQL_FORM, ""), 3, 2)
        ' Runs after every on-screen refresh, so the subtotal table always matches the last
        ' search.
        Call ESCRIBIR_TOTALES_TABLA()

    End Sub

    ''' <summary>
    ''' Replaces the whole contents of TBL_FACTURAS_SUBTOTALES with one row of figures for the
    ''' current condition. If the delete fails, a message appears and nothing is inserted.
    ''' </summary>
    Sub ESCRIBIR_TOTALES_TABLA()
        SQL_FORM = " DELETE * FROM TBL_FACTURAS_SUBTOTALES"
        If Not SQL_QUERY(SQL_FORM) Then
            MsgBox("NO SE HA PODIDO ELIMINAR LA TABLA TEMPORAL DE IMPRESION")
            Exit Sub
        End If
        Dim LNG_METALICO_GASTOS As Long
        SQL_FORM = "SELECT COUNT(*) FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND FPAGO = 1 AND ID > 0"
        LNG_METALICO_GASTOS = LNG_SCALAR(SQL_FORM, "")

        Dim LNG_VISAS_GASTOS As Long
        SQL_FORM = "SELECT COUNT(*) FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND FPAGO = 2 AND ID > 0"
        LNG_VISAS_GASTOS = LNG_SCALAR(SQL_FORM, "")

        Dim LNG_GASTOS_TOTAL As Long
        SQL_FORM = "SELECT COUNT(*) FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND ID > 0"
        LNG_GASTOS_TOTAL = LNG_SCALAR(SQL_FORM, "")

        Dim DBL_METALICO_GASTOS As Double
        SQL_FORM = "SELECT SUM(TOTAL) FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND ID = 0 AND TIPO = 2"
        DBL_METALICO_GASTOS = DBL_SCALAR(SQL_FORM, "")

        Dim DBL_METALICO_INGRESOS As Double
        SQL_FORM = "SELECT SUM(TOTAL) FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND ID = 0 AND TIPO = 1"
        DBL_METALICO_INGRESOS = DBL_SCALAR(SQL_FORM, "")

        Dim DBL_GASTOS_TOTAL As Double
        ' No extra filter here, so this sums every row that the search condition keeps.
        SQL_FORM = "SELECT SUM(TOTAL) FROM CS_TOTAL_CAJA " & STR_CONDICION
        DBL_GASTOS_TOTAL = DBL_SCALAR(SQL_FORM, "")

        Dim DBL_TOTAL8_INGRESOS As Double
        Dim DBL_TOTAL18_INGRESOS As Double
        ' STR_CONDICION is reused against CS_FACTURAS_LINEAS, so that source must have the FECHA,
        ' FPAGO and TIPO columns the condition may name.
        SQL_FORM = "SELECT SUM(TOTAL) FROM CS_FACTURAS_LINEAS " & STR_CONDICION & " AND IVA = 4 AND TIPO = 2"
        DBL_TOTAL8_INGRESOS = DBL_SCALAR(SQL_FORM, "")
        SQL_FORM = "SELECT SUM(TOTAL) FROM CS_FACTURAS_LINEAS " & STR_CONDICION & " AND IVA = 3 AND TIPO = 2"
        DBL_TOTAL18_INGRESOS = DBL_SCALAR(SQL_FORM, "")

        ' Values bind by position, so VISAS and METALICO get the ID > 0 counts for FPAGO 2 and 1,
        ' NFACTURAS all ID > 0 rows, GASTOS and INGRESOS the ID = 0 sums for TIPO 2 and 1, TOTAL8
        ' the IVA = 4 sum and TOTAL18 the IVA = 3 sum.
        SQL_FORM = "INSERT INTO TBL_FACTURAS_SUBTOTALES (FECHA_INICIO, FECHA_FIN, VISAS, METALICO, NFACTURAS, GASTOS, INGRESOS, TOTAL, TOTAL8, TOTAL18) VALUES ("
        SQL_FORM = SQL_FORM & SQL_FORMATO(MV_FECHA_INICIO.Value.ToShortDateString, 1) & ","
        SQL_FORM = SQL_FORM & SQL_FORMATO(MV_FECHA_FIN.Value.ToShortDateString, 1) & ","
        SQL_FORM = SQL_FORM & SQL_FORMATO(LNG_VISAS_GASTOS.ToString, 7) & ","
        SQL_FORM = SQL_FORM & SQL_FORMATO(LNG_METALICO_GASTOS.ToString, 7) & ","
        SQL_FORM = SQL_FORM & SQL_FORMATO(LNG_GASTOS_TOTAL.ToString, 7) & ","
        SQL_FORM = SQL_FORM & SQL_FORMATO(DBL_METALICO_GASTOS.ToString, 2) & ","
        SQL_FORM = SQL_FORM & SQL_FORMATO(DBL_METALICO_INGRESOS.ToString, 2) & ","
        SQL_FORM = SQL_FORM & SQL_FORMATO(DBL_GASTOS_TOTAL.ToString, 2) & ","
        SQL_FORM = SQL_FORM & SQL_FORMATO(DBL_TOTAL8_INGRESOS.ToString, 2) & ","
        SQL_FORM = SQL_FORM & SQL_FORMATO(DBL_TOTAL18_INGRESOS.ToString, 2) & ")"
        If Not SQL_QUERY(SQL_FORM) Then
            MsgBox("NO SE HA PODIDO ACTUALIZAR LOS CAMPOS EN LA TABLA TEMPORAL DE IMPRESION")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Starts with the inclusive date range and adds at most one FPAGO filter and one TIPO filter.
    ''' With no payment or movement button chosen, only the dates filter.
    ''' </summary>
    Private Sub CARGAR_CONDICIONES()
        STR_CONDICION = " WHERE (FECHA BETWEEN " & SQL_FORMATO(MV_FECHA_INICIO.Value.ToShortDateString, 1) & " AND " & SQL_FORMATO(MV_FECHA_FIN.Value.ToShortDateString, 1) & ")"

        If RB_METALICO.Checked = True Then
            STR_CONDICION = STR_CONDICION & " AND FPAGO = 1"
        ElseIf RB_TARJETA.Checked = True Then
            STR_CONDICION = STR_CONDICION & " AND FPAGO = 2"
        ElseIf RB_TALON.Checked = True Then
            STR_CONDICION = STR_CONDICION & " AND FPAGO = 3"
        End If
        If RB_ENTRADA.Checked = True Then
            STR_CONDICION = STR_CONDICION & " AND TIPO = 1"
        ElseIf RB_SALIDA.Checked = True Then
            STR_CONDICION = STR_CONDICION & " AND TIPO = 2"
        End If

        ' The grid reload depends on the new condition and runs before the totals.
        Call CARGAR_GRID_CAJA()

    End Sub

    ''' <summary>
    ''' Shows newest rows first, with four columns taken from each record.
    ''' </summary>
    Private Sub CARGAR_GRID_CAJA()
        SQL_FORM = "SELECT * FROM CS_TOTAL_CAJA " & STR_CONDICION & " ORDER BY FECHA DESC"
        ' Clearing first means a failed query leaves only the rows read before the error.
        GRID_CAJA.Rows.Clear()
        GRID_CAJA.ColumnHeadersVisible = True

        Dim CONEXION_DB As New OleDb.OleDbConnection(STR_CADENA_CONEXION)
        Try
            CONEXION_DB.Open()
            Dim COMANDO_DB As New OleDb.OleDbCommand(SQL_FORM, CONEXION_DB)
            Dim DATOS_DB As OleDb.OleDbDataReader
            DATOS_DB = COMANDO_DB.ExecuteReader
            While (DATOS_DB.Read())
                With GRID_CAJA.Rows
                    ' Columns are filled by position, so the grid must have FECHA, DESCRIPCION,
                    ' TOTAL and TIPO_MONEDA columns in that order.
                    .Add(DATOS_DB.Item("FECHA"), DATOS_DB.Item("DESCRIPCION"), DATOS_DB.Item("TOTAL"), DATOS_DB.Item("TIPO_MONEDA"))
                End With
            End While
            DATOS_DB.Close()
        Catch ex As Exception
            MsgBox("ERROR CARGANDO DATOS DE CAJA ...", MsgBoxStyle.Exclamation, "ERROR")
        Finally
            ' Runs on success or error, so the connection is released even when reading fails
            ' partway.
            CONEXION_DB.Dispose()
            CONEXION_DB = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Builds a report selection from the picked dates, from the start of the first day to the last
    ''' second of the end day. A start of month 3, day 5 gives "DateTime (&lt;year&gt;, 03, 05, 00,
    ''' 00, 00)".
    ''' </summary>
    Private Sub CMD_IMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_IMPRIMIR.Click
        Dim STR_FORMULA As String
        STR_FORMULA = "{CS_REPORT_TOTAL_CAJA.FECHA} in DateTime (" _
        & MV_FECHA_INICIO.Value.Year.ToString & ", " & _
        MV_FECHA_INICIO.Value.Month.ToString.PadLeft(2, "0") & ", " & _
        MV_FECHA_INICIO.Value.Day.ToString.PadLeft(2, "0") & ", 00, " & _
        "00, 00) to DateTime (" & MV_FECHA_FIN.Value.Year.ToString & ", " & _
        MV_FECHA_FIN.Value.Month.ToString.PadLeft(2, "0") & ", " & _
        MV_FECHA_FIN.Value.Day.ToString.PadLeft(2, "0")
        ' Ending at 23:59:59 keeps rows later on the end date, which a midnight bound would leave
        ' out.
        STR_FORMULA = STR_FORMULA & ", 23, 59, 59)"

        FRM_REPORTS.FICHA("CAJA ARQUEO.RPT", STR_FORMULA, True, False, 1, "", False)
    End Sub
End Class
