''' <summary>
''' A customer-selection and bulk SMS form. LLENAR_GRID_CLIENTES turns the filter combos into a
''' query over CS_CLIENTES_SMS and fills GRID_CLIENTES. The assign and unassign buttons move
''' selected rows into and out of GRID_ASIGNADOS. CMD_ENVIAR_Click then calls ENVIAR_SMS once for
''' each assigned row whose SMS cell is true. Both grids share one positional layout (ID, CODIGO,
''' NOM, SMS, MOVIL), since rows are copied and read by cell index. Sending is gated by the shared
''' LNG_CREDITO, which is refreshed through CONSULTAR_CREDITO after each send attempt.
''' </summary>
Public Class FRM_SMS


#Region "CONTROL INVOCACION"
    ''' <summary>
    ''' Holds the query text; LLENAR_GRID_CLIENTES reassigns it from scratch each time it runs, so
    ''' filters never build up across searches.
    ''' </summary>
    Dim SQL_FORM As String = ""
#End Region


#Region "EVENTOS FORMULARIO"
    Private Sub FRM_SMS_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Any resize resets the form to borderless, so a border style set elsewhere does not
        ' survive the next resize.
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_SMS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call ASIGNAR_COLOR_FORM(Me)
        Call CARGAR_COMBOS()
        ' Shows the credit as it stands when the form loads.
        Me.TXT_CREDITO_SMS.Text = LNG_CREDITO.ToString
    End Sub
    Private Sub CMD_BUSCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_BUSCAR.Click
        Call LLENAR_GRID_CLIENTES()
    End Sub
#End Region


    Private Sub CARGAR_COMBOS()
        ' Both year combos get the same list of birth years on record, so either end of the range
        ' can be any year that has customers.
        Call LLENAR_COMBO(CBO_AÑO_INICIAL, "SELECT DISTINCT YEAR(FECHA_NACIMIENTO) AS FECHA FROM TBL_CLIENTES ORDER BY YEAR(FECHA_NACIMIENTO)", "FECHA", "FECHA")
        Call LLENAR_COMBO(CBO_AÑO_FINAL, "SELECT DISTINCT YEAR(FECHA_NACIMIENTO) AS FECHA FROM TBL_CLIENTES ORDER BY YEAR(FECHA_NACIMIENTO)", "FECHA", "FECHA")
        ' The combo shows DESCRIPCION, but the code reads SelectedValue (VALOR) and compares it
        ' with a day difference.
        Call LLENAR_COMBO(CBO_NOVIENE_DESDE, "SELECT * FROM TBL_AUX_NO_VIENE ORDER BY VALOR", "DESCRIPCION", "VALOR")
    End Sub
    Private Sub LLENAR_GRID_CLIENTES()
        ' Both averages are taken over the whole view before any filter applies, and they centre
        ' the ±5 bands used further down.
        Dim DBL_GASTO_MEDIO As Double = DBL_SCALAR("SELECT AVG(GASTO_MEDIO) FROM CS_CLIENTES_SMS", "")
        Dim DBL_MEDIA_COMPRAS As Double = DBL_SCALAR("SELECT AVG(CUENTA) FROM CS_CLIENTES_SMS", "")


        ' Clearing first keeps repeated searches from stacking duplicate rows.
        Me.GRID_CLIENTES.Rows.Clear()
        SQL_FORM = "SELECT ID, CODIGO, NOM, SMS, MOVIL FROM CS_CLIENTES_SMS "
        ' A fixed base condition lets every optional filter below start with AND.
        SQL_FORM += " WHERE ELIMINADO = 0 "

        If Me.CBO_SEXO.Text <> "" Then
            SQL_FORM += " AND SEXO = " & SQL_FORMATO(Me.CBO_SEXO.Text, 6)
        End If
        ' Both years give an inclusive BETWEEN, only the start gives >=, only the end gives <=,
        ' and neither adds nothing. For example, 1980 and 1990 give BETWEEN 1980 AND 1990.
        If Me.CBO_AÑO_INICIAL.Text <> "" Then
            If Me.CBO_AÑO_FINAL.Text <> "" Then
                SQL_FORM += " AND YEAR(FECHA_NACIMIENTO) BETWEEN " & SQL_FORMATO(Me.CBO_AÑO_INICIAL.Text, 6) & " AND " & SQL_FORMATO(Me.CBO_AÑO_FINAL.Text, 6)
            Else
                SQL_FORM += " AND YEAR(FECHA_NACIMIENTO) >= " & SQL_FORMATO(Me.CBO_AÑO_INICIAL.Text, 6)
            End If
        Else
            If Me.CBO_AÑO_FINAL.Text <> "" Then
                SQL_FORM += " AND YEAR(FECHA_NACIMIENTO) <= " & SQL_FORMATO(Me.CBO_AÑO_FINAL.Text, 6)
            End If
        End If
        ' A value of 0 means no filter, and 999 means more than 365 days since ULTIMA. Any other
        ' value picks the band from the next lower VALOR up to the chosen one. For example, with
        ' values 30, 60 and 90, choosing 60 gives BETWEEN 30 AND 60.
        If CDbl(Me.CBO_NOVIENE_DESDE.SelectedValue) <> 0 Then
            If CDbl(Me.CBO_NOVIENE_DESDE.SelectedValue) = 999 Then
                SQL_FORM += " AND DATEDIFF('D',ULTIMA,NOW) > 365 "
            Else
                SQL_FORM += " AND DATEDIFF('D',ULTIMA,NOW) BETWEEN "
                SQL_FORM += CStr(LNG_SCALAR("SELECT TOP 1 VALOR FROM TBL_AUX_NO_VIENE WHERE VALOR < " & Me.CBO_NOVIENE_DESDE.SelectedValue.ToString & " ORDER BY VALOR DESC", ""))
                SQL_FORM += " AND " & Me.CBO_NOVIENE_DESDE.SelectedValue.ToString
            End If
        End If


        ' Purchase frequency uses bands of 5 around the average. If DBL_MEDIA_COMPRAS is 12, ALTO
        ' gives CUENTA > 17, MEDIO gives 7 to 17 inclusive, and BAJO gives < 7.
        If Me.CBO_FRECUENCIA.Text <> "" Then
            Select Case Me.CBO_FRECUENCIA.Text
                Case "ALTO"
                    SQL_FORM += " AND CUENTA > " & SQL_FORMATO((DBL_MEDIA_COMPRAS + 5).ToString, 2)
                Case "MEDIO"
                    SQL_FORM += " AND CUENTA BETWEEN  " & SQL_FORMATO((DBL_MEDIA_COMPRAS - 5).ToString, 2) & " AND " & SQL_FORMATO((DBL_MEDIA_COMPRAS + 5).ToString, 2)
                Case "BAJO"
                    SQL_FORM += " AND CUENTA < " & SQL_FORMATO((DBL_MEDIA_COMPRAS - 5).ToString, 2)
            End Select
        End If


        ' Average spend uses the same ±5 bands around DBL_GASTO_MEDIO. With an average of 40,
        ' MEDIO gives 35 to 45 inclusive.
        If Me.CBO_GASTO_MEDIO.Text <> "" Then
            Select Case Me.CBO_GASTO_MEDIO.Text
                Case "ALTO"
                    SQL_FORM += " AND GASTO_MEDIO > " & SQL_FORMATO((DBL_GASTO_MEDIO + 5).ToString, 2)
                Case "MEDIO"
                    SQL_FORM += " AND GASTO_MEDIO BETWEEN " & SQL_FORMATO((DBL_GASTO_MEDIO - 5).ToString, 2) & " AND " & SQL_FORMATO((DBL_GASTO_MEDIO + 5).ToString, 2)
                Case "BAJO"
                    SQL_FORM += " AND GASTO_MEDIO < " & SQL_FORMATO((DBL_GASTO_MEDIO - 5).ToString, 2)
            End Select
        End If


        ' The connection is disposed in Finally whether or not the read fails. On an error, the
        ' rows already added stay in the grid.
        Dim CN As New OleDb.OleDbConnection(MOD_VARIABLES.STR_CADENA_CONEXION)
        Try
            CN.Open()
            Dim CM As New OleDb.OleDbCommand(SQL_FORM, CN)
            Dim DR As OleDb.OleDbDataReader = CM.ExecuteReader
            While DR.Read
                ' The values must follow the grid's column order. SMS goes through CBool so the
                ' fourth column holds a Boolean, which CMD_ENVIAR_Click later tests.
                Me.GRID_CLIENTES.Rows.Add( _
                    STR_FORMATO(DR("ID").ToString, 7, 2), _
                    STR_FORMATO(DR("CODIGO").ToString, 6, 2), _
                    STR_FORMATO(DR("NOM").ToString, 6, 2), _
                    CBool(DR("SMS").ToString), _
                    STR_FORMATO(DR("MOVIL").ToString, 6, 2) _
                    )
            End While
            DR.Close()
            CM.Dispose()


        Catch EX As Exception
            MsgBox("ERROR CARGANDO LOS DATOS", MsgBoxStyle.Exclamation)
        Finally
            CN.Dispose()
        End Try
        ' The result is sorted ascending by column 1, CODIGO.
        Me.GRID_CLIENTES.Sort(Me.GRID_CLIENTES.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        Me.LBL_CLIENTES.Text = "Clientes asignados: " & CStr(Me.GRID_CLIENTES.RowCount)
    End Sub
    Private Sub CMD_ASIGNAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ASIGNAR.Click
        ' When the search grid is empty, there is nothing to select.
        If Me.GRID_CLIENTES.Rows.Count = 0 Then Exit Sub

        ' Pasa is set back to True after each duplicate, so each selected row is judged on its
        ' own.
        Dim Pasa As Boolean = True
        For Each ITM_SELECCIONADO As DataGridViewRow In Me.GRID_CLIENTES.SelectedRows
            If Me.GRID_ASIGNADOS.Rows.Count > 0 Then
                For I As Integer = 0 To Me.GRID_ASIGNADOS.Rows.Count - 1
                    ' Duplicates are found by the ID in cell 0. For example, if ID 42 is already
                    ' assigned, selecting it again adds nothing.
                    If CLng(Me.GRID_ASIGNADOS.Rows(I).Cells(0).Value) = CLng(ITM_SELECCIONADO.Cells(0).Value) Then
                        Pasa = False
                    End If
                Next
            End If
            If Pasa Then
                ' Cells are copied by position, and sending later relies on cell 3 (SMS) and cell
                ' 4 (MOVIL) keeping this order.
                Me.GRID_ASIGNADOS.Rows.Add( _
                            ITM_SELECCIONADO.Cells(0).Value, _
                            ITM_SELECCIONADO.Cells(1).Value, _
                            ITM_SELECCIONADO.Cells(2).Value, _
                            ITM_SELECCIONADO.Cells(3).Value, _
                            ITM_SELECCIONADO.Cells(4).Value _
                            )
            Else
                Pasa = True
            End If
        Next
        ' Rerunning the search with the current filters rebuilds the left grid, which also drops
        ' the user's selection there.
        Call LLENAR_GRID_CLIENTES()
        Me.GRID_ASIGNADOS.Sort(Me.GRID_ASIGNADOS.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        Me.LBL_ASIGNADOS.Text = "Clientes asignados: " & CStr(Me.GRID_ASIGNADOS.Rows.Count)
    End Sub
    Private Sub CMD_DESASIGNAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_DESASIGNAR.Click
        If Me.GRID_ASIGNADOS.Rows.Count = 0 Then Exit Sub

        For Each ITM_SELECCIONADO As DataGridViewRow In Me.GRID_ASIGNADOS.SelectedRows
            ' Each selected row is removed by its current index.
            Me.GRID_ASIGNADOS.Rows.RemoveAt(ITM_SELECCIONADO.Index)
        Next
        Me.GRID_ASIGNADOS.Sort(Me.GRID_ASIGNADOS.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        Me.LBL_ASIGNADOS.Text = "Clientes asignados: " & CStr(Me.GRID_ASIGNADOS.Rows.Count)
    End Sub
    Private Sub TXT_MENSAJE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_MENSAJE.TextChanged
        ' The count is 160 minus the text length, and it goes negative past the limit. For
        ' example, 170 characters shows "Quedan -10 caracteres".
        LBL_CARACTERES.Text = "Quedan " & CStr(160 - Me.TXT_MENSAJE.Text.Length) & " caracteres"
    End Sub


#Region "CONFIGURACION PARAMETROS"
    Private Sub CMD_CONFIGURACION_Click(sender As System.Object, e As System.EventArgs) Handles CMD_CONFIGURACION.Click
        ' ShowDialog blocks this form until the configuration window closes.
        FRM_SMS_CONFIGURACION.ShowDialog()
    End Sub
#End Region


#Region "ENVIO SMS"
    Private Sub CMD_ENVIAR_Click(sender As System.Object, e As System.EventArgs) Handles CMD_ENVIAR.Click
        'ENVIAR SMS
        Dim SW_PUEDE_ENVIAR As Boolean
        Dim LNG_MOVILES_INFORMADOS As Long = 0
        ' Every validation and the send loop walk the assigned rows from 0 to this count minus
        ' one.
        Dim LNG_SELECCIONADOS As Long = Me.GRID_ASIGNADOS.Rows.Count
        SW_PUEDE_ENVIAR = True



        ' With zero credit, answering No ends the click with no message, because the send branch
        ' sits in the Else. A non-zero credit is not compared with the number of messages.
        If LNG_CREDITO = 0 Then
            If MsgBox("DEBE DISPONER DE CREDITOS SMS PARA REALIZAR UN ENVIO. ¿DESEA SOLICITAR CREDITO SMS AHORA?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Call CMD_SOLICITAR_Click(sender, e)
                Exit Sub
            End If
        Else
            If LNG_SELECCIONADOS = 0 Then
                MsgBox("DEBE SELECCIONAR LOS CLIENTES PARA HACER UN ENVIO SMS")
                Exit Sub
            End If

            If Me.TXT_MENSAJE.Text.Trim = "" Then
                MsgBox("DEBE RELLENAR EL MENSAJE QUE DESEE ENVIAR A SUS CLIENTES POR SMS")
                Me.TXT_MENSAJE.Focus()
                Exit Sub
            End If

            'DEBE EXISTIR POR LO MENOS UN CLIENTE CON EL MOVIL INFORMADO
            For I As Integer = 0 To LNG_SELECCIONADOS - 1
                ' Only rows whose SMS cell is true count as having a mobile to send to.
                If Me.GRID_ASIGNADOS.Rows(I).Cells(3).Value = True Then
                    LNG_MOVILES_INFORMADOS += 1
                End If
            Next
            If LNG_MOVILES_INFORMADOS = 0 Then
                MsgBox("NO HAY NINGUN CLIENTE SELECCIONADO CON EL TELÉFONO SMS INFORMADO")
                Exit Sub
            End If

            ' When only some rows are flagged, the user must confirm, and unflagged rows are then
            ' skipped.
            If LNG_MOVILES_INFORMADOS < LNG_SELECCIONADOS Then
                If MsgBox("HAY " & LNG_MOVILES_INFORMADOS & " CLIENTES QUE TIENEN EL CAMPO SMS INFORMADO DE UN TOTAL DE " & LNG_SELECCIONADOS & " CLIENTES DE LA PROMOCION. ¿DESEA CONTINUAR?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            'PROCEDEMOS A ENVIAR CON VALIDACION DE EXCEPCIONES
            Try
                ' The button stays disabled during the loop, because DoEvents could otherwise let
                ' it be clicked again. The bar maximum equals the flagged count, so the increments
                ' end exactly at the maximum.
                Me.CMD_ENVIAR.Enabled = False
                Me.PB_ENVIOS.Visible = True
                Me.PB_ENVIOS.Value = 0
                Me.PB_ENVIOS.Maximum = LNG_MOVILES_INFORMADOS



                For I As Integer = 0 To LNG_SELECCIONADOS - 1
                    If Me.GRID_ASIGNADOS.Rows(I).Cells(3).Value = True Then
                        Me.PB_ENVIOS.Value += 1
                        ' DoEvents lets the progress bar repaint between the synchronous sends.
                        System.Windows.Forms.Application.DoEvents()
                        ' Each flagged row's cell 4 (MOVIL) gets the trimmed message. An exception
                        ' from any send ends the loop, and the remaining rows are not sent.
                        Call ENVIAR_SMS(Me.GRID_ASIGNADOS.Rows(I).Cells(4).Value, Me.TXT_MENSAJE.Text.Trim, False)
                    End If
                Next


            Catch EX As Exception
                MsgBox("ERROR: " & EX.Message, MsgBoxStyle.Critical, "ERROR ENVIANDO LA PROMOCION")
            Finally
                ' The form's controls are restored and the credit is fetched again, whether the
                ' loop finished or failed.
                Me.PB_ENVIOS.Visible = False
                Me.CMD_ENVIAR.Enabled = True
                'REFRESCO EL CREDITO DISPONIBLE
                LNG_CREDITO = CONSULTAR_CREDITO()
            End Try
        End If
    End Sub
#End Region


    Private Sub CMD_SOLICITAR_Click(sender As System.Object, e As System.EventArgs) Handles CMD_SOLICITAR.Click
        ' The button is disabled while the email call runs and enabled again afterwards, so a
        ' second request cannot start in between.
        If MsgBox("SE VA A ENVIAR UNA SOLICITUD DE CREDITOS A CALLAVO. EN BREVE UN RESPONSABLE DEL AREA TECNICA DE SMS SE PONDRA EN CONTACTO CON USTED PARA TRAMITAR SU PETICION. ¿DESEA CONTINUAR?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Me.CMD_SOLICITAR.Enabled = False

            ' The Boolean result of ENVIAR_EMAIL alone chooses the success or failure message.
            If ENVIAR_EMAIL("CREDITOS@PROVEEDOR-SMS.EXAMPLE", "CREDITOS SMS", "", "", False) Then
                MsgBox("SU SOLICITUD HA SIDO TRAMITADA. GRACIAS")
            Else
                MsgBox("LA PETICION NO SE PUDO TRAMITAR. REVISE SU CONEXIÓN A INTERNET")
            End If

            Me.CMD_SOLICITAR.Enabled = True
        End If
    End Sub

End Class
