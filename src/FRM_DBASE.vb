''' <summary>
''' Lets the user pick the Access database file, the reports folder and the backup folder, starting
''' from the current global paths. Saving checks the database path with CONEXION before anything is
''' changed. Only if that check succeeds are the globals updated, stored as ERP_OPTICAS/GENERAL
''' settings and used to rebuild the connection string, after which the form closes and
''' FRM_MAIN.INICIAR_PROGRAMA starts the program. Closing without saving keeps the program running
''' only if the stored database still connects.
''' </summary>
Public Class FRM_DBASE

    Private Sub FRM_DBASE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The fields start from the current globals, so pressing Save without edits writes back
        ' the same paths.
        TXT_BASE_DATOS.Text = STR_DBASE
        TXT_INFORMES.Text = RUTA_REPORTS
        TXT_BACKUP.Text = RUTA_BACKUP

        ASIGNAR_COLOR_FORM(Me)
        TXT_BASE_DATOS.Focus()

    End Sub

    Private Sub CMD_BUSCAR_BD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_BUSCAR_BD.Click

        DLG_RUTAS.Filter = "Base de datos Access (*.mdb)|*.mdb"

        If DLG_RUTAS.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TXT_BASE_DATOS.Text = DLG_RUTAS.FileName
        End If

    End Sub

    Private Sub CMD_BUSCAR_REPORT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_BUSCAR_REPORT.Click

        If DLG_INFORMES.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' If no folder is chosen, the text box keeps its previous value.
        If DLG_INFORMES.SelectedPath = "" Then Exit Sub

        TXT_INFORMES.Text = DLG_INFORMES.SelectedPath

    End Sub

    Private Sub CMD_BUSCAR_BACKUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_BUSCAR_BACKUP.Click

        ' This reuses the reports folder dialog, so it opens at the last folder picked with either
        ' button.
        If DLG_INFORMES.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        If DLG_INFORMES.SelectedPath = "" Then Exit Sub

        TXT_BACKUP.Text = DLG_INFORMES.SelectedPath

    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click

        ' SALIR_APLICACION(True) is called when the stored path does not connect, so the program
        ' cannot go on without a working database.
        If CONEXION(STR_DBASE) = True Then
            Me.Dispose()
        Else : SALIR_APLICACION(True)
        End If

    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click

        '-------------------------------------------------------------------------------------------------------
        '   ASEGURARSE DE QUE NO HAY NINGUN CAMPO A NULL
        '-------------------------------------------------------------------------------------------------------

        If TXT_BASE_DATOS.Text = "" Then
            MsgBox("NO SE HA ESPECIFICADO NINGUNA BASE DE DATOS ...", MsgBoxStyle.Exclamation)
            TXT_BASE_DATOS.Focus()
            Exit Sub
        End If

        ' The backup path is not checked, so an empty backup folder is saved as is.
        If TXT_INFORMES.Text = "" Then
            MsgBox("NO SE HA ESPECIFICADO NINGUNA RUTA PARA LOS INFORMES ...", MsgBoxStyle.Exclamation)
            TXT_INFORMES.Focus()
            Exit Sub
        End If

        '   Comprobar Base de Datos 
        If CONEXION(TXT_BASE_DATOS.Text.Trim()) = True Then

            '   Asignamos las Rutas
            STR_DBASE = TXT_BASE_DATOS.Text.Trim()
            RUTA_REPORTS = TXT_INFORMES.Text.Trim()
            RUTA_BACKUP = TXT_BACKUP.Text.Trim()

            ' These settings are written only after CONEXION succeeds, so a failing path leaves
            ' the globals and the stored settings unchanged.
            SaveSetting("ERP_OPTICAS", "GENERAL", "DBASE", STR_DBASE)
            SaveSetting("ERP_OPTICAS", "GENERAL", "REPORTS", RUTA_REPORTS)
            SaveSetting("ERP_OPTICAS", "GENERAL", "BACKUP", RUTA_BACKUP)
            ' The Jet 4.0 connection string is rebuilt from the newly saved path before the form
            ' is disposed and the program starts.
            STR_CADENA_CONEXION = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & STR_DBASE & ";User ID=Admin;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

            '   Cerramos 
            Me.Dispose()

            '   Iniciar Programa
            FRM_MAIN.INICIAR_PROGRAMA()
        End If

    End Sub

End Class
