''' <summary>
''' Collects a support message and a contact phone number, then validates both and stores the number
''' before sending the email. The number goes to the MOVIL or TELEFONO column of TBL_DATOS_CONTROL
''' rows whose ACTIVO is -1. The message is then emailed to support with the OBTENER_SERIAL value in
''' the subject.
''' </summary>
Public Class FRM_EMAIL

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_EMAIL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ASIGNAR_COLOR_FORM(Me)
    End Sub

    ''' <summary>
    ''' Both send buttons share this handler.
    ''' </summary>
    Private Sub CMD_ENVIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ENVIAR.Click, CMD_ENVIAR_2.Click

        Dim SQL, MENSAJE_EMAIL As String

        MENSAJE_EMAIL = ""
        SQL = ""

        If Me.TXT_MENSAJE.Text.Trim = "" Then
            MsgBox("EL CUERPO DEL MENSAJE DE ESTE EMAIL ESTA VACÍO,NO SE PUEDE ENVIAR")
            Me.TXT_MENSAJE.Focus()
            Exit Sub
        End If

        If Me.TXT_TELEFONO.Text = "" Then
            MsgBox("DEBE INTRODUCIR UN NUMERO DE TELEFONO DE CONTACTO")
            Me.TXT_TELEFONO.Focus()
            Exit Sub
        End If

        ' Eight characters or fewer are rejected, so a nine-digit number passes.
        If Me.TXT_TELEFONO.Text.Length < 9 Then
            MsgBox("EL NÚMERO DE TELÉFONO NO ES VÁLIDO")
            Me.TXT_TELEFONO.Focus()
            Exit Sub
        End If

        ' A leading 6 saves the number as mobile, anything else as landline; the one-character
        ' string is compared as text, so a non-digit simply counts as landline.
        If Strings.Left(Me.TXT_TELEFONO.Text, 1) = "6" Then
            SQL = "UPDATE TBL_DATOS_CONTROL SET MOVIL = " & SQL_FORMATO(Me.TXT_TELEFONO.Text, 6) & " WHERE ACTIVO = -1"
        Else
            SQL = "UPDATE TBL_DATOS_CONTROL SET TELEFONO = " & SQL_FORMATO(Me.TXT_TELEFONO.Text, 6) & " WHERE ACTIVO = -1"
        End If


        ' The number is saved before sending, so a failed save sends nothing, while a failed send
        ' keeps the saved number.
        If SQL_QUERY(SQL) = False Then
            MsgBox("ERROR ACTUALIZANDO EL TELEFONO")
            Exit Sub
        End If


        Me.LBL_ENVIANDO.Visible = True
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        ' DoEvents lets the label and wait cursor repaint before the blocking send.
        Application.DoEvents()


        If ENVIAR_EMAIL("SOPORTE@SOPORTE.EXAMPLE", "MENSAJE CLIENTE:" & OBTENER_SERIAL(), Me.TXT_MENSAJE.Text, "", False) = True Then
            MsgBox("MENSAJE ENVIADO CON ÉXITO")
            Me.Dispose()
        Else
            MsgBox("EL MENSAJE NO SE PUDO ENVIAR. REVISE SU CONEXIÓN A INTERNET")
        End If

        ' The indicators are reset so a failed send can be retried.
        Me.LBL_ENVIANDO.Visible = False
        Me.Cursor = Windows.Forms.Cursors.Default

    End Sub

    Private Sub TXT_TELEFONO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_TELEFONO.KeyPress

        ' Only characters IsNumeric accepts and backspace (ChrW(8)) pass. Any other key becomes
        ' ChrW(0) and is dropped.
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> ChrW(8) Then
            e.KeyChar = ChrW(0)
        End If

    End Sub
End Class
