''' <summary>
''' Edits the active company record in TBL_DATOS_CONTROL, meaning the row whose ACTIVO is -1, which
''' the form looks up again on load, on exit and on save. Loading fills the activity and province
''' combos first. CARGAR then copies the row into the controls, and CARGAR_POBLACION derives the
''' postal code, province and town from the stored town ID. The postal code, province and town
''' controls stay in step through their event handlers. Saving runs VALIDAR_CONTROLES, which may
''' first create province and town rows through GUARDAR_POBLACION; GUARDAR then inserts or updates
''' the row and restarts the main form.
''' </summary>
Public Class FRM_EMPRESA

    ''' <summary>
    ''' Scratch SQL text shared by the methods here; each one assigns it before use, so no value
    ''' carries from one call to the next.
    ''' </summary>
    Dim SQL_FORM As String = ""
    ''' <summary>
    ''' ID of the active company row, read again from the database on load, exit and save; 0 means
    ''' no company is saved yet.
    ''' </summary>
    Dim LID_LOCAL As Integer = 0

    ''' <summary>
    ''' With an active company already saved, only this form is closed; with none,
    ''' SALIR_APLICACION(True) is called instead.
    ''' </summary>
    Private Sub CMD_SALIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        'EMPRESA ACTIVA
        LID_LOCAL = LNG_SCALAR("SELECT ID FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "")

        If LID_LOCAL > 0 Then
            Me.Dispose()
        Else
            SALIR_APLICACION(True)
        End If

    End Sub

    ''' <summary>
    ''' The combos are filled before CARGAR runs so that setting CMB_ACTIVIDAD.SelectedValue can
    ''' match an existing item.
    ''' </summary>
    Private Sub FRM_EMPRESA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ASIGNAR_COLOR_FORM(Me)

        'CARGAR COMBOS
        CARGAR_COMBOS()

        'EMPRESA ACTIVA
        LID_LOCAL = LNG_SCALAR("SELECT ID FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "")

        ' With no active row LID_LOCAL stays 0, the controls stay empty, and a later save takes
        ' the INSERT branch of GUARDAR.
        If LID_LOCAL > 0 Then
            CARGAR(LID_LOCAL)
        End If

    End Sub

    ''' <summary>
    ''' Copies the TBL_DATOS_CONTROL row with the given ID into the controls; an unknown ID reads no
    ''' rows and leaves the controls as they were. Any exception only shows a message, and the
    ''' Finally block disposes the connection either way.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)

        SQL_FORM = "SELECT * FROM TBL_DATOS_CONTROL WHERE ID = " & LID

        Dim con As New OleDb.OleDbConnection(STR_CADENA_CONEXION)

        Try

            con.Open()
            Dim cmd As New OleDb.OleDbCommand(SQL_FORM, con)
            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader()

            Do While dr.Read

                TXT_NOMBRE.Text = STR_FORMATO(dr.Item("NOMBRE").ToString.Trim, 6, 2)
                TXT_DNI.Text = STR_FORMATO(dr.Item("NIF").ToString.Trim, 6, 2)

                CMB_EMPLEADOS.Text = STR_FORMATO(dr.Item("EMPLEADOS").ToString.Trim, 7, 2)
                ' Activity is selected by ID through SelectedValue after LNG_FILTRO converts the
                ' stored text, so this depends on CARGAR_COMBOS having filled the list already.
                CMB_ACTIVIDAD.SelectedValue = LNG_FILTRO(dr.Item("ACTIVIDAD").ToString.Trim)

                TXT_GERENTE.Text = STR_FORMATO(dr.Item("GERENTE").ToString.Trim, 6, 2)
                TXT_DOMICILIO.Text = STR_FORMATO(dr.Item("DIRECCION").ToString.Trim, 6, 2)

                ' The stored town ID sets the postal code, province and town combos together
                ' through CARGAR_POBLACION rather than one at a time.
                CARGAR_POBLACION(STR_FORMATO(dr.Item("ID_POBLACION").ToString.Trim, 7, 2))

                TXT_TELEFONO.Text = STR_FORMATO(dr.Item("TELEFONO").ToString.Trim, 6, 2)
                TXT_MOVIL.Text = STR_FORMATO(dr.Item("MOVIL").ToString.Trim, 6, 2)
                TXT_EMAIL.Text = STR_FORMATO(dr.Item("EMAIL").ToString.Trim, 6, 2)

            Loop

            dr.Close()
            cmd.Dispose()

        Catch ex As Exception
            MsgBox("ERROR CARGANDO LOS DATOS", MsgBoxStyle.Exclamation)

        Finally
            con.Dispose()

        End Try

    End Sub

    Private Sub CARGAR_COMBOS()

        LLENAR_COMBO(CMB_ACTIVIDAD, "SELECT * FROM TBL_AUX_ACTIVIDADES", "ACTIVIDAD", "ID")

        LLENAR_COMBO(CMB_PROVINCIA, "SELECT * FROM TBL_AUX_PROVINCIAS", "PROVINCIA", "ID")

    End Sub

    ''' <summary>
    ''' Empty text is accepted without a message. Otherwise the text must be numeric and at least
    ''' five characters long: "2800" is rejected and focus returns here. "28001" loads the town with
    ''' that postal code that has the highest ID, if one is found; with no match the other controls
    ''' are left unchanged.
    ''' </summary>
    Private Sub TXT_CODIGO_POSTAL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_CODIGO_POSTAL.Leave

        If TXT_CODIGO_POSTAL.Text = "" Then Exit Sub

        If Not IsNumeric(TXT_CODIGO_POSTAL.Text) Or TXT_CODIGO_POSTAL.Text.Length < 5 Then

            MsgBox("EL CAMPO CODIGO POSTAL DEBE SER NUMERICO Y DE 5 CIFRAS ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_CODIGO_POSTAL.Focus()

        Else
            SQL_FORM = "SELECT TOP 1 ID FROM TBL_AUX_POBLACIONES WHERE CODIGO_POSTAL = " & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6)
            SQL_FORM = SQL_FORM & " ORDER BY ID DESC"
            Dim LID_POBLACION As Long = LNG_SCALAR(SQL_FORM, "")
            If LID_POBLACION > 0 Then CARGAR_POBLACION(LID_POBLACION)

        End If

    End Sub

    ''' <summary>
    ''' Refills the town combo with every town in the chosen province, each shown as "POBLACION -
    ''' CODIGO_POSTAL". SelectionChangeCommitted fires only on a user selection, so when
    ''' CARGAR_POBLACION sets SelectedValue in code, this handler does not run and does not replace
    ''' that postal-code list.
    ''' </summary>
    Private Sub CMB_PROVINCIA_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_PROVINCIA.SelectionChangeCommitted

        If CMB_PROVINCIA.SelectedValue Is Nothing Then Exit Sub

        SQL_FORM = "SELECT ID, POBLACION & ' - ' & CODIGO_POSTAL AS POBLACION FROM TBL_AUX_POBLACIONES WHERE ID_PROVINCIA = " & CMB_PROVINCIA.SelectedValue

        LLENAR_COMBO(CMB_POBLACION, SQL_FORM, "POBLACION", "ID")

    End Sub

    ''' <summary>
    ''' Works the other way from the province handler: picking a town sets the province and the
    ''' postal code from that town's row, using two separate lookups by the same ID.
    ''' </summary>
    Private Sub CMB_POBLACION_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_POBLACION.SelectionChangeCommitted

        If CMB_POBLACION.SelectedValue Is Nothing Then Exit Sub

        'CARGAMOS DATOS AUXILIARES
        CMB_PROVINCIA.SelectedValue = LNG_SCALAR("SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ID = " & CMB_POBLACION.SelectedValue, "")
        TXT_CODIGO_POSTAL.Text = STR_SCALAR("SELECT CODIGO_POSTAL FROM TBL_AUX_POBLACIONES WHERE ID = " & CMB_POBLACION.SelectedValue, "")

    End Sub

    ''' <summary>
    ''' The order of steps matters. The postal code is written first because the town query below
    ''' filters on TXT_CODIGO_POSTAL.Text. The province list is reloaded before its value is set.
    ''' The town combo ends up holding only towns that share the postal code, with the given ID
    ''' selected.
    ''' </summary>
    Private Sub CARGAR_POBLACION(ByVal LID_POBLACION As Long)

        'DATOS POBLACION
        TXT_CODIGO_POSTAL.Text = STR_SCALAR("SELECT CODIGO_POSTAL FROM TBL_AUX_POBLACIONES WHERE ID = " & LID_POBLACION, "")

        'CARGAMOS LA PROVINCIA
        LLENAR_COMBO(CMB_PROVINCIA, "SELECT * FROM TBL_AUX_PROVINCIAS", "PROVINCIA", "ID")
        CMB_PROVINCIA.SelectedValue = LNG_SCALAR("SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ID = " & LID_POBLACION, "")

        'POBLACION PARA EL CODIGO POSTAL
        SQL_FORM = "SELECT ID, POBLACION & ' - ' & CODIGO_POSTAL AS POBLACION FROM TBL_AUX_POBLACIONES WHERE CODIGO_POSTAL = " & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6)
        LLENAR_COMBO(CMB_POBLACION, SQL_FORM, "POBLACION", "ID")
        CMB_POBLACION.SelectedValue = LID_POBLACION

    End Sub

    ''' <summary>
    ''' KeyDown fires before the key's character is added, so the limit is decided from the text
    ''' typed so far. Empty or numeric text such as "1234567" keeps MaxLength at 8, while text such
    ''' as "X123" raises it to 15.
    ''' </summary>
    Private Sub TXT_DNI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_DNI.KeyDown

        'SI NO ES NUMERICO PASA A ALFANUMERICO ASIGNAMOS 15 CARACTERES COMO MAXIMO
        If Not TXT_DNI.Text = "" And Not IsNumeric(TXT_DNI.Text) Then
            TXT_DNI.MaxLength = 15
        Else
            TXT_DNI.MaxLength = 8
        End If

    End Sub

    ''' <summary>
    ''' Keeps digits, the listed character ranges, backspace (Chr(8)) and ")"; any other key is
    ''' blanked by overwriting KeyChar.
    ''' </summary>
    Private Sub TXT_DNI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_DNI.KeyPress

        If Not ((e.KeyChar >= "0" And e.KeyChar <= "9") Or _
         (e.KeyChar >= "A" And e.KeyChar <= "Z") Or _
         (e.KeyChar >= "`" And e.KeyChar <= "o") Or _
         (e.KeyChar >= "p" And e.KeyChar <= "z") Or _
         (e.KeyChar = Chr(8)) Or (e.KeyChar = ")")) _
         Then e.KeyChar = ""

    End Sub

    ''' <summary>
    ''' Non-empty text is replaced with whatever TRATAR_DNI returns for it; empty text is left as it
    ''' is.
    ''' </summary>
    Private Sub TXT_DNI_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_DNI.Leave

        If TXT_DNI.Text.Length > 0 Then

            TXT_DNI.Text = TRATAR_DNI(TXT_DNI.Text)

        End If

    End Sub


    ''' <summary>
    ''' Only digits and backspace pass here; the required length is checked in the Leave handler.
    ''' </summary>
    Private Sub TXT_CODIGO_POSTAL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_CODIGO_POSTAL.KeyPress

        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = Chr(8) Then e.KeyChar = ""

    End Sub

    ''' <summary>
    ''' Allows digits, '@' and the uppercase letters (the "@" to "Z" range), lowercase letters, '-',
    ''' '.', '_', backspace and Enter.
    ''' </summary>
    Private Sub TXT_EMAIL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_EMAIL.KeyPress

        If Not ((e.KeyChar >= "0" And e.KeyChar <= "9") Or _
          (e.KeyChar >= "@" And e.KeyChar <= "Z") Or _
          (e.KeyChar >= "a" And e.KeyChar <= "z") Or _
          (e.KeyChar = "-") Or (e.KeyChar = ".") Or (e.KeyChar = "_") Or _
          (e.KeyChar = Chr(8)) Or (e.KeyChar = Chr(13)) Or (e.KeyChar = Chr(13))) Then
            e.KeyChar = ""
        End If

    End Sub


    ''' <summary>
    ''' An empty address passes when the box loses focus, and VALIDAR_CONTROLES rejects it at save
    ''' time. A non-empty address that COMPROBAR_MAIL refuses shows a message and takes focus back.
    ''' </summary>
    Private Sub TXT_EMAIL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_EMAIL.Leave

        'COMPROBAR EMAIL
        If TXT_EMAIL.Text = "" Then Exit Sub
        If Not COMPROBAR_MAIL(TXT_EMAIL.Text) Then
            MsgBox("EL CAMPO EMAIL ES INCORRECTO")
            TXT_EMAIL.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Nothing is written unless every check in VALIDAR_CONTROLES passes.
    ''' </summary>
    Private Sub CMD_GUARDAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click

        If VALIDAR_CONTROLES() Then GUARDAR()

    End Sub

    ''' <summary>
    ''' The active ID is read again at save time instead of reusing the value from load.
    ''' </summary>
    Private Sub GUARDAR()

        'EMPRESA ACTIVA
        LID_LOCAL = LNG_SCALAR("SELECT ID FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "")

        Select Case LID_LOCAL

            ' With no active row, the INSERT writes ACTIVO as -1, so later lookups find the new
            ' row as the active company. The column list and the VALUES list must stay in the same
            ' order.
            Case Is = 0

                'NUEVO REGISTRO
                SQL_FORM = "INSERT INTO TBL_DATOS_CONTROL (NOMBRE, NIF, EMPLEADOS, ACTIVIDAD, GERENTE, DIRECCION, ID_POBLACION, TELEFONO, MOVIL, EMAIL, ACTIVO)"
                SQL_FORM = SQL_FORM & " VALUES (" & SQL_FORMATO(TXT_NOMBRE.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_DNI.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(CMB_EMPLEADOS.Text, 7) & ","
                SQL_FORM = SQL_FORM & COMBO_FORMATO(CMB_ACTIVIDAD) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_GERENTE.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_DOMICILIO.Text, 6) & ","
                SQL_FORM = SQL_FORM & COMBO_FORMATO(CMB_POBLACION) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_TELEFONO.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_MOVIL.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_EMAIL.Text, 6) & ",-1)"

            ' Updates only the active row, matched by ID; ACTIVO is not in the SET list, so the
            ' row stays active.
            Case Else

                'MODIFICAR
                SQL_FORM = "UPDATE TBL_DATOS_CONTROL SET NOMBRE = " & SQL_FORMATO(TXT_NOMBRE.Text, 6) & ","
                SQL_FORM = SQL_FORM & " NIF = " & SQL_FORMATO(TXT_DNI.Text, 6) & ","
                SQL_FORM = SQL_FORM & " EMPLEADOS = " & SQL_FORMATO(CMB_EMPLEADOS.Text, 7) & ","
                SQL_FORM = SQL_FORM & " ACTIVIDAD = " & COMBO_FORMATO(CMB_ACTIVIDAD) & ","
                SQL_FORM = SQL_FORM & " GERENTE = " & SQL_FORMATO(TXT_GERENTE.Text, 6) & ","
                SQL_FORM = SQL_FORM & " DIRECCION = " & SQL_FORMATO(TXT_DOMICILIO.Text, 6) & ","
                SQL_FORM = SQL_FORM & " ID_POBLACION = " & COMBO_FORMATO(CMB_POBLACION) & ","
                SQL_FORM = SQL_FORM & " TELEFONO = " & SQL_FORMATO(TXT_TELEFONO.Text, 6) & ","
                SQL_FORM = SQL_FORM & " MOVIL = " & SQL_FORMATO(TXT_MOVIL.Text, 6) & ","
                SQL_FORM = SQL_FORM & " EMAIL = " & SQL_FORMATO(TXT_EMAIL.Text, 6)
                SQL_FORM = SQL_FORM & " WHERE ID = " & LID_LOCAL

        End Select

        ' On success the form is disposed before FRM_MAIN.INICIAR_PROGRAMA runs. On failure the
        ' form stays open with the entered data so the save can be tried again.
        If SQL_QUERY(SQL_FORM) Then

            Me.Dispose()

            'VOLVEMOS A INICIAR EL PROGRAMA
            FRM_MAIN.INICIAR_PROGRAMA()

        Else
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Returns the town ID, or 0 when the province, town or postal code text is empty or when any
    ''' statement fails. A COMBO_FORMATO result of 0 is treated as typed text that matches no
    ''' existing item, which leads to a new row being inserted.
    ''' </summary>
    Private Function GUARDAR_POBLACION() As Long

        'GUARDAMOS PROVINCIA Y POBLACION EN SUS TABLAS

        GUARDAR_POBLACION = 0

        'COMPROBAMOS QUE LOS DATOS ESTAN INTRODUCIDOS
        If CMB_PROVINCIA.Text = "" Then Exit Function
        If CMB_POBLACION.Text = "" Then Exit Function
        If TXT_CODIGO_POSTAL.Text = "" Then Exit Function

        Dim LID_POBLACION As Long
        Dim LID_PROVINCIA As Long

        'PROVINCIA
        LID_PROVINCIA = COMBO_FORMATO(CMB_PROVINCIA)

        If LID_PROVINCIA = 0 Then
            ' The province ID kept here is the value OBTENER_ID returns before the INSERT runs,
            ' and the new town row below stores that value as its ID_PROVINCIA.
            LID_PROVINCIA = OBTENER_ID("TBL_AUX_PROVINCIAS", "ID", False, "")
            SQL_FORM = "INSERT INTO TBL_AUX_PROVINCIAS (PROVINCIA) VALUES (" & SQL_FORMATO(CMB_PROVINCIA.Text, 6) & ")"
            If Not SQL_QUERY(SQL_FORM) Then
                MsgBox("ERROR INSERTANDO LOS DATOS", MsgBoxStyle.OkOnly)
                Exit Function
            End If
        End If

        'POBLACION
        LID_POBLACION = COMBO_FORMATO(CMB_POBLACION)
        If LID_POBLACION = 0 Then

            LID_POBLACION = OBTENER_ID("TBL_AUX_POBLACIONES", "ID", False, "")
            SQL_FORM = "INSERT INTO TBL_AUX_POBLACIONES (ID_PROVINCIA, POBLACION, CODIGO_POSTAL)"
            SQL_FORM = SQL_FORM & " VALUES (" & LID_PROVINCIA & ","
            SQL_FORM = SQL_FORM & SQL_FORMATO(CMB_POBLACION.Text, 6) & ","
            SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6) & ")"

            If Not SQL_QUERY(SQL_FORM) Then
                MsgBox("ERROR INSERTANDO LOS DATOS", MsgBoxStyle.OkOnly)
                Exit Function
            End If

        Else

            'VERIFICAMOS QUE LA POBLACION EXISTENTE ESTA EN LA PROVINCIA CORRECTA
            SQL_FORM = "SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ID = " & LID_POBLACION
            ' Example: if town 12 is stored under province 3 while the province combo shows 5, an
            ' UPDATE moves it to 5; when the two already match, nothing is written.
            If LNG_SCALAR(SQL_FORM, "") <> LID_PROVINCIA Then
                SQL_FORM = "UPDATE TBL_AUX_POBLACIONES SET ID_PROVINCIA = " & LID_PROVINCIA
                SQL_FORM = SQL_FORM & " WHERE ID = " & LID_POBLACION
                If Not SQL_QUERY(SQL_FORM) Then
                    MsgBox("ERROR ACTUALIZANDO LOS DATOS", MsgBoxStyle.OkOnly)
                    Exit Function
                End If
            End If

        End If

        'DEVOLVEMOS EL ID EN EL QUE QUEDÓ GUARDADO
        GUARDAR_POBLACION = LID_POBLACION

    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message and focuses that
    ''' control; the function returns True only when every check passes.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean

        'RETORNAN TRUE SI TODO ESTÁ CORRECTO
        VALIDAR_CONTROLES = False

        'COMPROBAMOS QUE TODOS LOS CAMPOS NECESARIOS ESTAN INTRODUCIDOS

        If TXT_NOMBRE.Text.Trim = "" Then
            MsgBox("EL CAMPO NOMBRE DE LA EMPRESA NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_NOMBRE.Focus()
            Exit Function
        End If

        If TXT_DNI.Text.Trim = "" Then
            MsgBox("EL CAMPO DNI/NIF NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_DNI.Focus()
            Exit Function
        End If

        If CMB_EMPLEADOS.Text.Trim = "" Then
            MsgBox("DEBE INTRODUCIR EL NUMERO DE EMPLEADOS ... ", MsgBoxStyle.Exclamation)
            CMB_EMPLEADOS.Focus()
            Exit Function
        End If

        If COMBO_FORMATO(CMB_ACTIVIDAD) = 0 Then
            MsgBox("INTRODUZCA LA ACTIVIDAD ... ", MsgBoxStyle.Exclamation)
            CMB_ACTIVIDAD.Focus()
            Exit Function
        End If

        If TXT_DOMICILIO.Text.Trim = "" Then
            MsgBox("EL CAMPO DOMICILIO NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_DOMICILIO.Focus()
            Exit Function
        End If

        'miramos si la poblacion está vacía, si es así, 
        'guardamos TBL_AUX_POBLACIONES Y TBL_AUX_PROVINCIAS
        'llamamos a la función guardar_poblacion
        If COMBO_FORMATO(CMB_POBLACION) = 0 Then

            ' Province and town rows may be written here, before the mobile and email checks, so a
            ' later failure still leaves any inserted rows in the tables.
            Dim LID_POBLACION As Long = GUARDAR_POBLACION()

            If LID_POBLACION = 0 Then
                MsgBox("DEBE INTRODUCIR LA POBLACION, PROVINCIA Y CODIGO POSTAL ... ", MsgBoxStyle.Exclamation)
                TXT_CODIGO_POSTAL.Focus()
                Exit Function

            Else
                ' Selects the saved town ID in the town combo; GUARDAR later passes that combo
                ' through COMBO_FORMATO to fill ID_POBLACION.
                CARGAR_POBLACION(LID_POBLACION)

            End If

        End If

        If TXT_MOVIL.Text.Trim = "" Then
            MsgBox("EL CAMPO TELEFONO MOVIL NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_MOVIL.Focus()
            Exit Function
        End If

        ' Checks the length of the untrimmed text: "612345678" passes and "61234567" fails.
        If TXT_MOVIL.Text.Length < 9 Then
            MsgBox("EL CAMPO MOVIL DEBE CONTENER 9 DIGITOS ... ", MsgBoxStyle.Exclamation)
            TXT_MOVIL.Focus()
            Exit Function
        End If


        If TXT_EMAIL.Text.Trim = "" Then
            MsgBox("EL CAMPO EMAIL NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_EMAIL.Focus()
            Exit Function
        End If

        'VERIFICAR EL EMAIL
        If Not COMPROBAR_MAIL(TXT_EMAIL.Text) Then
            MsgBox("EL CAMPO EMAIL ES INCORRECTO")
            TXT_EMAIL.Focus()
            Exit Function
        End If

        'VALIDACION CORRECTA
        VALIDAR_CONTROLES = True

    End Function

    ''' <summary>
    ''' Pressing Enter in the email box runs the same save path as the button, including all of the
    ''' validation.
    ''' </summary>
    Private Sub TXT_EMAIL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_EMAIL.KeyDown

        Select Case e.KeyCode

            Case Keys.Enter

                CMD_GUARDAR_Click(sender, e)

        End Select

    End Sub

End Class
