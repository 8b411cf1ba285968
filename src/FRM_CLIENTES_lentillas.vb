''' <summary>
''' A modal dialog for viewing, adding, editing or soft-deleting one contact-lens record in
''' TBL_CLIENTES_LENTILLAS for a given client. Callers open it through Ficha, which stores the mode,
''' record ID and client ID in fields, fills the employee list, clears the controls, loads the row
''' in edit mode and then blocks on ShowDialog. Saving sends the controls to GUARDAR, which builds
''' an INSERT (mode 2) or UPDATE (mode 1) as text in SQL_FORM and runs it through SQL_QUERY.
''' Deleting shares SQL_FORM and LID_LOCAL, and every successful path ends by disposing the form,
''' which returns control to the caller of Ficha.
''' </summary>
Public Class FRM_CLIENTES_lentillas

  ''' <summary>
  ''' Holds the statement most recently built by GUARDAR or by the delete handler. It is overwritten
  ''' before each use.
  ''' </summary>
  Dim SQL_FORM As String = ""
  ''' <summary>
  ''' Mode set by Ficha. 1 edits or deletes the existing record LID_LOCAL, and 2 adds a new record.
  ''' Any other value matches no case in GUARDAR, so SQL_FORM is sent as it already stands.
  ''' </summary>
  Dim INT_ACCION As Integer
  ''' <summary>
  ''' ID of the TBL_CLIENTES_LENTILLAS row. CARGAR, the UPDATE and the delete each use it in their
  ''' WHERE clause.
  ''' </summary>
  Dim LID_LOCAL As Long = 0
  ''' <summary>
  ''' Client ID, written only into the INSERT's ID_CLIENTE column.
  ''' </summary>
  Dim LID_CLIENTE As Long = 0
  Dim LID_FACTURA As Long = 0
  Dim LID_DEUDA As Long = 0

  Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
    Call Me.Dispose()
  End Sub

  Private Sub FRM_CLIENTES_lentillas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Call ASIGNAR_COLOR_FORM(Me)

  End Sub

  ''' <summary>
  ''' Entry point for this form. It must run before the form is shown because it sets the fields the
  ''' handlers depend on. LID defaults to 0, which fits mode 2 where no row exists yet.
  ''' </summary>
  Public Sub Ficha(ByVal sACCION As Integer, ByVal ID_CLIENTE As Long, Optional ByVal LID As Long = 0)
    INT_ACCION = sACCION
    LID_LOCAL = LID
    LID_CLIENTE = ID_CLIENTE

    CMB_EMPLEADO.Items.Clear()
    ' Offers employees as the numbers 1 to N, where N comes from the control table. For example, N
    ' = 3 gives items 1, 2 and 3. If N is 0 or less, the loop never runs and the list stays empty.
    ' The bound is evaluated once, before the loop starts.
    For N As Integer = 1 To LNG_SCALAR("SELECT EMPLEADOS FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "")

      CMB_EMPLEADO.Items.Add(N)

    Next

    ' Clearing runs before CARGAR so that a missing row or a failed load leaves blank fields. It
    ' also sets the defaults used in add mode.
    Call LIMPIAR()

    Select Case sACCION

      Case 1

        Call CARGAR(LID_LOCAL)

      Case 2 'ADD

        Call Me.DTP_FECHA.Focus()

    End Select

    ' Blocks until a handler calls Dispose. The Load event, and so the colouring, fires here after
    ' the controls already hold their values.
    Call Me.ShowDialog()

  End Sub

  Private Sub LIMPIAR()

    ' Matches the first combo item, so GUARDAR's empty-employee check passes unless the user
    ' clears the text.
    CMB_EMPLEADO.Text = "1"
    Me.DTP_FECHA.Value = Today
    Me.TXT_RADIO_UD.Text = ""
    Me.TXT_ESFERA_UD.Text = ""
    Me.TXT_CILINDRO_UD.Text = ""
    Me.TXT_EJE_UD.Text = ""
    Me.TXT_DIAMETRO_UD.Text = ""
    Me.TXT_ZOPTICA_UD.Text = ""
    Me.TXT_ADICION_UD.Text = ""
    Me.TXT_AV_UD.Text = ""
    Me.TXT_RADIO_UE.Text = ""
    Me.TXT_ESFERA_UE.Text = ""
    Me.TXT_CILINDRO_UE.Text = ""
    Me.TXT_EJE_UE.Text = ""
    Me.TXT_DIAMETRO_UE.Text = ""
    Me.TXT_ZOPTICA_UE.Text = ""
    Me.TXT_ADICION_UE.Text = ""
    Me.TXT_AV_UE.Text = ""

    ' GR_PROPIA is saved from RB_PROPIA.Checked, so choosing RB_AJENA stores False.
    Me.RB_PROPIA.Checked = True


    Me.TXT_MM1_UD.Text = ""
    Me.TXT_MM2_UD.Text = ""
    Me.TXT_EJEL_UD.Text = ""
    Me.TXT_DPT1_UD.Text = ""
    Me.TXT_DPT2_UD.Text = ""
    Me.TXT_MM1_UE.Text = ""
    Me.TXT_MM2_UE.Text = ""
    Me.TXT_EJEL_UE.Text = ""
    Me.TXT_DPT1_UE.Text = ""
    Me.TXT_DPT2_UE.Text = ""
    Me.TXT_OBSERVACIONES.Text = ""


  End Sub

  ''' <summary>
  ''' The query uses the field LID_LOCAL rather than the LID parameter. Ficha assigns both the same
  ''' value before calling.
  ''' </summary>
  Private Sub CARGAR(ByVal LID As Long)

    Dim tsTRUE As Boolean = True
    Dim tsSQL As String = "SELECT * FROM TBL_CLIENTES_LENTILLAS WHERE ID = " & LID_LOCAL
    Dim tsCnn As New OleDb.OleDbConnection(STR_CADENA_CONEXION)

    Try
      tsCnn.Open()

      Dim tsCmd As New OleDb.OleDbCommand(tsSQL, tsCnn)
      Dim tsDtR As OleDb.OleDbDataReader

      tsDtR = tsCmd.ExecuteReader

      ' When no row matches, the loop body never runs and the cleared values stay. When several
      ' rows match, the last one read wins.
      Do While tsDtR.Read

        Me.CMB_EMPLEADO.Text = STR_FORMATO(tsDtR("EMPLEADO").ToString.Trim, 6, 2)

        ' A null FECHA keeps the Today value set by LIMPIAR.
        If Not tsDtR("FECHA") Is DBNull.Value Then Me.DTP_FECHA.Text = STR_FORMATO(tsDtR("FECHA").ToString.Trim, 1, 2)


        Me.TXT_RADIO_UD.Text = STR_FORMATO(tsDtR("RADIO_UD").ToString.Trim, 6, 2)
        Me.TXT_ESFERA_UD.Text = STR_FORMATO(tsDtR("ESFERA_UD").ToString.Trim, 6, 2)
        Me.TXT_CILINDRO_UD.Text = STR_FORMATO(tsDtR("CILINDRO_UD").ToString.Trim, 6, 2)
        Me.TXT_EJE_UD.Text = STR_FORMATO(tsDtR("EJE_UD").ToString.Trim, 6, 2)
        Me.TXT_DIAMETRO_UD.Text = STR_FORMATO(tsDtR("DIAMETRO_UD").ToString.Trim, 6, 2)
        Me.TXT_ZOPTICA_UD.Text = STR_FORMATO(tsDtR("ZOPTICA_UD").ToString.Trim, 6, 2)
        Me.TXT_ADICION_UD.Text = STR_FORMATO(tsDtR("ADICION_UD").ToString.Trim, 6, 2)
        Me.TXT_AV_UD.Text = STR_FORMATO(tsDtR("AV_UD").ToString.Trim, 6, 2)


        Me.TXT_RADIO_UE.Text = STR_FORMATO(tsDtR("RADIO_UE").ToString.Trim, 6, 2)
        Me.TXT_ESFERA_UE.Text = STR_FORMATO(tsDtR("ESFERA_UE").ToString.Trim, 6, 2)
        Me.TXT_CILINDRO_UE.Text = STR_FORMATO(tsDtR("CILINDRO_UE").ToString.Trim, 6, 2)
        Me.TXT_EJE_UE.Text = STR_FORMATO(tsDtR("EJE_UE").ToString.Trim, 6, 2)
        Me.TXT_DIAMETRO_UE.Text = STR_FORMATO(tsDtR("DIAMETRO_UE").ToString.Trim, 6, 2)
        Me.TXT_ZOPTICA_UE.Text = STR_FORMATO(tsDtR("ZOPTICA_UE").ToString.Trim, 6, 2)
        Me.TXT_ADICION_UE.Text = STR_FORMATO(tsDtR("ADICION_UE").ToString.Trim, 6, 2)
        Me.TXT_AV_UE.Text = STR_FORMATO(tsDtR("AV_UE").ToString.Trim, 6, 2)

        ' The column text is converted to Boolean implicitly. Text such as True, False, -1 or 0
        ' converts. Text that cannot convert throws, which ends loading at this point and shows
        ' the Catch message.
        Dim blEsPropia As Boolean = tsDtR("GR_PROPIA").ToString.Trim

        ' tsTRUE is True, so the second case matches a True value.
        Select Case blEsPropia

          Case False

            Me.RB_AJENA.Checked = True

          Case tsTRUE

            Me.RB_PROPIA.Checked = True

        End Select

        Me.TXT_MM1_UD.Text = STR_FORMATO(tsDtR("MM1_UD").ToString.Trim, 6, 2)
        Me.TXT_MM2_UD.Text = STR_FORMATO(tsDtR("MM2_UD").ToString.Trim, 6, 2)
        Me.TXT_EJEL_UD.Text = STR_FORMATO(tsDtR("EJEL_UD").ToString.Trim, 6, 2)
        Me.TXT_DPT1_UD.Text = STR_FORMATO(tsDtR("DPT1_UD").ToString.Trim, 6, 2)
        Me.TXT_DPT2_UD.Text = STR_FORMATO(tsDtR("DPT2_UD").ToString.Trim, 6, 2)
        Me.TXT_MM1_UE.Text = STR_FORMATO(tsDtR("MM1_UE").ToString.Trim, 6, 2)
        Me.TXT_MM2_UE.Text = STR_FORMATO(tsDtR("MM2_UE").ToString.Trim, 6, 2)
        Me.TXT_EJEL_UE.Text = STR_FORMATO(tsDtR("EJEL_UE").ToString.Trim, 6, 2)
        Me.TXT_DPT1_UE.Text = STR_FORMATO(tsDtR("DPT1_UE").ToString.Trim, 6, 2)
        Me.TXT_DPT2_UE.Text = STR_FORMATO(tsDtR("DPT2_UE").ToString.Trim, 6, 2)


        Me.TXT_OBSERVACIONES.Text = STR_FORMATO(tsDtR("NOTAS").ToString.Trim, 6, 2)


      Loop

      ' These run only on the success path. The connection is disposed in Finally whether or not
      ' an error occurs.
      tsDtR.Close()
      tsCmd.Dispose()

    Catch ex As Exception
      ' Any failure is reduced to this message. The dialog still opens, holding whatever fields
      ' were filled before the error.
      Call MsgBox("ERROR CARGANDO EL REGISTRO")
    Finally

      tsCnn.Dispose()

    End Try


  End Sub


  Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
    ' The dialog closes only on a successful save. On failure GUARDAR has already shown a message,
    ' and the form stays open for correction.
    If GUARDAR() Then
      'EXITO GUARDANDO
      Call Me.Dispose()

    Else
      'ERROR GUARDANDO
    End If
  End Sub

  Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
    Select Case INT_ACCION
      ' In add mode nothing is stored yet, so this button just discards the form.
      Case 2
        Call Me.Dispose()
        Exit Sub


      Case 1
        ' Only Yes acts. No and Cancel leave the form open and unchanged.
        Dim tsRtn As Long = MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL)

        Select Case tsRtn

          Case MsgBoxResult.Yes

            ' Marks the row as deleted instead of removing it. New rows are inserted with
            ' ELIMINADO 0.
            SQL_FORM = "UPDATE TBL_CLIENTES_LENTILLAS SET ELIMINADO = 1  WHERE ID = " & LID_LOCAL

            If SQL_QUERY(SQL_FORM) Then

              Call Me.Dispose()

            Else

              MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
            End If
        End Select
    End Select
  End Sub

  Private Function GUARDAR() As Boolean

    ' A non-empty employee is the only field checked before building the SQL.
    If CMB_EMPLEADO.Text = "" Then
      MsgBox("DEBE ESPECIFICAR UN EMPLEADO")
      Call CMB_EMPLEADO.Focus()
      Return False
    End If


    Select Case INT_ACCION
      Case 2 ' ADD

        ' The 32 listed columns must line up one-to-one with the 32 values appended below. For
        ' example, the 6th column, GR_PROPIA, takes the 6th value,
        ' BOOL_FORMATO(RB_PROPIA.Checked).
        SQL_FORM = " INSERT INTO TBL_CLIENTES_LENTILLAS (ID_CLIENTE, EMPLEADO, FECHA, DIAMETRO_UD, DIAMETRO_UE, GR_PROPIA,"
        SQL_FORM &= " RADIO_UD, ESFERA_UD, CILINDRO_UD, EJE_UD, ZOPTICA_UD, ADICION_UD, AV_UD,"
        SQL_FORM &= " RADIO_UE, ESFERA_UE, CILINDRO_UE, EJE_UE, ZOPTICA_UE, ADICION_UE, AV_UE,"
        SQL_FORM &= " MM1_UD, MM2_UD, EJEL_UD, DPT1_UD, DPT2_UD,  MM1_UE, MM2_UE, EJEL_UE, DPT1_UE, DPT2_UE,"
        SQL_FORM &= " NOTAS, ELIMINADO) VALUES ("

        SQL_FORM &= LID_CLIENTE & ","

        ' The employee uses format code 7, the date uses code 1 and every other field uses code 6.
        ' Keep the same code when moving a field between the INSERT and the UPDATE.
        SQL_FORM &= SQL_FORMATO(CMB_EMPLEADO.Text, 7) & ","
        SQL_FORM &= SQL_FORMATO(Me.DTP_FECHA.Text, 1) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_DIAMETRO_UD.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_DIAMETRO_UE.Text, 6) & ","
        SQL_FORM &= BOOL_FORMATO(Me.RB_PROPIA.Checked) & ","

        SQL_FORM &= SQL_FORMATO(Me.TXT_RADIO_UD.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_ESFERA_UD.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_CILINDRO_UD.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_EJE_UD.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_ZOPTICA_UD.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_ADICION_UD.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_AV_UD.Text, 6) & ","

        SQL_FORM &= SQL_FORMATO(Me.TXT_RADIO_UE.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_ESFERA_UE.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_CILINDRO_UE.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_EJE_UE.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_ZOPTICA_UE.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_ADICION_UE.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_AV_UE.Text, 6) & ","

        SQL_FORM &= SQL_FORMATO(Me.TXT_MM1_UD.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_MM2_UD.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_EJEL_UD.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_DPT1_UD.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_DPT2_UD.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_MM1_UE.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_MM2_UE.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_EJEL_UE.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_DPT1_UE.Text, 6) & ","
        SQL_FORM &= SQL_FORMATO(Me.TXT_DPT2_UE.Text, 6) & ","


        SQL_FORM &= SQL_FORMATO(Me.TXT_OBSERVACIONES.Text, 6) & ","
        ' Closes the VALUES list. A new record always starts with ELIMINADO 0.
        SQL_FORM &= "0)"


      Case 1 'UPDATE
        ' The UPDATE sets neither ID_CLIENTE nor ELIMINADO, so editing keeps the client link and
        ' the deletion flag.
        SQL_FORM = "UPDATE TBL_CLIENTES_LENTILLAS SET"


        SQL_FORM &= " EMPLEADO = " & SQL_FORMATO(CMB_EMPLEADO.Text, 7) & ","
        SQL_FORM &= " FECHA = " & SQL_FORMATO(Me.DTP_FECHA.Text, 1) & ","
        SQL_FORM &= " DIAMETRO_UD = " & SQL_FORMATO(Me.TXT_DIAMETRO_UD.Text, 6) & ","
        SQL_FORM &= " DIAMETRO_UE = " & SQL_FORMATO(Me.TXT_DIAMETRO_UE.Text, 6) & ","
        SQL_FORM &= " GR_PROPIA = " & BOOL_FORMATO(Me.RB_PROPIA.Checked) & ","

        SQL_FORM &= " RADIO_UD = " & SQL_FORMATO(Me.TXT_RADIO_UD.Text, 6) & ","
        SQL_FORM &= " ESFERA_UD = " & SQL_FORMATO(Me.TXT_ESFERA_UD.Text, 6) & ","
        SQL_FORM &= " CILINDRO_UD = " & SQL_FORMATO(Me.TXT_CILINDRO_UD.Text, 6) & ","
        SQL_FORM &= " EJE_UD = " & SQL_FORMATO(Me.TXT_EJE_UD.Text, 6) & ","
        SQL_FORM &= " ZOPTICA_UD = " & SQL_FORMATO(Me.TXT_ZOPTICA_UD.Text, 6) & ","
        SQL_FORM &= " ADICION_UD = " & SQL_FORMATO(Me.TXT_ADICION_UD.Text, 6) & ","
        SQL_FORM &= " AV_UD = " & SQL_FORMATO(Me.TXT_AV_UD.Text, 6) & ","

        SQL_FORM &= " RADIO_UE = " & SQL_FORMATO(Me.TXT_RADIO_UE.Text, 6) & ","
        SQL_FORM &= " ESFERA_UE = " & SQL_FORMATO(Me.TXT_ESFERA_UE.Text, 6) & ","
        SQL_FORM &= " CILINDRO_UE = " & SQL_FORMATO(Me.TXT_CILINDRO_UE.Text, 6) & ","
        SQL_FORM &= " EJE_UE = " & SQL_FORMATO(Me.TXT_EJE_UE.Text, 6) & ","
        SQL_FORM &= " ZOPTICA_UE = " & SQL_FORMATO(Me.TXT_ZOPTICA_UE.Text, 6) & ","
        SQL_FORM &= " ADICION_UE = " & SQL_FORMATO(Me.TXT_ADICION_UE.Text, 6) & ","
        SQL_FORM &= " AV_UE = " & SQL_FORMATO(Me.TXT_AV_UE.Text, 6) & ","

        SQL_FORM &= " MM1_UD = " & SQL_FORMATO(Me.TXT_MM1_UD.Text, 6) & ","
        SQL_FORM &= " MM2_UD = " & SQL_FORMATO(Me.TXT_MM2_UD.Text, 6) & ","
        SQL_FORM &= " EJEL_UD = " & SQL_FORMATO(Me.TXT_EJEL_UD.Text, 6) & ","
        SQL_FORM &= " DPT1_UD = " & SQL_FORMATO(Me.TXT_DPT1_UD.Text, 6) & ","
        SQL_FORM &= " DPT2_UD = " & SQL_FORMATO(Me.TXT_DPT2_UD.Text, 6) & ","

        SQL_FORM &= " MM1_UE = " & SQL_FORMATO(Me.TXT_MM1_UE.Text, 6) & ","
        SQL_FORM &= " MM2_UE = " & SQL_FORMATO(Me.TXT_MM2_UE.Text, 6) & ","
        SQL_FORM &= " EJEL_UE = " & SQL_FORMATO(Me.TXT_EJEL_UE.Text, 6) & ","
        SQL_FORM &= " DPT1_UE = " & SQL_FORMATO(Me.TXT_DPT1_UE.Text, 6) & ","
        SQL_FORM &= " DPT2_UE = " & SQL_FORMATO(Me.TXT_DPT2_UE.Text, 6) & ","

        ' This is the last assignment, so it has no trailing comma before the WHERE clause.
        SQL_FORM &= " NOTAS = " & SQL_FORMATO(Me.TXT_OBSERVACIONES.Text, 6)


        SQL_FORM &= " WHERE ID = " & LID_LOCAL
    End Select


    ' SQL_QUERY's Boolean result decides whether the caller closes the form.
    If SQL_QUERY(SQL_FORM) Then
      Return True

    Else

      MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
      Return False

    End If

  End Function

End Class
