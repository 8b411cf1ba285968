' Edits a single SMS settings record (user, password, sender, message text and a birthday-send
' flag) stored in TBL_AUX_SMS. On load the form looks up the lowest ID in the table and, if one
' exists, fills the controls from that row through CARGAR. Saving runs VALIDAR_CONTROLES first and
' then GUARDAR, which looks up the lowest ID again and either inserts a new row or updates that
' one. SQL_FORM and LID_LOCAL are shared between these steps and overwritten on each call.
Imports System.Data.OleDb

Public Class FRM_SMS_CONFIGURACION

    Private SQL_FORM As String = ""
    Private LID_LOCAL As Integer = 0

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    ' ------------------------------------
    Private Sub FRM_SMS_CONFIGURACION_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)

        ' // BUSCAMOS SI EXISTE UN REGISTRO
        LID_LOCAL = MOD_ACCESO_DATOS.LNG_SCALAR("SELECT TOP 1 ID FROM TBL_AUX_SMS ORDER BY ID ASC", "")
        ' The form is filled only when a positive ID comes back, so an empty table leaves the
        ' controls blank.
        If (LID_LOCAL > 0) Then
            CARGAR(LID_LOCAL)
        End If
    End Sub

    Private Sub CARGAR(ByVal LID As Long)
        SQL_FORM = "SELECT * FROM TBL_AUX_SMS WHERE ID = " & LID
        Dim CONECTOR As New OleDbConnection(MOD_VARIABLES.STR_CADENA_CONEXION)

        Try
            CONECTOR.Open()
            Dim COMANDO As New OleDbCommand(SQL_FORM, CONECTOR)
            Dim READER As OleDbDataReader = COMANDO.ExecuteReader()

            ' Each row read overwrites the controls, so if several rows came back the last one
            ' would win.
            While READER.Read()
                TXT_USUARIO.Text = MOD_OPERACIONES.STR_FORMATO(READER("USUARIO").ToString.Trim, 6, 2)
                TXT_PASSWORD.Text = MOD_OPERACIONES.STR_FORMATO(READER("CONTRASEÑA").ToString.Trim, 6, 2)
                TXT_REMITENTE.Text = MOD_OPERACIONES.STR_FORMATO(READER("REMITENTE").ToString.Trim, 6, 2)
                ' CBool on the text accepts "True"/"False"; any other text throws and ends up in
                ' the Catch message.
                CHK_ENVIAR.Checked = CBool(READER("CUMPLEAÑOS").ToString.Trim)
                TXT_MENSAJE.Text = MOD_OPERACIONES.STR_FORMATO(READER("MENSAJE").ToString.Trim, 6, 2)
            End While
            READER.Close()
            COMANDO.Dispose()
        Catch ex As Exception
            MsgBox("ERROR CARGANDO LOS DATOS", MsgBoxStyle.Exclamation)
        Finally
            ' The connection is disposed whether or not the read fails; the reader and command are
            ' closed only on the success path.
            CONECTOR.Dispose()
        End Try
    End Sub

    ' ------------------------------------
    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' -- VALIDACION DE CONTROLES
        Dim bVALIDADO As Boolean

        bVALIDADO = VALIDAR_CONTROLES()

        If (bVALIDADO = True) Then
            Call GUARDAR()
        End If
    End Sub

    Private Sub GUARDAR()
        ' // BUSCAMOS SI EXISTE UN REGISTRO
        LID_LOCAL = MOD_ACCESO_DATOS.LNG_SCALAR("SELECT TOP 1 ID FROM TBL_AUX_SMS ORDER BY ID ASC", "")
        ' When no row is found the INSERT branch runs; an existing ID takes the UPDATE branch.
        Select Case LID_LOCAL
            Case Is <= 0
                SQL_FORM = "INSERT INTO TBL_AUX_SMS (USUARIO, CONTRASEÑA, REMITENTE, MENSAJE, CUMPLEAÑOS)"
                SQL_FORM = SQL_FORM & " VALUES (" & MOD_OPERACIONES.SQL_FORMATO(TXT_USUARIO.Text, 6) & ","
                SQL_FORM = SQL_FORM & MOD_OPERACIONES.SQL_FORMATO(TXT_PASSWORD.Text, 6) & ","
                SQL_FORM = SQL_FORM & MOD_OPERACIONES.SQL_FORMATO(TXT_REMITENTE.Text, 6) & ","
                SQL_FORM = SQL_FORM & MOD_OPERACIONES.SQL_FORMATO(TXT_MENSAJE.Text, 6) & ","
                SQL_FORM = SQL_FORM & MOD_OPERACIONES.BOOL_FORMATO(CHK_ENVIAR.Checked) & ")"
            Case Else
                SQL_FORM = "UPDATE TBL_AUX_SMS SET USUARIO = " & MOD_OPERACIONES.SQL_FORMATO(TXT_USUARIO.Text, 6) & ","
                SQL_FORM = SQL_FORM & " CONTRASEÑA = " & MOD_OPERACIONES.SQL_FORMATO(TXT_PASSWORD.Text, 6) & ","
                SQL_FORM = SQL_FORM & " REMITENTE = " & MOD_OPERACIONES.SQL_FORMATO(TXT_REMITENTE.Text, 6) & ","
                SQL_FORM = SQL_FORM & " MENSAJE = " & MOD_OPERACIONES.SQL_FORMATO(TXT_MENSAJE.Text, 6) & ","
                SQL_FORM = SQL_FORM & " CUMPLEAÑOS = " & MOD_OPERACIONES.BOOL_FORMATO(CHK_ENVIAR.Checked)
                ' Only the row with the lowest ID is updated; any other rows stay as they are.
                SQL_FORM = SQL_FORM & " WHERE ID = " & LID_LOCAL
        End Select

        If (MOD_ACCESO_DATOS.SQL_QUERY(SQL_FORM) = True) Then
            ' The form closes only after a successful write; on failure it stays open with the
            ' typed values intact.
            Me.Dispose()
        Else
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Function VALIDAR_CONTROLES() As Boolean
        ' Starts as False so that every Exit Function below returns a failed validation, with
        ' focus moved to the first field that fails.
        VALIDAR_CONTROLES = False

        If (TXT_USUARIO.Text = "") Then
            MsgBox("EL CAMPO USUARIO NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_USUARIO.Focus()
            Exit Function
        End If

        If (TXT_PASSWORD.Text = "") Then
            MsgBox("EL CAMPO PASSWORD NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_PASSWORD.Focus()
            Exit Function
        End If

        If (TXT_REMITENTE.Text = "") Then
            MsgBox("EL CAMPO REMTENTE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_REMITENTE.Focus()
            Exit Function
        End If

        ' An empty sender is already caught above, so this rejects one to three characters, for
        ' example "ABC".
        If (TXT_REMITENTE.Text.Length < 4) Then
            MsgBox("EL CAMPO REMTENTE DEBE TENER UNA LONGITUD DE ENTRE 4 Y 11 CARACTERES", MsgBoxStyle.Exclamation)
            TXT_REMITENTE.Focus()
            Exit Function
        End If

        ' A message is required only when the send option is checked.
        If (CHK_ENVIAR.Checked = True) Then
            If (TXT_MENSAJE.Text = "") Then
                MsgBox("EL CAMPO MENSAJE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
                TXT_MENSAJE.Focus()
                Exit Function
            End If
        End If

        VALIDAR_CONTROLES = True
    End Function

    Private Sub TXT_MENSAJE_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_MENSAJE.KeyUp
        ' The remaining count is 160 minus the typed length, so 150 characters shows "Quedan 10
        ' caracteres" and 170 shows -10.
        LBL_CARACTERES.Text = "Quedan " & 160 - TXT_MENSAJE.Text.Length & " caracteres"
    End Sub

End Class
