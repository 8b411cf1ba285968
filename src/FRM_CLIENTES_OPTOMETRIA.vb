Option Explicit On

''' <summary>
''' Modal dialog for one optometry record of a client. Ficha stores the mode and IDs, fills the
''' employee list, resets the fields, loads the row when editing, then blocks in ShowDialog. The
''' save and delete buttons write to TBL_CLIENTES_OPTOMETRIA through SQL_QUERY and close the form
''' only when the write succeeds.
''' </summary>
Public Class FRM_CLIENTES_OPTOMETRIA

    Dim SQL_FORM As String = ""
    ''' <summary>
    ''' Mode passed to Ficha: 1 edits the row LID_LOCAL and 2 creates a new row. GUARDAR and
    ''' CMD_ELIMINAR_Click both branch on it after the dialog is open.
    ''' </summary>
    Dim INT_ACCION As Integer
    ''' <summary>
    ''' ID of the optometry row. It stays 0 for a new record, because Ficha's optional argument
    ''' defaults to 0.
    ''' </summary>
    Dim LID_LOCAL As Long = 0
    ''' <summary>
    ''' Client the record belongs to. Only the INSERT in GUARDAR writes it; an edit keeps the row's
    ''' existing client.
    ''' </summary>
    Dim LID_CLIENTE As Long = 0
    Dim LID_FACTURA As Long = 0
    Dim LID_DEUDA As Long = 0

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing closes the modal form, which returns control to the ShowDialog call in Ficha.
        Me.Dispose()
    End Sub

    Private Sub FRM_CLIENTES_OPTOMETRIA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ASIGNAR_COLOR_FORM(Me)
    End Sub

    ''' <summary>
    ''' The fields must be set before LIMPIAR, CARGAR and ShowDialog, since the button handlers read
    ''' them once the dialog is open. The call does not return until the form is closed.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, ByVal ID_CLIENTE As Long, Optional ByVal LID As Long = 0)

        INT_ACCION = sACCION
        LID_LOCAL = LID
        LID_CLIENTE = ID_CLIENTE

        'CARGAMOS EMPLEADOS'
        CMB_EMPLEADO.Items.Clear()
        Dim I As Integer
        ' Items are the numbers 1 to N, where N is EMPLEADOS from the active control row. For
        ' example, 3 adds 1, 2 and 3. A value of 0 or less adds nothing, yet LIMPIAR still sets
        ' the text to "1".
        For I = 1 To LNG_SCALAR("SELECT EMPLEADOS FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "")
            CMB_EMPLEADO.Items.Add(I)
        Next

        ' Resetting first means that if no row matches or the load fails, the form shows defaults
        ' rather than leftover values.
        Call LIMPIAR()

        Select Case sACCION
            Case 1 'modificar
                Call CARGAR(LID_LOCAL)
            Case 2 'nuevo
                DTP_FECHA.Focus()
        End Select

        ' The dialog is modal, so Ficha returns only after one of the buttons disposes the form.
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Defaults for a new record: employee 1, today's date, the PROPIA option and empty text boxes.
    ''' The numbered markers match the page sections in CARGAR.
    ''' </summary>
    Private Sub LIMPIAR()
        '1
        CMB_EMPLEADO.Text = "1"
        DTP_FECHA.Value = Today
        TXT_ALTURA_UE.Text = ""
        TXT_ALTURA_UD.Text = ""
        '2
        RB_PROPIA.Checked = True
        '4
        TXT_EJE_OPTICA_UD.Text = ""
        TXT_CIL_OPTICA_UD.Text = ""
        TXT_ESFVLI_OPTICA_UD.Text = ""
        TXT_ESFVP_OPTICA_UD.Text = ""
        TXT_CENTROS_OPTICA_UD.Text = ""
        TXT_PRISMA_UD.Text = ""
        TXT_AV_UD.Text = ""
        '4
        TXT_EJE_OPTICA_UE.Text = ""
        TXT_CIL_OPTICA_UE.Text = ""
        TXT_ESFVLI_OPTICA_UE.Text = ""
        TXT_ESFVP_OPTICA_UE.Text = ""
        TXT_CENTROS_OPTICA_UE.Text = ""
        TXT_PRISMA_UE.Text = ""
        TXT_AV_UE.Text = ""
        '6
        TXT_OBSERVACIONES.Text = ""
    End Sub

    ''' <summary>
    ''' The query reads the field LID_LOCAL, not the LID parameter. Ficha passes LID_LOCAL, so both
    ''' hold the same value there.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)

        Dim Cn As OleDb.OleDbConnection
        Dim Cm As OleDb.OleDbCommand
        Dim Dr As OleDb.OleDbDataReader
        Dim sSQL As String = "SELECT * FROM TBL_CLIENTES_OPTOMETRIA WHERE ID = " & LID_LOCAL

        Cn = New OleDb.OleDbConnection(STR_CADENA_CONEXION)
        Try
            ' Starts as True, so the PROPIA option is the fallback when no row is read.
            Dim bPROPIA As Boolean = True
            Cn.Open()
            Cm = New OleDb.OleDbCommand(sSQL, Cn)
            Dr = Cm.ExecuteReader()
            ' Each matching row overwrites every control. If more than one row had the same ID,
            ' the last one read would be shown.
            While Dr.Read()
                'Datos
                ' ----- 1 pagina ----- '
                CMB_EMPLEADO.Text = STR_FORMATO(Dr.Item("EMPLEADO").ToString.Trim, 6, 2)
                ' A null date is skipped, which leaves the value LIMPIAR set, today's date.
                If Dr.Item("FECHA") IsNot DBNull.Value Then DTP_FECHA.Text = STR_FORMATO(Dr.Item("FECHA").ToString.Trim, 1, 2)

                TXT_ALTURA_UE.Text = STR_FORMATO(Dr.Item("ALTURA_UE").ToString.Trim, 6, 2)
                TXT_ALTURA_UD.Text = STR_FORMATO(Dr.Item("ALTURA_UD").ToString.Trim, 6, 2)

                ' ----- 2 pagina ----- '
                bPROPIA = Dr.Item("GR_PROPIA").ToString.Trim
                ' Radio buttons in one group clear each other, so checking one option is enough.
                ' When the first test fails, the ElseIf is always true.
                If bPROPIA = False Then
                    RB_AJENA.Checked = True
                ElseIf bPROPIA = True Then
                    RB_PROPIA.Checked = True
                End If

                ' ----- 4 pagina ----- '
                TXT_EJE_OPTICA_UD.Text = STR_FORMATO(Dr.Item("EJE_UD").ToString.Trim, 6, 2)
                TXT_CIL_OPTICA_UD.Text = STR_FORMATO(Dr.Item("CIL_UD").ToString.Trim, 6, 2)
                TXT_ESFVLI_OPTICA_UD.Text = STR_FORMATO(Dr.Item("ESFVLI_UD").ToString.Trim, 6, 2)
                TXT_ESFVP_OPTICA_UD.Text = STR_FORMATO(Dr.Item("ESFVP_UD").ToString.Trim, 6, 2)
                TXT_CENTROS_OPTICA_UD.Text = STR_FORMATO(Dr.Item("CENTROS_UD").ToString.Trim, 6, 2)
                TXT_PRISMA_UD.Text = STR_FORMATO(Dr.Item("PRISMA_UD").ToString.Trim, 6, 2)
                TXT_AV_UD.Text = STR_FORMATO(Dr.Item("AV_UD").ToString.Trim, 6, 2)

                TXT_EJE_OPTICA_UE.Text = STR_FORMATO(Dr.Item("EJE_UE").ToString.Trim, 6, 2)
                TXT_CIL_OPTICA_UE.Text = STR_FORMATO(Dr.Item("CIL_UE").ToString.Trim, 6, 2)
                TXT_ESFVLI_OPTICA_UE.Text = STR_FORMATO(Dr.Item("ESFVLI_UE").ToString.Trim, 6, 2)
                TXT_ESFVP_OPTICA_UE.Text = STR_FORMATO(Dr.Item("ESFVP_UE").ToString.Trim, 6, 2)
                TXT_CENTROS_OPTICA_UE.Text = STR_FORMATO(Dr.Item("CENTROS_UE").ToString.Trim, 6, 2)
                TXT_PRISMA_UE.Text = STR_FORMATO(Dr.Item("PRISMA_UE").ToString.Trim, 6, 2)
                TXT_AV_UE.Text = STR_FORMATO(Dr.Item("AV_UE").ToString.Trim, 6, 2)

                ' ----- 6 pagina ----- '
                TXT_OBSERVACIONES.Text = STR_FORMATO(Dr.Item("NOTAS").ToString.Trim, 6, 2)
            End While
            ' These are reached only when every read succeeds. On an exception, only the
            ' connection is disposed, in the Finally block.
            Dr.Close()
            Cm.Dispose()

        Catch ex As Exception
            ' Any failure shows one generic message. The dialog still opens, with whatever fields
            ' were loaded before the error.
            MsgBox("ERROR CARGANDO EL REGISTRO")
        Finally
            Cn.Dispose()
        End Try

    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' The form closes only on a successful save. On failure it stays open so the user can
        ' correct the data and try again.
        If GUARDAR() Then Me.Dispose()
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        ' A record that was never saved is just discarded, with no database write.
        Select Case INT_ACCION
            Case 2 'nuevo
                Me.Dispose()
                Exit Sub
            Case 1 'editar
                ' Both No and Cancel keep the record. The row is not removed: it is flagged with
                ' ELIMINADO = 1.
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
                    SQL_FORM = "UPDATE TBL_CLIENTES_OPTOMETRIA SET ELIMINADO = 1 " & _
                    " WHERE ID = " & LID_LOCAL
                    If SQL_QUERY(SQL_FORM) Then
                        Me.Dispose()
                    Else
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The only check is that an employee is given. The function returns True only when SQL_QUERY
    ''' reports success, which is what lets CMD_GUARDAR_Click close the form.
    ''' </summary>
    Private Function GUARDAR() As Boolean

        If CMB_EMPLEADO.Text = "" Then
            MsgBox("DEBE ESPECIFICAR UN EMPLEADO")
            CMB_EMPLEADO.Focus()
            Return False
        End If

        Select Case INT_ACCION
            Case 2 'anadir
                ' The column list and the values below must stay in the same order. There are 22
                ' of each: client, employee, date, two heights, the PROPIA flag, seven right-eye
                ' and seven left-eye values, notes and the deleted flag.
                SQL_FORM = " INSERT INTO TBL_CLIENTES_OPTOMETRIA (ID_CLIENTE, EMPLEADO, FECHA, ALTURA_UD, ALTURA_UE, GR_PROPIA,"
                SQL_FORM = SQL_FORM & " EJE_UD, CIL_UD, ESFVLI_UD, ESFVP_UD, CENTROS_UD, PRISMA_UD, AV_UD,"
                SQL_FORM = SQL_FORM & " EJE_UE, CIL_UE, ESFVLI_UE, ESFVP_UE, CENTROS_UE, PRISMA_UE, AV_UE,"
                SQL_FORM = SQL_FORM & " NOTAS, ELIMINADO) VALUES ("

                'datos del ficha     
                SQL_FORM = SQL_FORM & LID_CLIENTE & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(CMB_EMPLEADO.Text, 7) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(DTP_FECHA.Text, 1) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_ALTURA_UD.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_ALTURA_UE.Text, 6) & ","
                SQL_FORM = SQL_FORM & BOOL_FORMATO(RB_PROPIA.Checked) & ","
                '4
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_EJE_OPTICA_UD.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_CIL_OPTICA_UD.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_ESFVLI_OPTICA_UD.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_ESFVP_OPTICA_UD.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_CENTROS_OPTICA_UD.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_PRISMA_UD.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_AV_UD.Text, 6) & ","

                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_EJE_OPTICA_UE.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_CIL_OPTICA_UE.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_ESFVLI_OPTICA_UE.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_ESFVP_OPTICA_UE.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_CENTROS_OPTICA_UE.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_PRISMA_UE.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_AV_UE.Text, 6) & ","
                '6
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_OBSERVACIONES.Text, 6) & ",0)"

            ' The UPDATE leaves ID_CLIENTE and ELIMINADO untouched, so an edited record keeps its
            ' client and its deleted state.
            Case 1 ' editar
                SQL_FORM = "UPDATE TBL_CLIENTES_OPTOMETRIA SET"
                'datos del ficha
                SQL_FORM = SQL_FORM & " EMPLEADO = " & SQL_FORMATO(CMB_EMPLEADO.Text, 7) & ","
                SQL_FORM = SQL_FORM & " FECHA = " & SQL_FORMATO(DTP_FECHA.Text, 1) & ","
                SQL_FORM = SQL_FORM & " ALTURA_UD = " & SQL_FORMATO(TXT_ALTURA_UD.Text, 6) & ","
                SQL_FORM = SQL_FORM & " ALTURA_UE = " & SQL_FORMATO(TXT_ALTURA_UE.Text, 6) & ","
                SQL_FORM = SQL_FORM & " GR_PROPIA = " & BOOL_FORMATO(RB_PROPIA.Checked) & ","
                '4
                SQL_FORM = SQL_FORM & " EJE_UD = " & SQL_FORMATO(TXT_EJE_OPTICA_UD.Text, 6) & ","
                SQL_FORM = SQL_FORM & " CIL_UD = " & SQL_FORMATO(TXT_CIL_OPTICA_UD.Text, 6) & ","
                SQL_FORM = SQL_FORM & " ESFVLI_UD = " & SQL_FORMATO(TXT_ESFVLI_OPTICA_UD.Text, 6) & ","
                SQL_FORM = SQL_FORM & " ESFVP_UD = " & SQL_FORMATO(TXT_ESFVP_OPTICA_UD.Text, 6) & ","
                SQL_FORM = SQL_FORM & " CENTROS_UD = " & SQL_FORMATO(TXT_CENTROS_OPTICA_UD.Text, 6) & ","
                SQL_FORM = SQL_FORM & " PRISMA_UD = " & SQL_FORMATO(TXT_PRISMA_UD.Text, 6) & ","
                SQL_FORM = SQL_FORM & " AV_UD = " & SQL_FORMATO(TXT_AV_UD.Text, 6) & ","

                SQL_FORM = SQL_FORM & " EJE_UE = " & SQL_FORMATO(TXT_EJE_OPTICA_UE.Text, 6) & ","
                SQL_FORM = SQL_FORM & " CIL_UE = " & SQL_FORMATO(TXT_CIL_OPTICA_UE.Text, 6) & ","
                SQL_FORM = SQL_FORM & " ESFVLI_UE = " & SQL_FORMATO(TXT_ESFVLI_OPTICA_UE.Text, 6) & ","
                SQL_FORM = SQL_FORM & " ESFVP_UE = " & SQL_FORMATO(TXT_ESFVP_OPTICA_UE.Text, 6) & ","
                SQL_FORM = SQL_FORM & " CENTROS_UE = " & SQL_FORMATO(TXT_CENTROS_OPTICA_UE.Text, 6) & ","
                SQL_FORM = SQL_FORM & " PRISMA_UE = " & SQL_FORMATO(TXT_PRISMA_UE.Text, 6) & ","
                SQL_FORM = SQL_FORM & " AV_UE = " & SQL_FORMATO(TXT_AV_UE.Text, 6) & ","
                '6
                SQL_FORM = SQL_FORM & "NOTAS = " & SQL_FORMATO(TXT_OBSERVACIONES.Text, 6)

                ' Only the row loaded by Ficha is changed, since LID_LOCAL was set there before
                ' the dialog opened.
                SQL_FORM = SQL_FORM & " WHERE ID = " & LID_LOCAL
        End Select

        'ejecutar la consulta
        If SQL_QUERY(SQL_FORM) Then
            'coloco resultado ok
            Return True
        Else
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
            Return False
        End If

    End Function

    Private Sub CMD_IMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_IMPRIMIR.Click
        'ABRIMOS EL REPORT
        Dim filtro As String = "{CS_REPORT_OPTOMETRIAS.ID} = " & LID_LOCAL
        FRM_REPORTS.FICHA("CLIENTE OPTOMETRIA.RPT", filtro, True, False, 1, "", False)
    End Sub

End Class
