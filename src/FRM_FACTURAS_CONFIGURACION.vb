' Lets the user choose how invoices are printed and edit the logo and two footer texts. Print
' format (A4 or ticket) and print mode (preview or direct) are kept as 0/1 values in the per-user
' registry under ERP_OPTICAS\CONFIG. The logo path and footers live in the active row of
' TBL_DATOS_CONTROL. Loading fills the controls from both stores, and saving writes both back. The
' logo path travels through DLG_IMAGEN.FileName, which loading and browsing set and saving reads.
Imports System.IO
Public Class FRM_FACTURAS_CONFIGURACION

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_FACTURAS_CONFIGURACION_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call ASIGNAR_COLOR_FORM(Me)
        Call CARGAR()

    End Sub
    Private Sub CARGAR()

        ' GetSetting returns the supplied "" when the key is absent, which is how a first run is
        ' detected.
        Dim DIRECTIVA_TICKET As String = GetSetting("ERP_OPTICAS", "CONFIG", "IMPRESION_TICKET", "")
        Dim IMPRESION_DIRECTA As String = GetSetting("ERP_OPTICAS", "CONFIG", "IMPRESION_DIRECTA", "")
        ' Missing keys are written as 0, so a first run defaults to A4 layout with print preview;
        ' a stored value other than 0 or 1 leaves the radio buttons as the designer set them.
        If DIRECTIVA_TICKET = "" Then SaveSetting("ERP_OPTICAS", "CONFIG", "IMPRESION_TICKET", 0) : DIRECTIVA_TICKET = "0"
        If IMPRESION_DIRECTA = "" Then SaveSetting("ERP_OPTICAS", "CONFIG", "IMPRESION_DIRECTA", 0) : IMPRESION_DIRECTA = "0"

        If DIRECTIVA_TICKET = "0" Then
            RB_A4.Checked = True
        ElseIf DIRECTIVA_TICKET = "1" Then
            RB_TIKETS.Checked = True
        End If

        If IMPRESION_DIRECTA = "0" Then
            RB_PREVIO.Checked = True
        ElseIf IMPRESION_DIRECTA = "1" Then
            RB_IMPRIMIR.Checked = True
        End If

        ' The stored logo is shown only if its file exists; otherwise the built-in picture appears
        ' and the path is cleared, so a later save writes an empty path.
        Dim RUTA_LOGO As String = STR_SCALAR("SELECT IMAGEN FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "")
        If System.IO.File.Exists(RUTA_LOGO) Then
            Me.PIC_LOGO.Image = Image.FromFile(RUTA_LOGO)
            DLG_IMAGEN.FileName = RUTA_LOGO
        Else
            Me.PIC_LOGO.Image = My.Resources.Iconos.Imagine
            DLG_IMAGEN.FileName = ""
        End If

        TXT_PIE1.Text = STR_SCALAR("SELECT TEXTOPIE1 FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "")
        TXT_PIE2.Text = STR_SCALAR("SELECT TEXTOPIE2 FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "")


    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click

        Dim STR_SQL As String = ""

        If RB_A4.Checked Then
            SaveSetting("ERP_OPTICAS", "CONFIG", "IMPRESION_TICKET", 0)
        ElseIf RB_TIKETS.Checked Then
            SaveSetting("ERP_OPTICAS", "CONFIG", "IMPRESION_TICKET", 1)
        End If

        If RB_PREVIO.Checked Then
            SaveSetting("ERP_OPTICAS", "CONFIG", "IMPRESION_DIRECTA", 0)
        ElseIf RB_IMPRIMIR.Checked Then
            SaveSetting("ERP_OPTICAS", "CONFIG", "IMPRESION_DIRECTA", 1)
        End If

        STR_SQL = "UPDATE TBL_DATOS_CONTROL"
        STR_SQL = STR_SQL & " SET IMAGEN = " & SQL_FORMATO(DLG_IMAGEN.FileName, 6) & ","
        STR_SQL = STR_SQL & " TEXTOPIE1 = " & SQL_FORMATO(TXT_PIE1.Text, 6) & ","
        STR_SQL = STR_SQL & " TEXTOPIE2 = " & SQL_FORMATO(TXT_PIE2.Text, 6)
        STR_SQL = STR_SQL & " WHERE ACTIVO = -1"

        ' The form closes only when the update succeeds; on failure it stays open so the edits are
        ' kept.
        If SQL_QUERY(STR_SQL) Then
            Me.Dispose()
        Else
            MsgBox("ERROR GUARDANDO LOS DATOS DE CONTROL")
        End If

    End Sub
    Private Sub CMD_BUSCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_BUSCAR.Click

        DLG_IMAGEN.Filter = "Imagenes (*.png,*.bmp,*.jpeg,*.jpg,*.gif)|*.png;*.bmp;*.jpeg;*.jpg;*.gif"

        If DLG_IMAGEN.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The replaced image is disposed only after the new one is assigned, releasing its
            ' resources and, for images from Image.FromFile, the lock on their file.
            Dim IMG_ANTERIOR As Image = Me.PIC_LOGO.Image
            Me.PIC_LOGO.Image = Image.FromFile(DLG_IMAGEN.FileName)
            If IMG_ANTERIOR IsNot Nothing Then IMG_ANTERIOR.Dispose()
        Else
            Me.PIC_LOGO.Image = My.Resources.Iconos.Imagine
            DLG_IMAGEN.FileName = ""
        End If

    End Sub

End Class
