' Windows form that shows one client record so it can be created or edited. It keeps the client's
' town, province and postal code in step and lists related optometry, contact-lens, ticket and
' debt rows in grids. Callers enter through Ficha, which sets the mode (1 loads an existing ID for
' editing, 2 starts a new record), fills the province list, clears the controls and then shows the
' form as a dialog. Saving runs VALIDAR_CONTROLES before GUARDAR, so a town typed by hand is
' inserted and reselected before the client row is written. All SQL is built as text in the shared
' SQL_FORM field, and a successful save or soft delete refreshes the main client list and disposes
' the form.
Option Explicit On
Imports System.Data.OleDb

Public Class FRM_CLIENTES_DETALLE
    ''' <summary>
    ''' Mode chosen in Ficha: 1 edits the record in LID_LOCAL, 2 inserts a new one; GUARDAR and
    ''' CMD_ELIMINAR_Click branch on it.
    ''' </summary>
    Dim INT_ACCION As Integer
    ''' <summary>
    ''' ID of the client being shown; it is 0 in new mode, and it is passed on as the client ID to
    ''' the child forms opened from the buttons and grids.
    ''' </summary>
    Dim LID_LOCAL As Long
    ''' <summary>
    ''' Scratch buffer for SQL text, shared and overwritten by nearly every method, so its contents
    ''' are only valid until the next helper call builds another query.
    ''' </summary>
    Dim SQL_FORM As String = ""
    Dim BLN_CARGAR_COMBOS As Boolean = True
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing the form ends the ShowDialog call in Ficha, which returns control to whoever
        ' opened this form.
        Me.Dispose()
    End Sub
    Private Sub FRM_CLIENTES_DETALLE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
    End Sub
    ''' <summary>
    ''' Entry point for callers; the steps run in order: store the mode and ID, fill provinces,
    ''' clear every control, then apply the mode, and only then block in ShowDialog until the form
    ''' closes.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID
        CARGAR_COMBOS()
        LIMPIAR()

        Select Case sACCION
            Case 1
                ' CARGAR fills the controls and grids from the database; after that, the record
                ' whose ID is 1 is opened with editing, saving and deleting disabled, and any
                ' other ID is left editable.
                CARGAR(LID_LOCAL)
                If LID = 1 Then
                    ACTIVAR_CONTROLES(False)
                Else
                    ACTIVAR_CONTROLES(True)
                End If
            Case 2
                ' In new mode there is no saved client yet, so TBL_CLIENTES is disabled; the
                ' proposed code comes from OBTENER_ID and is left-padded to five digits, for
                ' example 42 becomes 00042.
                TBL_CLIENTES.Enabled = False
                TXT_CODIGO.Text = Microsoft.VisualBasic.Right("00000" & OBTENER_ID("TBL_CLIENTES", "CODIGO", False, "").ToString, 5)
                TXT_NOMBRE.Focus()
        End Select

        Me.ShowDialog()
    End Sub

    Private Sub ACTIVAR_CONTROLES(ByVal BLN_ACTIVADO As Boolean)
        TXT_CODIGO.Enabled = BLN_ACTIVADO
        TXT_DNI.Enabled = BLN_ACTIVADO
        CHK_ENVIAR.Enabled = BLN_ACTIVADO
        TXT_NOMBRE.Enabled = BLN_ACTIVADO
        TXT_APELLIDOS.Enabled = BLN_ACTIVADO
        CMB_SEXO.Enabled = BLN_ACTIVADO
        DTP_FECHA_NACIMIENTO.Enabled = BLN_ACTIVADO

        TXT_PROFESION.Enabled = BLN_ACTIVADO
        TXT_DOMICILIO.Enabled = BLN_ACTIVADO
        TXT_CODIGO_POSTAL.Enabled = BLN_ACTIVADO
        CMB_PROVINCIA.Enabled = BLN_ACTIVADO
        CMB_POBLACION.Enabled = BLN_ACTIVADO

        TXT_TELEFONO.Enabled = BLN_ACTIVADO
        TXT_SMS.Enabled = BLN_ACTIVADO
        TXT_EMAIL.Enabled = BLN_ACTIVADO

        TXT_OBSERVACIONES.Enabled = BLN_ACTIVADO

        CMD_ELIMINAR.Enabled = BLN_ACTIVADO
        CMD_GUARDAR.Enabled = BLN_ACTIVADO

        TBL_CLIENTES.Enabled = BLN_ACTIVADO

    End Sub

    ''' <summary>
    ''' Resets the form to an empty state before a record is loaded or created; the birth date is
    ''' set to 01/01/1900 so that a client with no stored date keeps that value after CARGAR.
    ''' </summary>
    Private Sub LIMPIAR()

        TXT_CODIGO.Text = ""

        TXT_DNI.Text = ""
        CHK_ENVIAR.Checked = False
        TXT_NOMBRE.Text = ""
        TXT_APELLIDOS.Text = ""
        CMB_SEXO.SelectedValue = 0
        CMB_SEXO.Text = ""
        DTP_FECHA_NACIMIENTO.Value = "01/01/1900"
        TXT_PROFESION.Text = ""
        TXT_DOMICILIO.Text = ""
        TXT_CODIGO_POSTAL.Text = ""
        CMB_PROVINCIA.SelectedValue = 0
        CMB_PROVINCIA.Text = ""
        CMB_POBLACION.SelectedValue = 0
        CMB_POBLACION.Text = ""
        TXT_TELEFONO.Text = ""
        TXT_SMS.Text = ""
        TXT_EMAIL.Text = ""
        TXT_OBSERVACIONES.Text = ""

        ' Grid rows from a previously shown client must not survive into the next one.
        GRID_OPTOMETRIA.Rows.Clear()
        GRID_TICKETS.Rows.Clear()
        GRID_ENCARGOS.Rows.Clear()

    End Sub
    ''' <summary>
    ''' Only the province list is filled here; the town list depends on a province or a postal code
    ''' and is filled later by the combo handlers or CARGAR_POBLACION.
    ''' </summary>
    Private Sub CARGAR_COMBOS()
        LLENAR_COMBO(CMB_PROVINCIA, "SELECT * FROM TBL_AUX_PROVINCIAS", "PROVINCIA", "ID")
    End Sub

    Private Sub TXT_CODIGO_POSTAL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_CODIGO_POSTAL.Leave
        Dim LID_POBLACION As Long

        ' An empty postal code is accepted without any lookup; otherwise the text must be numeric
        ' and at least five characters long, and focus is sent back to the box when it fails.
        If TXT_CODIGO_POSTAL.Text = "" Then Exit Sub
        If Not IsNumeric(TXT_CODIGO_POSTAL.Text) Or TXT_CODIGO_POSTAL.Text.Length < 5 Then
            MsgBox("EL CAMPO CODIGO POSTAL DEBE SER NUMERICO Y DE 5 CIFRAS ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_CODIGO_POSTAL.Focus()
            Exit Sub
        End If
        ' Finds the most used town for the typed postal code: the inner query counts clients per
        ' postal code and town ID, the middle one takes the highest count per postal code, and the
        ' join keeps the town whose count equals that maximum. Example: 28001 with town 10 holding
        ' 7 clients and town 11 holding 3 gives a maximum of 7, so ID 10 is chosen.
        SQL_FORM = "SELECT ID FROM ("
        SQL_FORM += " SELECT A.CODIGO_POSTAL, B.ID"
        SQL_FORM += " FROM (SELECT A.CODIGO_POSTAL, Max(A.CUENTA) AS CCUENTA"
        SQL_FORM += " FROM (SELECT B.CODIGO_POSTAL, B.ID, Count(B.ID) AS CUENTA"
        SQL_FORM += " FROM TBL_CLIENTES AS A INNER JOIN TBL_AUX_POBLACIONES AS B ON A.ID_POBLACION = B.ID"
        SQL_FORM += " GROUP BY B.CODIGO_POSTAL, B.ID"
        SQL_FORM += " ) AS A"
        SQL_FORM += " GROUP BY A.CODIGO_POSTAL) AS A INNER JOIN (SELECT B.CODIGO_POSTAL, B.ID, Count(B.ID) AS CUENTA"
        SQL_FORM += " FROM TBL_CLIENTES AS A INNER JOIN TBL_AUX_POBLACIONES AS B ON A.ID_POBLACION = B.ID"
        SQL_FORM += " GROUP BY B.CODIGO_POSTAL, B.ID"
        SQL_FORM += " ) AS B ON (A.CCUENTA = B.CUENTA) AND (A.CODIGO_POSTAL = B.CODIGO_POSTAL)"
        SQL_FORM += " ORDER BY A.CODIGO_POSTAL) AS A "
        SQL_FORM += " WHERE A.CODIGO_POSTAL = " & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6)
        LID_POBLACION = LNG_SCALAR(SQL_FORM, "")
        ' A result of 0 is treated as not found, which happens when no client is linked to any
        ' town with this code; the fallback then takes the highest town ID carrying the code, and
        ' if that is also 0 nothing is changed.
        If LID_POBLACION = 0 Then
            SQL_FORM = "SELECT TOP 1 ID FROM TBL_AUX_POBLACIONES WHERE CODIGO_POSTAL = " & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6)
            SQL_FORM += " ORDER BY ID DESC"
            LID_POBLACION = LNG_SCALAR(SQL_FORM, "")
        End If
        If LID_POBLACION > 0 Then CARGAR_POBLACION(LID_POBLACION)
    End Sub
    Private Sub CMB_PROVINCIA_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_PROVINCIA.SelectionChangeCommitted
        ' A committed province choice reloads the town list with only that province's towns, each
        ' shown as town name, hyphen, postal code.
        If CMB_PROVINCIA.SelectedValue Is Nothing Then Exit Sub
        SQL_FORM = "SELECT ID, POBLACION & ' - ' & CODIGO_POSTAL AS POBLACION FROM TBL_AUX_POBLACIONES WHERE ID_PROVINCIA = " & CMB_PROVINCIA.SelectedValue
        LLENAR_COMBO(CMB_POBLACION, SQL_FORM, "POBLACION", "ID")
    End Sub

    Private Sub CMB_POBLACION_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_POBLACION.SelectionChangeCommitted
        If CMB_POBLACION.SelectedValue Is Nothing Then Exit Sub
        ' Choosing a town pulls its province and postal code from the town's own row, so all three
        ' controls agree.
        CMB_PROVINCIA.SelectedValue = LNG_SCALAR("SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ID = " & CMB_POBLACION.SelectedValue, "")
        TXT_CODIGO_POSTAL.Text = STR_SCALAR("SELECT CODIGO_POSTAL FROM TBL_AUX_POBLACIONES WHERE ID = " & CMB_POBLACION.SelectedValue, "")
    End Sub

    ''' <summary>
    ''' The order of steps matters: the postal code is set first because the town query filters on
    ''' it, and each combo is filled before its SelectedValue is set, otherwise the selection would
    ''' find no matching item. The town list holds every town sharing the postal code, not the towns
    ''' of the province.
    ''' </summary>
    Private Sub CARGAR_POBLACION(ByVal LID_POBLACION As Long)
        TXT_CODIGO_POSTAL.Text = STR_SCALAR("SELECT CODIGO_POSTAL FROM TBL_AUX_POBLACIONES WHERE ID = " & LID_POBLACION, "")
        LLENAR_COMBO(CMB_PROVINCIA, "SELECT * FROM TBL_AUX_PROVINCIAS", "PROVINCIA", "ID")
        CMB_PROVINCIA.SelectedValue = LNG_SCALAR("SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ID = " & LID_POBLACION, "")
        SQL_FORM = "SELECT ID, POBLACION & ' - ' & CODIGO_POSTAL AS POBLACION FROM TBL_AUX_POBLACIONES WHERE CODIGO_POSTAL = " & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6)
        LLENAR_COMBO(CMB_POBLACION, SQL_FORM, "POBLACION", "ID")
        CMB_POBLACION.SelectedValue = LID_POBLACION
    End Sub
    ''' <summary>
    ''' Returns the town ID to use for the client, or 0 when any of province, town or postal code is
    ''' empty or an insert or update fails; an error message is shown on a failed query.
    ''' </summary>
    Private Function GUARDAR_POBLACION() As Long
        Dim LID_POBLACION As Long
        Dim LID_PROVINCIA As Long
        Dim LID_CODIGO_POSTAL As Long

        If CMB_PROVINCIA.Text = "" Then Return 0
        If CMB_POBLACION.Text = "" Then Return 0
        If TXT_CODIGO_POSTAL.Text = "" Then Return 0

        ' COMBO_FORMATO returning 0 is taken to mean the province text was typed rather than
        ' picked from the list, so a new province row is inserted; the ID kept for it is read from
        ' OBTENER_ID before the insert, and the INSERT itself does not set ID.
        LID_PROVINCIA = COMBO_FORMATO(CMB_PROVINCIA)
        If LID_PROVINCIA = 0 Then
            LID_PROVINCIA = OBTENER_ID("TBL_AUX_PROVINCIAS", "ID", False, "")
            SQL_FORM = "INSERT INTO TBL_AUX_PROVINCIAS (PROVINCIA) VALUES ("
            SQL_FORM += SQL_FORMATO(CMB_PROVINCIA.Text, 6) & ")"
            If SQL_QUERY(SQL_FORM) = False Then
                MsgBox("ERROR INSERTANDO LOS DATOS")
                Return 0
            End If
        End If
        ' A new town is inserted with the chosen province and the typed postal code, using the
        ' same OBTENER_ID approach as for the province.
        LID_POBLACION = COMBO_FORMATO(CMB_POBLACION)
        If LID_POBLACION = 0 Then
            LID_POBLACION = OBTENER_ID("TBL_AUX_POBLACIONES", "ID", False, "")
            SQL_FORM = "INSERT INTO TBL_AUX_POBLACIONES (ID_PROVINCIA, POBLACION, CODIGO_POSTAL)"
            SQL_FORM += " VALUES (" & LID_PROVINCIA & ","
            SQL_FORM += SQL_FORMATO(CMB_POBLACION.Text, 6) & ","
            SQL_FORM += SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6) & ")"
            If SQL_QUERY(SQL_FORM) = False Then
                MsgBox("ERROR INSERTANDO LOS DATOS")
                Return 0
            End If
        Else
            ' For a town picked from the list, LID_CODIGO_POSTAL receives that town's stored
            ' ID_PROVINCIA; when it differs from the chosen province, the town row is moved to the
            ' chosen province.
            SQL_FORM = "SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ID = " & LID_POBLACION
            LID_CODIGO_POSTAL = LNG_SCALAR(SQL_FORM, "")

            If LID_CODIGO_POSTAL <> LID_PROVINCIA Then
                SQL_FORM = "UPDATE TBL_AUX_POBLACIONES SET ID_PROVINCIA = " & LID_PROVINCIA
                SQL_FORM += " WHERE ID = " & LID_POBLACION
                If SQL_QUERY(SQL_FORM) = False Then
                    MsgBox("ERROR ACTUALIZANDO LOS DATOS")
                    Return 0
                End If
            End If
        End If
        Return LID_POBLACION
    End Function

    Private Sub TXT_DNI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_DNI.KeyDown
        ' KeyDown fires before the pressed key reaches the text, so the limit follows the text as
        ' it stood: empty or all-numeric text such as 12345678 is capped at 8 characters, and text
        ' with a letter such as X1234567 is allowed 15.
        If TXT_DNI.Text <> "" And Not IsNumeric(TXT_DNI.Text) Then
            TXT_DNI.MaxLength = 15
        Else
            TXT_DNI.MaxLength = 8
        End If
    End Sub

    Private Sub TXT_DNI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_DNI.KeyPress
        ' Keeps digits, uppercase letters, the characters from backtick through lowercase z,
        ' backspace and the closing parenthesis; any other key is swallowed by replacing it with
        ' Chr(0).
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And (e.KeyChar < "A"c Or e.KeyChar > "Z"c) _
        And (e.KeyChar < "`"c Or e.KeyChar > "o"c) And (e.KeyChar < "p"c Or e.KeyChar > "z"c) _
        And e.KeyChar <> Chr(8) And e.KeyChar <> ")"c Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub TXT_DNI_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_DNI.Leave
        ' The text goes through TRATAR_DNI only when something was typed, so an empty field stays
        ' empty.
        If TXT_DNI.Text.Length > 0 Then TXT_DNI.Text = TRATAR_DNI(TXT_DNI.Text)
    End Sub
    Private Sub TXT_CODIGO_POSTAL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_CODIGO_POSTAL.KeyPress
        ' IsNumeric on a single character lets through only digits; backspace is let through as
        ' well so the user can still delete.
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> Chr(8) Then e.KeyChar = Chr(0)
    End Sub
    Private Sub TXT_EMAIL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_EMAIL.KeyPress
        ' The empty branches accept the key; the range from @ to Z covers the at sign and
        ' uppercase letters, and together with lowercase letters, digits, hyphen, dot, underscore,
        ' backspace and Enter these are the only keys kept.
        If e.KeyChar >= "0"c And e.KeyChar <= "9"c Then
        ElseIf e.KeyChar >= "@"c And e.KeyChar <= "Z"c Then
        ElseIf e.KeyChar >= "a"c And e.KeyChar <= "z"c Then
        ElseIf e.KeyChar = "-"c Or e.KeyChar = "."c Or e.KeyChar = "_"c _
        Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(13) Or e.KeyChar = Chr(13) Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub
    Private Sub TXT_EMAIL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_EMAIL.Leave
        If TXT_EMAIL.Text = "" Then Exit Sub
        ' The same COMPROBAR_MAIL check is repeated in VALIDAR_CONTROLES, so an address the user
        ' skips past here is still caught on save.
        If Not COMPROBAR_MAIL(TXT_EMAIL.Text) Then
            MsgBox("EL CAMPO EMAIL ES INCORRECTO")
            TXT_EMAIL.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Loads one client row by ID into the controls; if no row matches, the controls keep the
    ''' values set by LIMPIAR. Any database or conversion error is shown in a message, and the
    ''' connection is always disposed in Finally.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)
        SQL_FORM = "SELECT * FROM TBL_CLIENTES WHERE ID = " & LID
        Dim DB As New OleDbConnection(STR_CADENA_CONEXION)
        Try
            DB.Open()
            Dim DC As New OleDbCommand(SQL_FORM, DB)
            Dim DR As OleDbDataReader
            DR = DC.ExecuteReader()
            While DR.Read()
                TXT_CODIGO.Text = STR_FORMATO(DR("CODIGO").ToString.Trim, 6, 2)
                TXT_DNI.Text = STR_FORMATO(DR("DNI").ToString.Trim, 6, 2)
                CHK_ENVIAR.Checked = CBool(DR("ENVIAR").ToString.Trim)
                TXT_NOMBRE.Text = STR_FORMATO(DR("NOMBRE").ToString.Trim, 6, 2)
                TXT_APELLIDOS.Text = STR_FORMATO(DR("APELLIDOS").ToString.Trim, 6, 2)
                CMB_SEXO.Text = STR_FILTRO(DR("SEXO").ToString.Trim)
                ' Only a stored birth date overwrites the 01/01/1900 value from LIMPIAR; a null
                ' date would otherwise fail to convert.
                If Not DR("FECHA_NACIMIENTO") Is System.DBNull.Value Then
                    DTP_FECHA_NACIMIENTO.Text = STR_FORMATO(DR("FECHA_NACIMIENTO").ToString, 1, 2)
                End If
                TXT_PROFESION.Text = STR_FORMATO(DR("PROFESION").ToString.Trim, 6, 2)
                TXT_DOMICILIO.Text = STR_FORMATO(DR("DOMICILIO").ToString.Trim, 6, 2)
                ' CARGAR_POBLACION fills the postal code, both combos and the selected town from
                ' the single ID_POBLACION value.
                CARGAR_POBLACION(CLng(STR_FORMATO(DR("ID_POBLACION").ToString.Trim, 7, 2)))

                TXT_TELEFONO.Text = STR_FORMATO(DR("TELEFONO").ToString.Trim, 6, 2)
                TXT_SMS.Text = STR_FORMATO(DR("MOVIL").ToString.Trim, 6, 2)
                TXT_EMAIL.Text = STR_FORMATO(DR("EMAIL").ToString.Trim, 6, 2)

                TXT_OBSERVACIONES.Text = STR_FORMATO(DR("OBSERVACIONES").ToString.Trim, 6, 2)
            End While
            DR.Close()
            DC.Dispose()
            ' The grids are loaded only after the reader is closed, because LLENAR_GRID runs its
            ' own queries.
            CARGAR_GRIDS(LID)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            DB.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills each grid for one client. Tickets are undeleted invoice headers of type 2, shown with
    ''' a code made from the document type letter and the number, plus the upper-cased payment
    ''' method and the total. The left joins keep an invoice in the list even when its totals or
    ''' payment row is missing.
    ''' </summary>
    Private Sub CARGAR_GRIDS(ByVal LID As Long)
        LLENAR_GRID(GRID_OPTOMETRIA, "SELECT * FROM CS_CLIENTES_OPTOMETRIA WHERE ID_CLIENTE = " & LID & " ORDER BY FECHA", True)
        LLENAR_GRID(GRID_LENTILLAS, "SELECT * FROM CS_CLIENTES_CONTACTOLOGIA WHERE ID_CLIENTE = " & LID & " ORDER BY FECHA", True)

        SQL_FORM = "SELECT  A.ID, A.FECHA, TRIM(D.LETRA) + TRIM(A.NUMERO) AS CODIGO, UCASE(E.FPAGO) AS FPAGO, C.TOTAL"
        SQL_FORM += " FROM ((TBL_FACTURAS_CABECERAS AS A "
        SQL_FORM += " LEFT JOIN TBL_FACTURAS_TOTALES AS C ON A.ID = C.ID_FACTURA) "
        SQL_FORM += " LEFT JOIN TBL_AUX_FPAGO AS E ON A.FPAGO = E.ID) "
        SQL_FORM += " LEFT JOIN TBL_AUX_TIPO_DOCUMENTO AS D ON A.TIPO = D.ID "
        SQL_FORM += " WHERE A.ELIMINADO = 0 AND A.TIPO = 2 AND A.CLIENTE = " & LID
        SQL_FORM += " ORDER BY A.FECHA DESC, A.TIPO, A.NUMERO DESC"
        LLENAR_GRID(GRID_TICKETS, SQL_FORM, True)

        ' Debts that are not deleted are listed newest first by unpaid date, with amount, pending
        ' amount and completed flag renamed to short column headers.
        SQL_FORM = "SELECT A.ID, A.FECHA_IMPAGO AS FECHA, A.CONCEPTO, A.IMPORTE AS IMP, A.PENDIENTE AS PDTE, A.COMPLETADO AS COMPL "
        SQL_FORM += " FROM TBL_DEUDAS A LEFT JOIN CS_CLIENTES B ON A.ID_CLIENTE = B.ID"
        SQL_FORM += " WHERE A.ELIMINADO = 0 AND A.ID_CLIENTE = " & LID
        SQL_FORM += " ORDER BY A.FECHA_IMPAGO DESC"
        LLENAR_GRID(GRID_ENCARGOS, SQL_FORM, True)
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' Validation runs first because it may insert a town and reselect it, and GUARDAR reads
        ' that town's ID from CMB_POBLACION.
        If VALIDAR_CONTROLES() = True Then GUARDAR()
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        ' In new mode the delete button only closes the form. In edit mode only a Yes answer marks
        ' the row ELIMINADO = 1, which keeps the row in the table; No or Cancel leaves everything
        ' unchanged.
        Select Case INT_ACCION
            Case 2
                Me.Dispose()
            Case 1
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                    SQL_FORM = "UPDATE TBL_CLIENTES SET ELIMINADO = 1  WHERE ID = " & LID_LOCAL
                    If SQL_QUERY(SQL_FORM) = True Then
                        FRM_PRINCIPAL.RECARGAR_CLIENTES()
                        Me.Dispose()
                    Else
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Builds one INSERT or UPDATE from the controls for the current mode; a new client is written
    ''' with ELIMINADO = 0, and the update is limited to LID_LOCAL. The town column takes
    ''' COMBO_FORMATO of the town combo.
    ''' </summary>
    Private Sub GUARDAR()
        Select Case INT_ACCION
            Case 2  'insertamos un nuevo registro
                SQL_FORM = "INSERT INTO TBL_CLIENTES (CODIGO, DNI, ENVIAR, NOMBRE, APELLIDOS, SEXO, FECHA_NACIMIENTO, PROFESION, DOMICILIO, ID_POBLACION,"
                SQL_FORM += " TELEFONO, MOVIL, EMAIL, OBSERVACIONES, ELIMINADO)"
                SQL_FORM += " VALUES ("
                SQL_FORM += SQL_FORMATO(TXT_CODIGO.Text, 6) & ","
                SQL_FORM += SQL_FORMATO(TXT_DNI.Text, 6) & ","
                SQL_FORM += BOOL_FORMATO(CHK_ENVIAR.Checked) & ","
                SQL_FORM += SQL_FORMATO(TXT_NOMBRE.Text, 6) & ","
                SQL_FORM += SQL_FORMATO(TXT_APELLIDOS.Text, 6) & ","
                SQL_FORM += SQL_FORMATO(CMB_SEXO.Text, 6) & ","
                SQL_FORM += SQL_FORMATO(DTP_FECHA_NACIMIENTO.Text, 1) & ","
                SQL_FORM += SQL_FORMATO(TXT_PROFESION.Text, 6) & ","
                SQL_FORM += SQL_FORMATO(TXT_DOMICILIO.Text, 6) & ","
                SQL_FORM += COMBO_FORMATO(CMB_POBLACION) & ","
                SQL_FORM += SQL_FORMATO(TXT_TELEFONO.Text, 6) & ","
                SQL_FORM += SQL_FORMATO(TXT_SMS.Text, 6) & ","
                SQL_FORM += SQL_FORMATO(TXT_EMAIL.Text, 6) & ","
                SQL_FORM += SQL_FORMATO(TXT_OBSERVACIONES.Text, 6) & ",0)"
            Case 1  'modificamos un registro
                SQL_FORM = "UPDATE TBL_CLIENTES"
                SQL_FORM += " SET CODIGO = " & SQL_FORMATO(TXT_CODIGO.Text, 6)
                SQL_FORM += ", DNI = " & SQL_FORMATO(TXT_DNI.Text, 6)
                SQL_FORM += " ,ENVIAR = " & BOOL_FORMATO(CHK_ENVIAR.Checked)
                SQL_FORM += " ,NOMBRE = " & SQL_FORMATO(TXT_NOMBRE.Text, 6)
                SQL_FORM += " ,APELLIDOS = " & SQL_FORMATO(TXT_APELLIDOS.Text, 6)
                SQL_FORM += " ,SEXO = " & SQL_FORMATO(CMB_SEXO.Text, 6)
                SQL_FORM += " ,FECHA_NACIMIENTO = " & SQL_FORMATO(DTP_FECHA_NACIMIENTO.Text, 1)
                SQL_FORM += " ,PROFESION = " & SQL_FORMATO(TXT_PROFESION.Text, 6)
                SQL_FORM += " ,DOMICILIO = " & SQL_FORMATO(TXT_DOMICILIO.Text, 6)
                SQL_FORM += " ,ID_POBLACION = " & COMBO_FORMATO(CMB_POBLACION)
                SQL_FORM += " ,TELEFONO = " & SQL_FORMATO(TXT_TELEFONO.Text, 6)
                SQL_FORM += " ,MOVIL = " & SQL_FORMATO(TXT_SMS.Text, 6)
                SQL_FORM += " ,EMAIL = " & SQL_FORMATO(TXT_EMAIL.Text, 6)
                SQL_FORM += " ,OBSERVACIONES = " & SQL_FORMATO(TXT_OBSERVACIONES.Text, 6)
                SQL_FORM += " WHERE ID = " & LID_LOCAL
        End Select
        ' On success the main client list is reloaded and the form closes; on failure the form
        ' stays open with the user's input intact.
        If SQL_QUERY(SQL_FORM) = True Then
            FRM_PRINCIPAL.RECARGAR_CLIENTES()
            Me.Dispose()
        Else
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the record may be saved, and it may change the form on the way: it
    ''' pads the code, may replace a duplicate code and may insert a typed town.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        Dim LID_POBLACION As Long

        If TXT_CODIGO.Text = "" Then
            MsgBox("EL CAMPO CODIGO DE CLIENTE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_CODIGO.Focus()
            Return False
        End If
        ' Pads or cuts the code to five characters: 42 becomes 00042, and 123456 becomes 23456.
        TXT_CODIGO.Text = Microsoft.VisualBasic.Right("00000" & TXT_CODIGO.Text, 5)
        ' Searches for another active client with the same code; in edit mode the record's own ID
        ' is excluded so that saving without changing the code does not count as a duplicate.
        SQL_FORM = "SELECT ID FROM TBL_CLIENTES WHERE ELIMINADO = 0 AND CODIGO = " & SQL_FORMATO(TXT_CODIGO.Text, 6)
        If INT_ACCION = 1 Then
            SQL_FORM += " AND ID <> " & LID_LOCAL
        End If
        If LNG_SCALAR(SQL_FORM, "") > 0 Then
            Select Case INT_ACCION
                Case 1
                    MsgBox("YA EXISTE UN CLIENTE CON ESTE CÓDIGO")
                    TXT_CODIGO.Focus()
                    Return False
                ' In new mode a clash does not block the save; the code is silently replaced with
                ' a fresh one from OBTENER_ID, padded the same way.
                Case 2
                    TXT_CODIGO.Text = Microsoft.VisualBasic.Right("00000" & OBTENER_ID("TBL_CLIENTES", "CODIGO", False, "").ToString, 5)
            End Select
        End If
        If TXT_NOMBRE.Text = "" Then
            MsgBox("EL CAMPO NOMBRE DE CLIENTE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_NOMBRE.Focus()
            Return False
        End If
        If TXT_EMAIL.Text <> "" Then
            If Not COMPROBAR_MAIL(TXT_EMAIL.Text) Then
                MsgBox("EL CAMPO EMAIL ES INCORRECTO")
                TXT_EMAIL.Focus()
                Return False
            End If
        End If
        ' A town is treated as typed by hand when the combo has text but no selected ID; after
        ' GUARDAR_POBLACION stores it, CARGAR_POBLACION selects it so that GUARDAR writes the new
        ' ID.
        If COMBO_FORMATO(CMB_POBLACION) = 0 And CMB_POBLACION.Text <> "" Then
            LID_POBLACION = GUARDAR_POBLACION()
            If LID_POBLACION = 0 Then
                MsgBox("DEBE INTRODUCIR LA POBLACION, PROVINCIA Y CODIGO POSTAL ... ", MsgBoxStyle.Exclamation)
                TXT_CODIGO_POSTAL.Focus()
                Return False
            Else
                CARGAR_POBLACION(LID_POBLACION)
            End If
        End If
        Return True
    End Function
    Private Sub TXT_CODIGO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_CODIGO.KeyPress
        ' Only digits and backspace reach the code box.
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> Chr(8) Then e.KeyChar = Chr(0)
    End Sub

    Private Sub TXT_CODIGO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_CODIGO.Leave
        ' Keeps the code at five characters while editing; leaving the box empty turns it into
        ' 00000.
        TXT_CODIGO.Text = Microsoft.VisualBasic.Right("00000" & TXT_CODIGO.Text, 5)
    End Sub

    Private Sub CMD_FICHA_PERSONALIZADA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_FICHA_PERSONALIZADA.Click
        ' Only shows an informational message; nothing is read or changed.
        MsgBox("PARA PERSONALIZAR LAS FICHAS DEBE PONERSE EN CONTACTO CON NORTEVISTA SISTEMAS T:900000000 EMAIL:SOPORTE@NORTEVISTA.EXAMPLE", MsgBoxStyle.OkOnly)
    End Sub

    Private Sub CMD_OPTOMETRIA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_OPTOMETRIA.Click
        ' The optometry form is opened with mode 2 for this client and record ID 0, and the grid
        ' is reloaded once that call returns so any new row appears.
        FRM_CLIENTES_OPTOMETRIA.Ficha(2, LID_LOCAL, 0)
        LLENAR_GRID(GRID_OPTOMETRIA, "SELECT * FROM CS_CLIENTES_OPTOMETRIA WHERE ID_CLIENTE = " & LID_LOCAL & " ORDER BY FECHA", True)
    End Sub

    Private Sub CMD_LENTILLAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_LENTILLAS.Click
        FRM_CLIENTES_lentillas.Ficha(2, LID_LOCAL, 0)
        LLENAR_GRID(GRID_LENTILLAS, "SELECT * FROM CS_CLIENTES_CONTACTOLOGIA WHERE ID_CLIENTE = " & LID_LOCAL & " ORDER BY FECHA", True)
    End Sub
    Private Sub CMD_NUEVO_TICKET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO_TICKET.Click
        ' CARGAR_GRIDS reloads all the grids after the invoice form returns, not only the tickets
        ' grid.
        FRM_FACTURAS_DETALLE.Ficha(2, LID_LOCAL)
        CARGAR_GRIDS(LID_LOCAL)
    End Sub
    Private Sub CMD_NUEVO_ENCARGO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO_ENCARGO.Click
        FRM_IMPAGADOS_DETALLE.Ficha(2, LID_LOCAL)
        CARGAR_GRIDS(LID_LOCAL)
    End Sub
    ''' <summary>
    ''' Books a review appointment 3, 6 or 12 months from today in the first free slot. Combo text
    ''' other than the three listed options leaves INT_MESES at 0, and then nothing happens.
    ''' </summary>
    Private Sub CMD_CITA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CITA.Click
        Dim INT_MESES As Integer = 0
        Dim EMP As Integer
        Dim LID As Long
        Dim STR_HORA As String
        Dim HORA As Integer

        If CBO_TIEMPO.Text = "" Then
            MsgBox("DEBE ESCOGER EL TIEMPO DE LA VISITA EN EL DESPLEGABLE")
            Exit Sub
        End If
        Select Case CBO_TIEMPO.Text
            Case "3 meses"
                INT_MESES = 3
            Case "6 meses"
                INT_MESES = 6
            Case "1 año"
                INT_MESES = 12
        End Select
        If INT_MESES > 0 Then
            ' Employees are numbered from 1 to the EMPLEADOS value of the active control row, and
            ' hour slots from 1 to the highest ID in TBL_DIETARIO_HORAS. Every hour of employee 1
            ' is tried before employee 2.
            For EMP = 1 To CInt(LNG_SCALAR("SELECT EMPLEADOS FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", ""))
                For HORA = 1 To CInt(LNG_SCALAR("SELECT MAX(ID) FROM TBL_DIETARIO_HORAS", ""))
                    STR_HORA = STR_SCALAR("SELECT HORA FROM TBL_DIETARIO_HORAS WHERE ID = " & HORA, "")
                    SQL_FORM = "SELECT ID FROM TBL_DIETARIO "
                    ' DateAdd by months moves to the last day of the target month when the same
                    ' day does not exist there.
                    SQL_FORM += " WHERE FECHA = " & SQL_FORMATO(DateAdd(DateInterval.Month, INT_MESES, Today).ToShortDateString, 1)
                    SQL_FORM += " AND HORA = " & SQL_FORMATO(STR_HORA, 5)
                    SQL_FORM += " AND EMPLEADO = " & EMP
                    LID = LNG_SCALAR(SQL_FORM, "")
                    ' An ID of 0 means the slot is free, so a 15-unit entry described with the
                    ' client's name is inserted. The first successful insert reports the date and
                    ' time and ends the search; a failed insert moves on to the next slot, and
                    ' with no free slot no message is shown.
                    If LID = 0 Then
                        SQL_FORM = "INSERT INTO TBL_DIETARIO(FECHA,HORA,DESCRIPCION,TIEMPO,EMPLEADO) VALUES ("
                        SQL_FORM += SQL_FORMATO(DateAdd(DateInterval.Month, INT_MESES, Today).ToShortDateString, 1) & ","
                        SQL_FORM += SQL_FORMATO(STR_HORA, 5) & ","
                        SQL_FORM += SQL_FORMATO("REVISION DE " & STR_SCALAR("SELECT NOM FROM CS_CLIENTES WHERE ID = " & LID_LOCAL, ""), 6) & ",15," & EMP & ")"
                        If SQL_QUERY(SQL_FORM) = True Then
                            MsgBox("CITA AGENDADA CORRECTAMENTE PARA EL " & DateAdd(DateInterval.Month, INT_MESES, Today).ToShortDateString & " A LAS: " & STR_HORA)
                            Exit Sub
                        End If
                    End If
                Next
            Next

        End If
    End Sub

    Private Sub GRID_TICKETS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_TICKETS.DoubleClick
        Try
            ' The row-count check and the Try block guard against an empty grid or a missing or
            ' bad ID cell. The invoice is opened with mode 1 for the clicked row, and all grids
            ' are reloaded afterwards.
            If GRID_TICKETS.Rows.Count < 1 Then Exit Sub
            FRM_FACTURAS_DETALLE.Ficha(1, CLng(GRID_TICKETS.CurrentRow.Cells("ID").Value))
            CARGAR_GRIDS(LID_LOCAL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub GRID_ENCARGOS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_ENCARGOS.DoubleClick
        Try
            If GRID_ENCARGOS.Rows.Count < 1 Then Exit Sub
            ' The debt form is opened with mode 1 for the clicked row's ID, and all grids are
            ' reloaded afterwards.
            FRM_IMPAGADOS_DETALLE.Ficha(1, CLng(GRID_ENCARGOS.CurrentRow.Cells("ID").Value))
            CARGAR_GRIDS(LID_LOCAL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub GRID_OPTOMETRIA_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_OPTOMETRIA.DoubleClick
        Try
            If GRID_OPTOMETRIA.Rows.Count < 1 Then Exit Sub
            ' The client ID and the clicked optometry record's ID are both passed, and only this
            ' grid is refreshed afterwards.
            FRM_CLIENTES_OPTOMETRIA.Ficha(1, LID_LOCAL, CLng(GRID_OPTOMETRIA.CurrentRow.Cells("ID").Value))
            LLENAR_GRID(GRID_OPTOMETRIA, "SELECT * FROM CS_CLIENTES_OPTOMETRIA WHERE ID_CLIENTE =" & LID_LOCAL & " ORDER BY FECHA", True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub GRID_LENTILLAS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_LENTILLAS.DoubleClick
        Try
            If GRID_LENTILLAS.Rows.Count < 1 Then Exit Sub
            ' Works the same way as the optometry grid, using the contact-lens form and its own
            ' query.
            FRM_CLIENTES_lentillas.Ficha(1, LID_LOCAL, CLng(GRID_LENTILLAS.CurrentRow.Cells("ID").Value))
            LLENAR_GRID(GRID_LENTILLAS, "SELECT * FROM CS_CLIENTES_CONTACTOLOGIA WHERE ID_CLIENTE =" & LID_LOCAL & " ORDER BY FECHA", True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
