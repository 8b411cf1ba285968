''' <summary>
''' Edits one supplier row of TBL_PROVEEDORES in a modal dialog opened through Ficha, which sets the
''' mode (1 edits an existing row, 2 creates one) and the row id. Ficha fills the province list,
''' clears the fields, then loads the record or proposes the next code before blocking on
''' ShowDialog. The postal code, province and town controls are kept in step by lookups on
''' TBL_AUX_POBLACIONES. Saving runs VALIDAR_CONTROLES, which may create a missing province or town
''' through GUARDAR_POBLACION, and then GUARDAR, which sends an INSERT or UPDATE. Every query is
''' built in the shared SQL_FORM buffer, and deleting only sets ELIMINADO = 1.
''' </summary>
Public Class FRM_PROVEEDORES_DETALLE
    ''' <summary>
    ''' Mode set by Ficha: 1 loads and updates the row LID_LOCAL, 2 inserts a new row; GUARDAR,
    ''' VALIDAR_CONTROLES and CMD_ELIMINAR_Click all branch on it.
    ''' </summary>
    Private INT_ACCION As Integer
    ''' <summary>
    ''' Id of the edited row, used in the UPDATE, the soft delete and the duplicate-code check; in
    ''' mode 2 it keeps Ficha's default of 0.
    ''' </summary>
    Private LID_LOCAL As Long
    ''' <summary>
    ''' Scratch buffer shared by every method; each query overwrites it, so its content is only
    ''' meaningful right after it is built.
    ''' </summary>
    Private SQL_FORM As String = ""
    Private BLN_CARGAR_COMBOS As Boolean = True
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing the form closes the dialog, so the ShowDialog call in Ficha returns.
        Me.Dispose()
    End Sub
    Private Sub FRM_PROVEEDORES_DETALLE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)
    End Sub
    ''' <summary>
    ''' The province list is loaded before LIMPIAR and CARGAR so that the resets and the province
    ''' selection act on a filled combo.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID
        Call CARGAR_COMBOS()
        Call LIMPIAR()
        Select Case sACCION
            Case 1
                Call CARGAR(LID_LOCAL)
            Case 2
                ' The next code from OBTENER_ID is left-padded and cut to five characters, e.g. 42
                ' gives "0000042", then "00042"; the field is locked so the generated code is
                ' used.
                TXT_CODIGO.Text = Microsoft.VisualBasic.Right("00000" & MOD_ACCESO_DATOS.OBTENER_ID("TBL_PROVEEDORES", "CODIGO", False, "").ToString, 5)
                TXT_CODIGO.Enabled = False
                TXT_RAZON_SOCIAL.Focus()
        End Select
        Me.ShowDialog()
    End Sub
    Private Sub LIMPIAR()
        TXT_CODIGO.Text = ""
        TXT_DNI.Text = ""
        TXT_RAZON_SOCIAL.Text = ""
        TXT_DOMICILIO.Text = ""
        TXT_CODIGO_POSTAL.Text = ""
        ' Setting SelectedValue to 0 and then clearing Text leaves the combo showing nothing even
        ' when no item has value 0.
        CMB_PROVINCIA.SelectedValue = 0
        CMB_PROVINCIA.Text = ""
        CMB_POBLACION.SelectedValue = 0
        CMB_POBLACION.Text = ""
        TXT_TELEFONO.Text = ""
        TXT_SMS.Text = ""
        TXT_EMAIL.Text = ""
        TXT_OBSERVACIONES.Text = ""
    End Sub
    Private Sub CARGAR_COMBOS()
        ' Only provinces load here; the town list is filled later, by province or by postal code.
        Call MOD_ACCESO_DATOS.LLENAR_COMBO(CMB_PROVINCIA, "SELECT * FROM TBL_AUX_PROVINCIAS", "PROVINCIA", "ID")
    End Sub
    Private Sub TXT_CODIGO_POSTAL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_CODIGO_POSTAL.Leave
        If TXT_CODIGO_POSTAL.Text = "" Then Exit Sub
        ' Reached only with non-empty text; anything that is not numeric or is shorter than five
        ' characters keeps the focus in the field.
        If Not IsNumeric(TXT_CODIGO_POSTAL.Text) Or TXT_CODIGO_POSTAL.Text.Length < 5 Then
            MsgBox("EL CAMPO CODIGO POSTAL DEBE SER NUMERICO Y DE 5 CIFRAS ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_CODIGO_POSTAL.Focus()
            Exit Sub
        End If
        ' TOP 1 with ORDER BY ID DESC picks the highest town id when several towns share a postal
        ' code; with no match LNG_SCALAR's result is not above 0 and the combos stay as they are.
        SQL_FORM = "SELECT TOP 1 ID FROM TBL_AUX_POBLACIONES WHERE CODIGO_POSTAL = " & MOD_OPERACIONES.SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6)
        SQL_FORM = SQL_FORM & " ORDER BY ID DESC"
        Dim LID_POBLACION As Long = MOD_ACCESO_DATOS.LNG_SCALAR(SQL_FORM, "")
        If LID_POBLACION > 0 Then
            Call CARGAR_POBLACION(LID_POBLACION)
        End If
    End Sub
    ''' <summary>
    ''' Runs only for a user's selection, so the programmatic changes in CARGAR_POBLACION do not
    ''' replace the town list; the town list is rebuilt with every town of the chosen province,
    ''' labelled as town and postal code.
    ''' </summary>
    Private Sub CMB_PROVINCIA_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_PROVINCIA.SelectionChangeCommitted
        If CMB_PROVINCIA.SelectedValue Is Nothing Then Exit Sub
        SQL_FORM = "SELECT ID, POBLACION & ' - ' & CODIGO_POSTAL AS POBLACION FROM TBL_AUX_POBLACIONES WHERE ID_PROVINCIA = " & CMB_PROVINCIA.SelectedValue
        MOD_ACCESO_DATOS.LLENAR_COMBO(CMB_POBLACION, SQL_FORM, "POBLACION", "ID")
    End Sub
    Private Sub CMB_POBLACION_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_POBLACION.SelectionChangeCommitted
        If CMB_POBLACION.SelectedValue Is Nothing Then Exit Sub
        ' Setting the province from code does not raise SelectionChangeCommitted, so the town list
        ' and the current town selection are kept.
        CMB_PROVINCIA.SelectedValue = MOD_ACCESO_DATOS.LNG_SCALAR("SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ID = " & CMB_POBLACION.SelectedValue, "")
        TXT_CODIGO_POSTAL.Text = MOD_ACCESO_DATOS.STR_SCALAR("SELECT CODIGO_POSTAL FROM TBL_AUX_POBLACIONES WHERE ID = " & CMB_POBLACION.SelectedValue, "")
    End Sub
    ''' <summary>
    ''' Reloads the province list, so a province just inserted by GUARDAR_POBLACION can be selected.
    ''' The postal code is read first because the town query filters on that text box. The town list
    ''' therefore holds towns sharing the postal code rather than the province.
    ''' </summary>
    Private Sub CARGAR_POBLACION(ByVal LID_POBLACION As Long)
        TXT_CODIGO_POSTAL.Text = MOD_ACCESO_DATOS.STR_SCALAR("SELECT CODIGO_POSTAL FROM TBL_AUX_POBLACIONES WHERE ID = " & LID_POBLACION, "")
        Call MOD_ACCESO_DATOS.LLENAR_COMBO(CMB_PROVINCIA, "SELECT * FROM TBL_AUX_PROVINCIAS", "PROVINCIA", "ID")
        CMB_PROVINCIA.SelectedValue = MOD_ACCESO_DATOS.LNG_SCALAR("SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ID = " & LID_POBLACION, "")
        SQL_FORM = "SELECT ID, POBLACION & ' - ' & CODIGO_POSTAL AS POBLACION FROM TBL_AUX_POBLACIONES WHERE CODIGO_POSTAL = " & MOD_OPERACIONES.SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6)
        MOD_ACCESO_DATOS.LLENAR_COMBO(CMB_POBLACION, SQL_FORM, "POBLACION", "ID")
        CMB_POBLACION.SelectedValue = LID_POBLACION
    End Sub
    ''' <summary>
    ''' Returns the town id to store, inserting a province and/or town when the typed text matches
    ''' no item (COMBO_FORMATO gives 0). It returns 0 when any of the three fields is empty or a
    ''' statement fails.
    ''' </summary>
    Private Function GUARDAR_POBLACION() As Long
        If CMB_PROVINCIA.Text = "" Then
            Return 0
        ElseIf CMB_POBLACION.Text = "" Then
            Return 0
        ElseIf TXT_CODIGO_POSTAL.Text = "" Then
            Return 0
        End If
        Dim LID_PROVINCIA As Long = CLng(MOD_OPERACIONES.COMBO_FORMATO(CMB_PROVINCIA))
        Dim LID_POBLACION As Long
        If LID_PROVINCIA = 0 Then
            ' The id is read from OBTENER_ID before the insert and then written as ID_PROVINCIA of
            ' the new town.
            LID_PROVINCIA = MOD_ACCESO_DATOS.OBTENER_ID("TBL_AUX_PROVINCIAS", "ID", False, "")
            SQL_FORM = "INSERT INTO TBL_AUX_PROVINCIAS (PROVINCIA) VALUES (" & MOD_OPERACIONES.SQL_FORMATO(CMB_PROVINCIA.Text, 6) & ")"
            If Not MOD_ACCESO_DATOS.SQL_QUERY(SQL_FORM) Then
                MsgBox("ERROR INSERTANDO LOS DATOS")
                GUARDAR_POBLACION = 0
                Exit Function
            End If
        End If
        LID_POBLACION = CLng(MOD_OPERACIONES.COMBO_FORMATO(CMB_POBLACION))
        If LID_POBLACION = 0 Then
            ' As with the province, the id comes from OBTENER_ID before the insert and is the
            ' value returned to the caller.
            LID_POBLACION = MOD_ACCESO_DATOS.OBTENER_ID("TBL_AUX_POBLACIONES", "ID", False, "")
            SQL_FORM = "INSERT INTO TBL_AUX_POBLACIONES (ID_PROVINCIA, POBLACION, CODIGO_POSTAL)"
            SQL_FORM = SQL_FORM & " VALUES (" & LID_PROVINCIA & ","
            SQL_FORM = SQL_FORM & MOD_OPERACIONES.SQL_FORMATO(CMB_POBLACION.Text, 6) & ","
            SQL_FORM = SQL_FORM & MOD_OPERACIONES.SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6) & ")"
            If Not MOD_ACCESO_DATOS.SQL_QUERY(SQL_FORM) Then
                MsgBox("ERROR INSERTANDO LOS DATOS")
                GUARDAR_POBLACION = 0
                Exit Function
            End If
        Else
            'ACTUALIZAMOS LA PROVINCIA
            SQL_FORM = "SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ID = " & LID_POBLACION
            ' An existing town whose stored province differs from the selected one is moved to the
            ' selected province.
            Dim LID_PROVINCIA_OLD As Long = MOD_ACCESO_DATOS.LNG_SCALAR(SQL_FORM, "")
            If LID_PROVINCIA_OLD <> LID_PROVINCIA Then
                'CAMBIAMOS LA PROVINCIA A ESTA POBLACION
                SQL_FORM = "UPDATE TBL_AUX_POBLACIONES SET ID_PROVINCIA = " & LID_PROVINCIA
                SQL_FORM = SQL_FORM & " WHERE ID = " & LID_POBLACION
                If Not MOD_ACCESO_DATOS.SQL_QUERY(SQL_FORM) Then
                    MsgBox("ERROR ACTUALIZANDO LOS DATOS")
                    GUARDAR_POBLACION = 0
                    Exit Function
                End If
            End If
        End If
        Return LID_POBLACION
    End Function
    Private Sub TXT_DNI_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_DNI.KeyDown
        ' KeyDown runs before the key's character is added, so the limit is based on the previous
        ' text: "1234567" allows 8 characters, while "X123" allows 15.
        If Not TXT_DNI.Text = "" And Not IsNumeric(TXT_DNI.Text) Then
            TXT_DNI.MaxLength = 15
        Else
            TXT_DNI.MaxLength = 8
        End If
    End Sub
    Private Sub TXT_DNI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_DNI.KeyPress
        ' Only the listed character codes pass, letters and digits among them; any other key has
        ' its character overwritten.
        If Not (e.KeyChar >= Chr(48) And e.KeyChar <= Chr(57) Or e.KeyChar >= Chr(65) And e.KeyChar <= Chr(90) Or e.KeyChar >= Chr(97) And e.KeyChar <= Chr(122) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(41)) Then
            e.KeyChar = ""
        End If
    End Sub
    Private Sub TXT_DNI_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_DNI.Leave
        ' TRATAR_DNI is applied only to non-empty input, so an empty field stays empty.
        If TXT_DNI.Text.Length > 0 Then TXT_DNI.Text = MOD_OPERACIONES.TRATAR_DNI(TXT_DNI.Text)
    End Sub
    Private Sub TXT_CODIGO_POSTAL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_CODIGO_POSTAL.KeyPress
        ' Only digits and backspace pass, matching the numeric check done on Leave.
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = Chr(8) Then
            e.KeyChar = ""
        End If
    End Sub
    Private Sub TXT_EMAIL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_EMAIL.KeyPress
        ' Accepted characters fall into empty branches; only the final Else changes the key.
        If (e.KeyChar >= Chr(48) And e.KeyChar <= Chr(57)) Then
            '0 al 9
        ElseIf (e.KeyChar >= Chr(64) And e.KeyChar <= Chr(90)) Then
            ' @ a la Z
        ElseIf (e.KeyChar >= Chr(97) And e.KeyChar <= Chr(122)) Then
            ' a a la z
        ElseIf e.KeyChar = Chr(45) Or e.KeyChar = Chr(46) Or e.KeyChar = Chr(95) Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(13) Or e.KeyChar = Chr(13) Then
            '- punto y bajo y retroceso
        Else
            e.KeyChar = ""
        End If
    End Sub
    Private Sub TXT_EMAIL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_EMAIL.Leave
        ' An empty email is allowed; otherwise COMPROBAR_MAIL must pass or the focus returns to
        ' the field.
        If TXT_EMAIL.Text = "" Then Exit Sub
        If Not MOD_OPERACIONES.COMPROBAR_MAIL(TXT_EMAIL.Text) Then
            MsgBox("EL CAMPO EMAIL ES INCORRECTO")
            TXT_EMAIL.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Reads the row by id and copies each column, trimmed and passed through STR_FORMATO, into its
    ''' control. If no row matches, the fields stay as LIMPIAR left them. An exception shows a
    ''' message and leaves whatever was already filled.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)
        SQL_FORM = "SELECT * FROM TBL_PROVEEDORES WHERE ID = " & LID
        Dim con As New System.Data.OleDb.OleDbConnection(MOD_VARIABLES.STR_CADENA_CONEXION)
        Try
            con.Open()
            Dim CMD As New System.Data.OleDb.OleDbCommand(SQL_FORM, con)
            Dim DR As System.Data.OleDb.OleDbDataReader = CMD.ExecuteReader
            While DR.Read
                TXT_CODIGO.Text = MOD_OPERACIONES.STR_FORMATO(DR.Item("CODIGO").ToString.Trim, 6, 2)
                TXT_DNI.Text = MOD_OPERACIONES.STR_FORMATO(DR.Item("DNI").ToString.Trim, 6, 2)
                TXT_RAZON_SOCIAL.Text = MOD_OPERACIONES.STR_FORMATO(DR.Item("RAZON_SOCIAL").ToString.Trim, 6, 2)
                TXT_DOMICILIO.Text = MOD_OPERACIONES.STR_FORMATO(DR.Item("DOMICILIO").ToString.Trim, 6, 2)
                ' The town goes through CARGAR_POBLACION, which also sets the postal code and the
                ' province.
                Call CARGAR_POBLACION(CLng(MOD_OPERACIONES.STR_FORMATO(DR.Item("ID_POBLACION").ToString.Trim, 7, 2)))
                TXT_TELEFONO.Text = MOD_OPERACIONES.STR_FORMATO(DR.Item("TELEFONO").ToString.Trim, 6, 2)
                TXT_SMS.Text = MOD_OPERACIONES.STR_FORMATO(DR.Item("MOVIL").ToString.Trim, 6, 2)
                TXT_EMAIL.Text = MOD_OPERACIONES.STR_FORMATO(DR.Item("EMAIL").ToString.Trim, 6, 2)
                TXT_OBSERVACIONES.Text = MOD_OPERACIONES.STR_FORMATO(DR.Item("OBSERVACIONES").ToString.Trim, 6, 2)
            End While
            DR.Close()
            CMD.Dispose()
        Catch ex As Exception
            MsgBox("ERROR CARGANDO LOS DATOS", MsgBoxStyle.Exclamation)
        Finally
            ' The connection is disposed on both the success path and the error path.
            con.Dispose()
        End Try
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' Validation runs first because it may insert the town that GUARDAR then reads from the
        ' combo.
        If VALIDAR_CONTROLES() Then
            GUARDAR()
        End If
    End Sub
    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        ' In mode 2 nothing is stored yet, so the button just closes the form.
        Select Case INT_ACCION
            Case 2
                Me.Dispose()
            Case 1
                ' Only Yes deletes; No and Cancel leave the row and the form as they are.
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
                    SQL_FORM = "UPDATE TBL_PROVEEDORES SET ELIMINADO = 1 " & " WHERE ID = " & LID_LOCAL
                    If MOD_ACCESO_DATOS.SQL_QUERY(SQL_FORM) Then
                        Me.Dispose()
                    Else
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Builds an INSERT (mode 2, with ELIMINADO 0) or an UPDATE of LID_LOCAL (mode 1). On success
    ''' the dialog closes; on failure it stays open with the entered data.
    ''' </summary>
    Private Sub GUARDAR()
        Select Case INT_ACCION
            Case 2
                SQL_FORM = "INSERT INTO TBL_PROVEEDORES (CODIGO, DNI, RAZON_SOCIAL, DOMICILIO, ID_POBLACION, TELEFONO, MOVIL, EMAIL, OBSERVACIONES, ELIMINADO)"
                SQL_FORM = SQL_FORM & " VALUES ("
                SQL_FORM = SQL_FORM & MOD_OPERACIONES.SQL_FORMATO(TXT_CODIGO.Text, 6) & ","
                SQL_FORM = SQL_FORM & MOD_OPERACIONES.SQL_FORMATO(TXT_DNI.Text, 6) & ","
                SQL_FORM = SQL_FORM & MOD_OPERACIONES.SQL_FORMATO(TXT_RAZON_SOCIAL.Text, 6) & ","
                SQL_FORM = SQL_FORM & MOD_OPERACIONES.SQL_FORMATO(TXT_DOMICILIO.Text, 6) & ","
                ' The town id is written unquoted, as a number.
                SQL_FORM = SQL_FORM & MOD_OPERACIONES.COMBO_FORMATO(CMB_POBLACION) & ","
                SQL_FORM = SQL_FORM & MOD_OPERACIONES.SQL_FORMATO(TXT_TELEFONO.Text, 6) & ","
                SQL_FORM = SQL_FORM & MOD_OPERACIONES.SQL_FORMATO(TXT_SMS.Text, 6) & ","
                SQL_FORM = SQL_FORM & MOD_OPERACIONES.SQL_FORMATO(TXT_EMAIL.Text, 6) & ","
                SQL_FORM = SQL_FORM & MOD_OPERACIONES.SQL_FORMATO(TXT_OBSERVACIONES.Text, 6) & ",0)"
            Case 1
                SQL_FORM = "UPDATE TBL_PROVEEDORES"
                SQL_FORM = SQL_FORM & " SET CODIGO = " & MOD_OPERACIONES.SQL_FORMATO(TXT_CODIGO.Text, 6)
                SQL_FORM = SQL_FORM & ", DNI = " & MOD_OPERACIONES.SQL_FORMATO(TXT_DNI.Text, 6)
                SQL_FORM = SQL_FORM & " ,RAZON_SOCIAL = " & MOD_OPERACIONES.SQL_FORMATO(TXT_RAZON_SOCIAL.Text, 6)
                SQL_FORM = SQL_FORM & " ,DOMICILIO = " & MOD_OPERACIONES.SQL_FORMATO(TXT_DOMICILIO.Text, 6)
                SQL_FORM = SQL_FORM & " ,ID_POBLACION = " & MOD_OPERACIONES.COMBO_FORMATO(CMB_POBLACION)
                SQL_FORM = SQL_FORM & " ,TELEFONO = " & MOD_OPERACIONES.SQL_FORMATO(TXT_TELEFONO.Text, 6)
                SQL_FORM = SQL_FORM & " ,MOVIL = " & MOD_OPERACIONES.SQL_FORMATO(TXT_SMS.Text, 6)
                SQL_FORM = SQL_FORM & " ,EMAIL = " & MOD_OPERACIONES.SQL_FORMATO(TXT_EMAIL.Text, 6)
                SQL_FORM = SQL_FORM & " ,OBSERVACIONES = " & MOD_OPERACIONES.SQL_FORMATO(TXT_OBSERVACIONES.Text, 6)
                SQL_FORM = SQL_FORM & " WHERE ID = " & LID_LOCAL
        End Select
        If MOD_ACCESO_DATOS.SQL_QUERY(SQL_FORM) Then
            Me.Dispose()
        Else
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Checks run in this order: code, duplicate code, company name, email, town. The first failure
    ''' shows a message, focuses its field and returns False.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        If TXT_CODIGO.Text = "" Then
            MsgBox("EL CAMPO CODIGO DEL PROVEEDOR NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_CODIGO.Focus()
            Return False
        End If
        ' Pads the code as in Ficha, e.g. "7" becomes "00007", so the comparison matches stored
        ' codes.
        TXT_CODIGO.Text = Microsoft.VisualBasic.Right("00000" & TXT_CODIGO.Text, 5)
        ' Duplicates count only among rows not marked ELIMINADO; in mode 1 the edited row itself
        ' is excluded.
        SQL_FORM = "SELECT ID FROM TBL_PROVEEDORES WHERE ELIMINADO = 0 AND CODIGO = " & MOD_OPERACIONES.SQL_FORMATO(TXT_CODIGO.Text, 6)
        If INT_ACCION = 1 Then
            SQL_FORM = SQL_FORM & " AND ID <> " & LID_LOCAL
        End If
        If MOD_ACCESO_DATOS.LNG_SCALAR(SQL_FORM, "") > 0 Then
            Select Case INT_ACCION
                Case 2
                    ' In mode 2 a taken code is silently replaced by the next one instead of
                    ' rejecting the save.
                    TXT_CODIGO.Text = Microsoft.VisualBasic.Right("00000" & MOD_ACCESO_DATOS.OBTENER_ID("TBL_PROVEEDORES", "CODIGO", False, "").ToString, 5)
                Case 1
                    MsgBox("YA EXISTE UN PROVEEDOR CON ESTE CÓDIGO")
                    TXT_CODIGO.Focus()
                    Return False
            End Select
        End If
        If TXT_RAZON_SOCIAL.Text = "" Then
            MsgBox("EL CAMPO RAZON SOCIAL DEL PROVEEDOR NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_RAZON_SOCIAL.Focus()
            Return False
        End If
        If TXT_EMAIL.Text <> "" Then
            If Not MOD_OPERACIONES.COMPROBAR_MAIL(TXT_EMAIL.Text) Then
                MsgBox("EL CAMPO EMAIL ES INCORRECTO")
                TXT_EMAIL.Focus()
                Return False
            End If
        End If
        Dim LID_POBLACION As Long
        ' Acts only when town text was typed but matches no list item; an empty town skips this
        ' block and saving goes on.
        If MOD_OPERACIONES.COMBO_FORMATO(CMB_POBLACION) = 0 And Not CMB_POBLACION.Text = "" Then
            LID_POBLACION = Me.GUARDAR_POBLACION
            If LID_POBLACION = 0 Then
                MsgBox("DEBE INTRODUCIR LA POBLACION, PROVINCIA Y CODIGO POSTAL ... ", MsgBoxStyle.Exclamation)
                TXT_CODIGO_POSTAL.Focus()
                Return False
            Else
                ' Reloading selects the new id in the combo, so GUARDAR reads it through
                ' COMBO_FORMATO.
                CARGAR_POBLACION(LID_POBLACION)
            End If
        End If
        Return True
    End Function

    Private Sub TXT_CODIGO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_CODIGO.KeyPress
        ' Only digits and backspace pass, so the padding below works on digits only.
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = Chr(8) Then
            e.KeyChar = ""
        End If
    End Sub
    Private Sub TXT_CODIGO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_CODIGO.Leave
        ' Empty input becomes "00000", and longer input keeps its last five characters.
        TXT_CODIGO.Text = Microsoft.VisualBasic.Right("00000" & TXT_CODIGO.Text, 5)
    End Sub
End Class
