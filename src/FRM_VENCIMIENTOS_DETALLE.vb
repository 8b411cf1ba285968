'=====================================================================================================
'=                  DESCRIPCION PANTALLA DE ALTA Y EDICION Vencimientos
'=====================================================================================================

'VARIABLES LOCALES DEL FORMULARIO
'================================
' INT_ACCION : 1 EDICION Vencimientos
'              2 NUEVO ALTA Vencimientos

'** LID_LOCAL  : ID PARA EDITAR O CONSULTAR Vencimientos
'** SQL_FORM : PRE-SENTENCIA SQL DE USO EN EL FORMULARIO

Imports System.Data.OleDb
''' <summary>
''' Creates or edits one due-payment record and shows it in a modal form, with a header, a grid of
''' lines, and totals for tax base, VAT and overall amount. Ficha sets the mode and record ID, loads
''' the VAT column and supplier combo, and clears the form. In edit mode it then loads the header,
''' its lines and its totals from the database before showing the dialog. While the user edits, grid
''' events work out each line's amount from its price and VAT rate and recompute the totals. Saving
''' runs VALIDAR_CONTROLES and then GUARDAR, which writes the header first, then the totals, then
''' the lines. In edit mode GUARDAR also flags as deleted any stored line no longer in the grid.
''' </summary>
Public Class FRM_VENCIMIENTOS_DETALLE
    ''' <summary>
    ''' GUARDAR and CMD_ELIMINAR branch on this value. GUARDAR switches it to 1 when a new header
    ''' was saved but a line insert failed.
    ''' </summary>
    Dim INT_ACCION As Integer
    ''' <summary>
    ''' In new mode GUARDAR replaces it with the value from OBTENER_ID before inserting the header.
    ''' That value is then the key for the totals and lines, and the print filter still reads it
    ''' after the form is disposed.
    ''' </summary>
    Dim LID_LOCAL As Long = 0
    ''' <summary>
    ''' Shared scratch text that every method overwrites. Calls nest (CARGAR calls CARGAR_LINEAS,
    ''' which calls CARGAR_TOTALES), so each method builds its statement just before creating its
    ''' command and never relies on the value afterwards.
    ''' </summary>
    Dim SQL_FORM As String = ""

    ''' <summary>
    ''' GRID_LINEAS_RowsAdded checks this flag, so rows added in code while loading are not
    ''' overwritten with the default price, VAT and amount.
    ''' </summary>
    Dim BLN_CARGAR_LINEAS As Boolean = False 'detecta si el sistema esta mtiendo lineas o no
    '-----------------------------------------------------------

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Closes the form without saving anything.
        Me.Dispose()
    End Sub

    '=====================================================================================================================
    '=
    '= OPERACIONES SOBRE EL FORMULARIO
    '=
    '=====================================================================================================================
    Private Sub FRM_VENCIMIENTOS_DETALLE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-----------------------------------------------------------------
        'ESTABLECIMIENTO DEL LOOK AND FEEL DEL FORMULARIO
        '-----------------------------------------------------------------
        Call ASIGNAR_COLOR_FORM(Me)

    End Sub
    ''' <summary>
    ''' Single entry point for the form: it must run before the dialog appears. The combos are
    ''' filled before the record is loaded, so the supplier value and the VAT descriptions of loaded
    ''' lines can match the items in the lists.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)
        '----------------------------------------------------------------------------------------------------
        'ESTA FUNCION SE UTILIZA PARA ASIGNAR AL FORMULARIO SU FUNCION: ACCION PUEDE SER
        'EDICION O ALTA DE UN REGISTRO NUEVO
        'PARAMETROS DE ENTRADA
        'ACCION = VARIABLE NUMERICA PARA SABER SI EL FORMULARIO SE ACTIVA EN MODO ALTA O EDICION
        'LID = VARIABLE DE VALOR NUMERICO QUE CONTIENE EL VALOR DEL REGISTRO A EDITAR O BORRAR
        '======================================================================================================
        INT_ACCION = sACCION
        ' LID is only meaningful in edit mode. In new mode it stays 0 until GUARDAR assigns an ID.
        LID_LOCAL = LID
        '---------------------------------------------------------------------------------------------------
        'CARGAMOS LOS COMBOS
        '--------------------------------------------------------------------------------------------------
        CARGAR_COMBOS()
        ' Runs in both modes. In edit mode CARGAR overwrites these defaults with only the non-null
        ' fields, so a null date keeps its default.
        LIMPIAR()

        ' Mode values other than 1 and 2 load nothing and set no focus, but the dialog still
        ' opens.
        Select Case sACCION
            '=================================================================
            'VENCIMIENTOS DE EDICION
            '================================================================
            Case 1
                ' Loads the header, lines and totals. The totals shown end up recalculated from
                ' the grid, not taken from the stored row.
                Call CARGAR(LID_LOCAL)

                '=================================================================
                'SI ES UNA VENCIMIENTOS NUEVO PONER EL FOOCUS EN EL NOMBRE
                '================================================================
            Case 2
                ' Asks for focus before the form is visible.
                TXT_NUMERO.Focus()

        End Select

        ' Modal: the caller is blocked until GUARDAR, CMD_ELIMINAR or CMD_SALIR disposes the form.
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' Resets every editable control to its new-record default. Ficha calls it in both modes before
    ''' any loading.
    ''' </summary>
    Private Sub LIMPIAR()
        '----------------------------------------------------------------------------------------------------
        ' BORRAMOS LOS DATOS DEL FORMULARIO
        '----------------------------------------------------------------------------------------------------
        TXT_NUMERO.Text = ""
        ' The entry date defaults to today and the time to now.
        DTP_FECHA.Value = Today
        DTP_HORA.Value = Now
        ' The due date defaults to 15 days after today.
        DTP_FECHA_VTO.Value = DateAdd(DateInterval.Day, 15, Today)
        ' SelectedValue 0 plus empty text leaves no supplier chosen. VALIDAR_CONTROLES rejects a
        ' save while COMBO_FORMATO still yields 0.
        CMB_PROVEEDOR.SelectedValue = 0
        CMB_PROVEEDOR.Text = ""
        CHK_PAGADO.Checked = False

        ' Clearing the rows removes any lines left over from a previous record.
        GRID_LINEAS.Rows.Clear()

        ' Empty totals remain until CALCULAR_TOTALES or CARGAR_TOTALES fills them.
        LIMPIAR_TOTALES()
    End Sub
    '---------------------------------------------------------------------------------------------------------
    ' BORRA LOS TOTALES DEL FORMULARIO
    '--------------------------------------------------------------------------------------------------------
    Private Sub LIMPIAR_TOTALES()
        ' Empty text, not zero, is the cleared state for all three totals.
        TXT_BASE_IMP.Text = ""
        TXT_IVA.Text = ""
        TXT_TOTAL.Text = ""
    End Sub
    ''' <summary>
    ''' Fills the two lookup lists the form needs: VAT descriptions for the grid column and active
    ''' suppliers for the combo.
    ''' </summary>
    Private Sub CARGAR_COMBOS()
        ' Ordered by rate value, so the VAT dropdown lists rates from low to high.
        SQL_FORM = "SELECT * FROM TBL_AUX_TIPO_IVA ORDER BY VALOR"
        '---------------------------------------------------------------------
        Dim SQL_COM As OleDbCommand
        ' This connection is opened and disposed by hand, without a Try block, unlike the loaders
        ' below.
        Dim SQL_CON As New OleDbConnection(STR_CADENA_CONEXION)

        SQL_CON.Open()
        SQL_COM = New OleDbCommand(SQL_FORM, SQL_CON)
        Dim SQL_REG As OleDbDataReader
        ' Only the description is added to the column. The VAT ID is looked up again by
        ' description when lines are saved, and the rate when amounts are worked out.
        SQL_REG = SQL_COM.ExecuteReader

        ' Each row adds its description to the Iva column's items; that column is the one the grid
        ' code reads as index 3, "iva".
        While SQL_REG.Read()
            Me.Iva.Items.Add(SQL_REG("DESCRIPCION").ToString)
        End While

        ' The reader is closed before the command and connection are disposed, in reverse order of
        ' creation.
        SQL_REG.Close()
        SQL_COM.Dispose()
        ' Only suppliers not flagged as deleted are offered. Each item displays RAZON_SOCIAL and
        ' has ID as its value.
        SQL_CON.Dispose()
        '------------------------------------------------------------------------------------------
        'PROVEEDORES
        '-----------------------------------------------------------------------------------------
        LLENAR_COMBO(CMB_PROVEEDOR, "SELECT * FROM TBL_PROVEEDORES WHERE ELIMINADO = 0 ORDER BY RAZON_SOCIAL", "RAZON_SOCIAL", "ID")
    End Sub
    ''' <summary>
    ''' Loads one header row into the controls and then chains into the line and total loaders. A
    ''' failure anywhere in the chain that those loaders do not catch ends in the generic message
    ''' here.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)
        '------------------------------------------------------------------------------------------------------------
        'CARGAMOS EL REGISTRS DEL FILTRO
        '------------------------------------------------------------------------------------------------------------
        SQL_FORM = "SELECT * FROM TBL_VENCIMIENTOS_CABECERAS WHERE ID = " & LID
        '--------------------------------------------------------------------------
        Dim SQL_CON As New OleDbConnection(STR_CADENA_CONEXION)
        ' The Finally block disposes the connection whether the load succeeds or throws.
        Try
            SQL_CON.Open()
            Dim SQL_COM As New OleDbCommand(SQL_FORM, SQL_CON)
            Dim SQL_REG As OleDbDataReader
            ' ID is the key, so at most one row is expected. If no row matches, the form stays in
            ' its cleared state.
            SQL_REG = SQL_COM.ExecuteReader

            While SQL_REG.Read()
                ' STR_FORMATO takes two codes that select how each field is formatted; this code
                ' passes the same first code for both dates and a different one for the time.
                TXT_NUMERO.Text = STR_FORMATO(SQL_REG("NUMERO").ToString.Trim, 6, 2)
                ' Each date or time is written only when the column is not null, so a null keeps
                ' the default set by LIMPIAR.
                If SQL_REG("FECHA") IsNot System.DBNull.Value Then DTP_FECHA.Text = STR_FORMATO(SQL_REG("FECHA").ToString, 1, 2)
                If SQL_REG("HORA") IsNot System.DBNull.Value Then DTP_HORA.Text = STR_FORMATO(SQL_REG("HORA").ToString, 5, 2)
                If SQL_REG("FECHA_VTO") IsNot System.DBNull.Value Then DTP_FECHA_VTO.Text = STR_FORMATO(SQL_REG("FECHA_VTO").ToString, 1, 2)
                ' The supplier ID goes through LNG_FILTRO before being selected in the combo.
                CMB_PROVEEDOR.SelectedValue = LNG_FILTRO(SQL_REG("PROVEEDOR").ToString.Trim)
                ' The string form of the stored value is converted to Boolean when it is assigned.
                CHK_PAGADO.Checked = SQL_REG("PAGADO").ToString.Trim()

                ' The lines are loaded while the header reader is still open, using a second
                ' connection of their own.
                CARGAR_LINEAS(LID)
            End While
            SQL_REG.Close()
            SQL_COM.Dispose()
        Catch ex As Exception
            MsgBox("ERROR CARGANDO LOS DATOS", MsgBoxStyle.Exclamation)
        Finally
            SQL_CON.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Refills the grid with the active lines of one header. Column 0 receives the line's database
    ''' ID, which GUARDAR uses in edit mode to tell existing lines from new ones.
    ''' </summary>
    Private Sub CARGAR_LINEAS(ByVal LID As Long)
        '-----------------------------------------------------------------------------------------------------------------------
        ' BUSCAMOS LAS LINEAS DEL VENCIMIENTO
        '-----------------------------------------------------------------------------------------------------------------------
        Dim SQL_CON As New OleDbConnection(STR_CADENA_CONEXION)
        Try
            SQL_CON.Open()
            ' The LEFT JOIN keeps lines whose VAT ID has no matching rate; for those lines
            ' DESC_IVA comes back null and the VAT cell is left empty.
            SQL_FORM = "SELECT A.*, B.DESCRIPCION AS DESC_IVA FROM TBL_VENCIMIENTOS_LINEAS A "
            SQL_FORM &= " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.IVA = B.ID "
            ' Lines flagged ELIMINADO = 1 by an earlier edit save are excluded.
            SQL_FORM &= " WHERE(A.ELIMINADO = 0 AND A.ID_VENCIMIENTO = " & LID & ")"
            Dim SQL_COM As New OleDbCommand(SQL_FORM, SQL_CON)
            Dim SQL_REG As OleDbDataReader
            SQL_REG = SQL_COM.ExecuteReader
            ' Rows are cleared here too, so calling this method again does not duplicate lines.
            GRID_LINEAS.Rows.Clear()

            ' The flag is raised before any row is added, so GRID_LINEAS_RowsAdded leaves the
            ' loaded values alone.
            BLN_CARGAR_LINEAS = True
            While SQL_REG.Read()
                ' The cell order must match the grid columns used elsewhere: 0 ID, 1 description,
                ' 2 price, 3 VAT description, 4 amount including VAT.
                GRID_LINEAS.Rows.Add(
                    STR_FORMATO(SQL_REG("ID").ToString, 7, 2),
                    STR_FORMATO(SQL_REG("DESCRIPCION").ToString, 6, 2),
                    STR_FORMATO(SQL_REG("PRECIO").ToString, 3, 2),
                    SQL_REG("DESC_IVA").ToString,
                    STR_FORMATO(SQL_REG("PRECIO_IVA").ToString, 3, 2))
            End While

            SQL_REG.Close()
            SQL_COM.Dispose()
            ' The flag is lowered in both the success and error paths, so later user-added rows
            ' still get their defaults.
            BLN_CARGAR_LINEAS = False
            ' Totals load only after the rows are in the grid, because CARGAR_TOTALES ends by
            ' recalculating from those rows.
            CARGAR_TOTALES(LID)
        Catch ex As Exception
            BLN_CARGAR_LINEAS = False
            MsgBox("ERROR CARGANDO LAS LINEAS DEL REGISTRO: " & LID, MsgBoxStyle.Exclamation)

        Finally
            SQL_CON.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the stored totals for the header and then calls CALCULAR_TOTALES. The text boxes
    ''' therefore end up holding totals recalculated from the grid rows, and the stored figures show
    ''' only if no rows exist.
    ''' </summary>
    Private Sub CARGAR_TOTALES(ByVal LID As Long)
        '----------------------------------------------------------------------------------------------------------------------
        'CARGAMOS LOS TOTALES DE LA VENCIMIENTO
        '----------------------------------------------------------------------------------------------------------------------
        SQL_FORM = "SELECT * FROM TBL_VENCIMIENTOS_TOTALES WHERE ID_VENCIMIENTO = " & LID
        '--------------------------------------------------------------------------
        Dim SQL_CON As New OleDbConnection(STR_CADENA_CONEXION)
        ' The Finally block disposes the connection on both success and error.
        Try
            SQL_CON.Open()
            Dim SQL_COM As New OleDbCommand(SQL_FORM, SQL_CON)
            Dim SQL_REG As OleDbDataReader
            SQL_REG = SQL_COM.ExecuteReader

            While SQL_REG.Read()
                TXT_BASE_IMP.Text = STR_FORMATO(SQL_REG("BASE_IMP").ToString, 3, 2)
                TXT_IVA.Text = STR_FORMATO(SQL_REG("IVA").ToString, 3, 2)
                TXT_TOTAL.Text = STR_FORMATO(SQL_REG("TOTAL").ToString, 3, 2)
            End While
            SQL_REG.Close()
            SQL_COM.Dispose()

            ' Recalculation overwrites the three values just read, unless the grid has no rows at
            ' all.
            CALCULAR_TOTALES()
        Catch ex As Exception
            MsgBox("ERROR CARGANDO EL REGISTRO: " & LID_LOCAL, MsgBoxStyle.Exclamation)
        Finally
            SQL_CON.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Nothing is written when validation fails; VALIDAR_CONTROLES has already shown the reason and
    ''' moved focus.
    ''' </summary>
    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        '-----------------------------------------------------------------------------------------------------------------------
        ' VALIDAR LOS CONTROLES, SI SON CORRECTOS SE PUEDE GUARDAR
        '-----------------------------------------------------------------------------------------------------------------------
        If VALIDAR_CONTROLES() = True Then GUARDAR()
    End Sub

    ''' <summary>
    ''' In new mode nothing is stored yet, so the form just closes. In edit mode the header is only
    ''' flagged as deleted, never removed.
    ''' </summary>
    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Select Case INT_ACCION
            Case 2
                Me.Dispose()
            Case 1   'EDICION
                '------------------------------------------------------------------------------------------------------------------
                'PREGUNTAMOS SI DE VERAS QUEREMOS BORRAR EL REGISTRO
                '------------------------------------------------------------------------------------------------------------------ 
                If MsgBox("SE VA A ELIMINAR EL VENCIMIENTO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
                    '----------------------------------------------------------------------------------------------------------------
                    'ELIMINACION LOGICA DEL REGISTRO
                    '----------------------------------------------------------------------------------------------------------------
                    SQL_FORM = "UPDATE TBL_VENCIMIENTOS_CABECERAS SET ELIMINADO = 1  WHERE ID = " & LID_LOCAL
                    ' The form closes only when SQL_QUERY reports success. Otherwise it stays open
                    ' on the same record.
                    If SQL_QUERY(SQL_FORM) = True Then
                        Me.Dispose()
                    Else
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Writes the header, then the totals, then the lines, stopping at the first statement that
    ''' SQL_QUERY reports as failed. Steps that already ran stay stored. The form is disposed only
    ''' when every step succeeds, which CMD_IMPRIMIR relies on.
    ''' </summary>
    Private Sub GUARDAR()
        '===========================================================
        'ARCHIVAR LOS DATOS DE LAS cabeceras DE LOS VENCIMIENTOS
        '==========================================================
        Select Case INT_ACCION
            '=================================================================
            'VENCIMIENTOS DE EDICION
            '================================================================
            Case 1
                ' Edit mode updates the header row with ID = LID_LOCAL; ELIMINADO is not changed.
                SQL_FORM = "UPDATE TBL_VENCIMIENTOS_CABECERAS SET"
                SQL_FORM &= " NUMERO = " & SQL_FORMATO(TXT_NUMERO.Text, 6) & ","
                SQL_FORM &= " FECHA = " & SQL_FORMATO(DTP_FECHA.Text, 1) & ","
                SQL_FORM &= " HORA = " & SQL_FORMATO(DTP_HORA.Text, 5) & ","
                SQL_FORM &= " FECHA_VTO = " & SQL_FORMATO(DTP_FECHA_VTO.Text, 1) & ","
                SQL_FORM &= " PAGADO = " & BOOL_FORMATO(CHK_PAGADO.Checked) & ","
                SQL_FORM &= " PROVEEDOR = " & COMBO_FORMATO(CMB_PROVEEDOR)
                SQL_FORM &= " WHERE ID = " & LID_LOCAL
                ' If the header update fails, the totals and lines are not touched.
                If SQL_QUERY(SQL_FORM) = False Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL VENCIMIENTO ...", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                '=================================================================
                'VENCIMIENTOS NUEVO
                '================================================================
            Case 2
                ' LID_LOCAL must be assigned before the header insert, because the totals and line
                ' statements below use it as ID_VENCIMIENTO. The insert itself does not list an ID
                ' column.
                LID_LOCAL = OBTENER_ID("TBL_VENCIMIENTOS_CABECERAS", "ID", False, "")
                SQL_FORM = " INSERT INTO TBL_VENCIMIENTOS_CABECERAS (NUMERO, FECHA, HORA, FECHA_VTO, PROVEEDOR, PAGADO, ELIMINADO)"
                SQL_FORM &= " VALUES ("
                SQL_FORM &= SQL_FORMATO(TXT_NUMERO.Text, 6) & ","
                SQL_FORM &= SQL_FORMATO(DTP_FECHA.Text, 1) & ","
                SQL_FORM &= SQL_FORMATO(DTP_HORA.Text, 5) & ","
                SQL_FORM &= SQL_FORMATO(DTP_FECHA_VTO.Text, 1) & ","
                SQL_FORM &= COMBO_FORMATO(CMB_PROVEEDOR) & ","
                ' A new header always starts with ELIMINADO = 0.
                SQL_FORM &= BOOL_FORMATO(CHK_PAGADO.Checked) & ",0)"
                If SQL_QUERY(SQL_FORM) = False Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL VENCIMIENTO ...", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
        End Select
        '===========================================================
        'ARCHIVAR LOS DATOS DE LOS TOTALES
        '==========================================================
        If LNG_SCALAR("SELECT COUNT(*) FROM TBL_VENCIMIENTOS_TOTALES WHERE ID_VENCIMIENTO = " & LID_LOCAL, "") > 0 Then
            SQL_FORM = "UPDATE TBL_VENCIMIENTOS_TOTALES SET"
            SQL_FORM &= " BASE_IMP = " & SQL_FORMATO(TXT_BASE_IMP.Text, 2) & ","
            SQL_FORM &= " IVA = " & SQL_FORMATO(TXT_IVA.Text, 2) & ","
            SQL_FORM &= " TOTAL = " & SQL_FORMATO(TXT_TOTAL.Text, 2)
            SQL_FORM &= " WHERE ID_VENCIMIENTO = " & LID_LOCAL
        Else
            SQL_FORM = "INSERT INTO TBL_VENCIMIENTOS_TOTALES (ID_VENCIMIENTO, BASE_IMP, IVA, TOTAL)"
            SQL_FORM &= " VALUES ("
            SQL_FORM &= LID_LOCAL & ","
            SQL_FORM &= SQL_FORMATO(TXT_BASE_IMP.Text, 2) & ","
            SQL_FORM &= SQL_FORMATO(TXT_IVA.Text, 2) & ","
            SQL_FORM &= SQL_FORMATO(TXT_TOTAL.Text, 2) & ")"
        End If
        ' If the totals statement fails, the lines are not saved and the form stays open.
        If SQL_QUERY(SQL_FORM) = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DEL VENCIMIENTO ...", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        '===========================================================
        'ARCHIVAR LOS DATOS DE LAS lineas DE LOS VENCIMIENTOS
        '==========================================================

        Dim ln_id_iva As Long
        Dim num_linea As Integer
        Dim LID_VTO, LID_IVA As Long
        Dim Eliminados As String

        ' The lines are saved differently by mode: new records insert every row, while edits
        ' update or insert each row and then flag the missing ones as deleted.
        Select Case INT_ACCION
            Case 2
                '=================================================================
                'VENCIMIENTOS NUEVO
                '================================================================
                For i = 0 To GRID_LINEAS.Rows.Count - 2
                    ' The VAT ID is found by the description shown in column 3; a description with
                    ' no matching rate gives whatever LNG_SCALAR returns for no row.
                    ln_id_iva = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(3, i).Value.ToString, 6), "")
                    SQL_FORM = " INSERT INTO TBL_VENCIMIENTOS_LINEAS (ID_VENCIMIENTO, DESCRIPCION, PRECIO, IVA, PRECIO_IVA, ELIMINADO)"
                    SQL_FORM &= " VALUES ("
                    SQL_FORM &= LID_LOCAL & ","
                    SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(1, i).Value.ToString, 6) & ","
                    SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(2, i).Value.ToString, 2) & ","
                    SQL_FORM &= ln_id_iva & ","
                    SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(4, i).Value.ToString, 2) & ",0)"
                    If SQL_QUERY(SQL_FORM) = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL VENCIMIENTO ...", MsgBoxStyle.Exclamation)
                        INT_ACCION = 1 'LA CABECERA YA ESTA GUARDADA: AL VOLVER A GUARDAR SE ACTUALIZA
                        Exit Sub
                    End If
                Next

                ' Disposing here marks a fully successful save for CMD_IMPRIMIR.
                Me.Dispose()

            '=================================================================
            'VENCIMIENTOS EDICION
            '================================================================
            Case 1
                ' The IDs kept in the grid are collected here to build the NOT IN list that flags
                ' removed lines.
                Eliminados = ""
                'TABLA LINEAS MODIFICAR O RE-DAR DE ALTA SI ESTA ELIMINADO
                For i = 0 To GRID_LINEAS.Rows.Count - 2
                    ' Column 0 holds the stored line ID for loaded rows. For rows the user typed
                    ' in, the cell is empty and converts to 0, which matches no stored line.
                    LID_VTO = GRID_LINEAS.Rows(i).Cells(0).Value
                    LID_IVA = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(3, i).Value.ToString, 6), "")
                    ' The ID must also belong to this header for the row to be updated; any other
                    ' ID falls through to an insert.
                    If LNG_SCALAR("SELECT COUNT(*) FROM TBL_VENCIMIENTOS_LINEAS WHERE ID = " & LID_VTO & " AND ID_VENCIMIENTO = " & LID_LOCAL, "") > 0 Then
                        SQL_FORM = " UPDATE TBL_VENCIMIENTOS_LINEAS SET"
                        SQL_FORM &= " DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(1, i).Value.ToString, 6) & ","
                        SQL_FORM &= " PRECIO = " & SQL_FORMATO(GRID_LINEAS.Item(2, i).Value.ToString, 2) & ","
                        SQL_FORM &= " IVA = " & LID_IVA & ","
                        SQL_FORM &= " PRECIO_IVA = " & SQL_FORMATO(GRID_LINEAS.Item(4, i).Value.ToString, 2)
                        SQL_FORM &= " WHERE ID = " & LID_VTO
                    Else
                        ' The new ID is taken before the insert so it can be added to Eliminados.
                        ' Without it, the line just inserted would fall outside the kept list and
                        ' be flagged as deleted below.
                        LID_VTO = OBTENER_ID("TBL_VENCIMIENTOS_LINEAS", "ID", False, "")
                        SQL_FORM = " INSERT INTO TBL_VENCIMIENTOS_LINEAS (ID_VENCIMIENTO, DESCRIPCION, PRECIO, IVA, PRECIO_IVA, ELIMINADO)"
                        SQL_FORM &= " VALUES ("
                        SQL_FORM &= LID_LOCAL & ","
                        SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(1, i).Value.ToString, 6) & ","
                        SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(2, i).Value.ToString, 2) & ","
                        SQL_FORM &= LID_IVA & ","
                        SQL_FORM &= SQL_FORMATO(GRID_LINEAS.Item(4, i).Value.ToString, 2) & ",0)"
                    End If
                    If SQL_QUERY(SQL_FORM) = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL VENCIMIENTO ...", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    ' Every saved row's ID is appended with a trailing comma. Example: IDs 5 and 9
                    ' build "5,9,".
                    Eliminados &= LID_VTO.ToString & ","
                Next
                ' Drops the final comma, turning "5,9," into "5,9" for the IN list.
                Eliminados = Eliminados.Substring(0, Len(Eliminados) - 1)

                ' Any active line of this header whose ID is not in the kept list is flagged as
                ' deleted. This is how rows removed from the grid disappear on the next load.
                SQL_FORM = "UPDATE TBL_VENCIMIENTOS_LINEAS SET ELIMINADO = 1 " &
                "WHERE ID_VENCIMIENTO = " & LID_LOCAL & " " &
                "AND ID NOT IN (" & Eliminados & ")"
                If SQL_QUERY(SQL_FORM) = True Then
                    Me.Dispose()
                Else
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL VENCIMIENTO ...", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
        End Select


    End Sub
    ''' <summary>
    ''' Opens the supplier form in new mode. The combo is refilled after that call returns, so a
    ''' supplier added there can be chosen right away.
    ''' </summary>
    Private Sub CMD_PROVEEDOR_NUEVO(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_PROVEEDOR.Click
        FRM_PROVEEDORES_DETALLE.Ficha(2, 0)
        LLENAR_COMBO(CMB_PROVEEDOR, "SELECT * FROM TBL_PROVEEDORES WHERE ELIMINADO = 0 ORDER BY RAZON_SOCIAL", "RAZON_SOCIAL", "ID")
    End Sub
    ''' <summary>
    ''' Recomputes the three totals from grid columns 2 (price) and 4 (amount including VAT). The
    ''' VAT total is the difference between them, so it never rereads the rates.
    ''' </summary>
    Private Sub CALCULAR_TOTALES()
        Dim DBL_BASE_IMPONIBLE, DBL_IVA, DBL_TOTAL As Double

        DBL_BASE_IMPONIBLE = 0
        DBL_IVA = 0
        DBL_TOTAL = 0

        ' RowCount counts every grid row. With zero rows the totals are blanked rather than shown
        ' as 0.
        If GRID_LINEAS.RowCount = 0 Then
            LIMPIAR_TOTALES()

        Else
            ' The last grid row is skipped, as in GUARDAR. Example: prices 100 and 50 with amounts
            ' 121 and 60.50 give a base of 150, a total of 181.50 and VAT of 31.50.
            For I = 0 To GRID_LINEAS.Rows.Count - 2
                ' CDbl parses the formatted cell text as it stands, so the text that STR_FORMATO
                ' writes must convert back to a number.
                DBL_BASE_IMPONIBLE += CDbl(GRID_LINEAS.Rows(I).Cells(2).Value)
                DBL_TOTAL += CDbl(GRID_LINEAS.Rows(I).Cells(4).Value)
                DBL_IVA += CDbl(GRID_LINEAS.Rows(I).Cells(4).Value) - CDbl(GRID_LINEAS.Rows(I).Cells(2).Value)
            Next
            ' The totals are formatted with the same STR_FORMATO codes used for the line prices.
            TXT_BASE_IMP.Text = STR_FORMATO(DBL_BASE_IMPONIBLE.ToString, 3, 2)
            TXT_IVA.Text = STR_FORMATO(DBL_IVA.ToString, 3, 2)
            TXT_TOTAL.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)
        End If
    End Sub

    '=====================================================================================================================
    '= MANTENIMIENTO DEL GRID_LINEAS
    '=====================================================================================================================
    Private Sub GRID_LINEAS_EDITINGCONTROLSHOWING(ByVal SENDER As Object, ByVal E As DataGridViewEditingControlShowingEventArgs) Handles GRID_LINEAS.EditingControlShowing
        ' funcion para fozar al grid a aceptar solo teclas numericas y la coma decimal
        If TypeOf E.Control Is TextBox Then
            ' Grid cells show a TextBox only while being edited. The key filter is attached to
            ' that box, not to the grid.
            Dim VALIDACION As TextBox = CType(E.Control, TextBox)
            ' The editing box may be handed out again for later cells. Removing the handler before
            ' adding it keeps one subscription, so each key press is filtered once.
            RemoveHandler VALIDACION.KeyPress, AddressOf VALIDAR_KEYPRESS
            AddHandler VALIDACION.KeyPress, AddressOf VALIDAR_KEYPRESS
        End If
    End Sub

    ''' <summary>
    ''' Filters typing in the price (2) and amount (4) columns. A rejected key is swallowed by
    ''' setting KeyChar to ChrW(0); other columns accept any key.
    ''' </summary>
    Private Sub VALIDAR_KEYPRESS(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        '----------------------------------------------------------------------------------------------------------------------
        'CONTROLAMOS EL TIPO DE CARACTER INTRODUCIDO EN LA CELDA DEL GRID
        '----------------------------------------------------------------------------------------------------------------------
        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Or GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            'permitimos la escritura de numeros, la coma, el guión y RETROCESO
            If Not IsNumeric(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "," And e.KeyChar <> "-" Then
                ' Any key that is not a digit, Backspace, comma or hyphen is dropped.
                e.KeyChar = ChrW(0)
            End If

            'sólo permitimos la coma UNA sola vez en el cuadro
            If e.KeyChar = "," Then
                ' A comma is refused as the first character and refused when one is already
                ' present, so "12,5" is possible but ",5" and "1,2,3" are not.
                If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ChrW(0)
                If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = ChrW(0)
            End If

            'sólo permitimos el guión UNA sola vez en el cuadro
            If e.KeyChar = "-" Then
                ' A hyphen is accepted only in an empty box, so a minus sign can only lead the
                ' number.
                If CType(sender, TextBox).Text.Length > 0 Then e.KeyChar = ChrW(0)
                If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = ChrW(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reacts to the column being left, using CurrentCell instead of the event arguments, so
    ''' GRID_LINEAS_RowValidated can reuse it with other arguments. Leaving VAT or price recomputes
    ''' the amount; leaving amount only reformats it.
    ''' </summary>
    Private Sub GRID_LINEAS_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit
        '-----------------------------------------------------------------------------------------------------------------------------------------------------------
        'INVOCAMOS A LAS DIFERENTES RUTINAS PARA VALIDAR EL RESPECTIVO GRID, DEPENDIENDO DEL GRID, LA COLUMNA O LA FILA
        '-----------------------------------------------------------------------------------------------------------------------------------------------------------
        Dim DBL_PRECIO, DBL_IMPORTE As Double
        ' The rate is held as a whole number, so any fractional part of VALOR is lost before the
        ' amount is worked out.
        Dim LNG_IVA As Long

        'SI EL RATON HA ABANDONADO EL IVA, ACTUALIZAMOS EL IMPORTE
        If GRID_LINEAS.CurrentCell.ColumnIndex = 3 Then
            ' Without a VAT description there is no rate to apply, so the amount is left alone.
            If GRID_LINEAS.Item("iva", GRID_LINEAS.CurrentRow.Index).Value IsNot Nothing Then
                DBL_PRECIO = 0
                'BUSCAMOS LOS DATOS DEL PRODUCTO EN EL GRID
                If GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value IsNot Nothing Then
                    ' A missing price counts as 0, which gives an amount of 0.
                    DBL_PRECIO = GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value
                End If

                ' Single quotes in the description are doubled so the lookup text stays inside the
                ' SQL string literal.
                SQL_FORM = "SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = '" & Replace(GRID_LINEAS.Item("iva", GRID_LINEAS.CurrentRow.Index).Value.ToString, "'", "''") & "'"

                LNG_IVA = LNG_SCALAR(SQL_FORM, "")
                ' Amount = price plus price times rate / 100. Example: a price of 100 at rate 21
                ' gives 100 + 21 = 121.
                DBL_IMPORTE = DBL_PRECIO + (DBL_PRECIO * LNG_IVA / 100)
                GRID_LINEAS.Item("Importe", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(DBL_IMPORTE, 3, 2)
            End If
        End If

        'SI EL RATON HA ABANDONADO EL PRECIO, ACTUALIZAMOS EL IMPORTE
        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
            ' A missing price, or a lone "-" left by the key filter, is replaced with the zero
            ' value "0,00 €".
            If GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Or GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = "-" Then
                GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 €"
            Else
                '-----------------------------------------------------------------------------------------------------------------------------------
                GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value, 3, 2)
                'ACTUALIZAR LA COLUMNAS IMPORTE
                If GRID_LINEAS.Item("iva", GRID_LINEAS.CurrentRow.Index).Value IsNot Nothing Then
                    SQL_FORM = "SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = '" & Replace(GRID_LINEAS.Item("iva", GRID_LINEAS.CurrentRow.Index).Value.ToString, "'", "''") & "'"

                    ' The formatted price text is converted to Double when it is assigned, using
                    ' implicit conversion.
                    DBL_PRECIO = GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value
                    LNG_IVA = LNG_SCALAR(SQL_FORM, "")
                    DBL_IMPORTE = DBL_PRECIO + (DBL_PRECIO * LNG_IVA / 100)
                    GRID_LINEAS.Item("Importe", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(DBL_IMPORTE, 3, 2)
                End If
            End If
        End If

        '-----------------------------------------------------------------------------------------------------------------------------------
        'CONTROLA LOS VALORES INTRODUCIDOS EN LA COLUMNA 4 DE PRECIOS DEL GRID
        '-----------------------------------------------------------------------------------------------------------------------------------
        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            ' The amount column gets the same treatment as price: an empty cell or a lone "-"
            ' becomes "0,00 €" and anything else is reformatted. Editing the amount directly does
            ' not change the price.
            If GRID_LINEAS.Item("Importe", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Or GRID_LINEAS.Item("Importe", GRID_LINEAS.CurrentRow.Index).Value = "-" Then
                GRID_LINEAS.Item("Importe", GRID_LINEAS.CurrentRow.Index).Value = "0,00 €"
            Else
                '-----------------------------------------------------------------------------------------------------------------------------------
                GRID_LINEAS.Item("Importe", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS.Item("Importe", GRID_LINEAS.CurrentRow.Index).Value, 3, 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives a row the user has just started its defaults. Rows added while loading, or with no
    ''' current row, are left untouched.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GRID_LINEAS.RowsAdded
        '-----------------------------------------------------------------------------------------------------------------------------------------------------------
        'CONTROLAMOS LA ADICCION DE UNA NUEVA CELDA AL GRID EN CARGA DE DATOS DE DEVOLUCIONES
        '-----------------------------------------------------------------------------------------------------------------------------------------------------------
        If GRID_LINEAS.CurrentRow Is Nothing Then Exit Sub
        ' Without this check, every row loaded from the database would be overwritten with the
        ' default price, VAT and amount.
        If BLN_CARGAR_LINEAS Then Exit Sub

        'DESCARGAR EL PRIMER IVA DEFECTO
        Dim STR_IVA As String
        ' The default VAT description is taken from the rate row flagged DEFECTO = -1; if none
        ' matches, the cell gets whatever STR_SCALAR returns for no row.
        STR_IVA = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE DEFECTO = -1", "")
        '-----------------------------------------------------------------------------------------------------------------------------------------------------------
        'AÑADIR VALOES POR DEFECTO
        '-----------------------------------------------------------------------------------------------------------------------------------------------------------
        GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 €"
        ' The defaults are written to the current row, not to the row index given in the event
        ' arguments.
        GRID_LINEAS.Item("iva", GRID_LINEAS.CurrentRow.Index).Value = STR_IVA
        GRID_LINEAS.Item("Importe", GRID_LINEAS.CurrentRow.Index).Value = "0,00 €"
    End Sub

    ''' <summary>
    ''' Leaving a row repeats the end-of-edit logic for the current cell and then refreshes the
    ''' totals, so they follow every row change.
    ''' </summary>
    Private Sub GRID_LINEAS_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.RowValidated
        GRID_LINEAS_CellEndEdit(sender, e)
        CALCULAR_TOTALES()
    End Sub
    ''' <summary>
    ''' Returns True only when every check passes. On the first failure it shows a message and moves
    ''' focus to the offending control. It also rewrites TXT_NUMERO and the totals as side effects.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        '---------------------------------------------------
        'PASAMOS LA ULTIMA LINEA EDITADA AL GRID
        '---------------------------------------------------
        GRID_LINEAS.EndEdit()
        'recalculamos los totales
        CALCULAR_TOTALES()

        '====================================================================
        'CONTROL DEL NUMERO DE Vencimiento
        '====================================================================
        Dim LID_COLISION As Long

        ' The checks run in order: number, duplicate number, supplier, row count, zero totals,
        ' then each line.
        If TXT_NUMERO.Text = "" Then
            MsgBox("EL CAMPO FACTURA PROVEEDOR NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_NUMERO.Focus()
            Return False
        End If
        ' A numeric entry is left-padded with zeros to 8 characters: "123" becomes "00000123".
        ' Longer numbers keep their last 8 characters. Non-numeric text is kept as typed.
        If IsNumeric(TXT_NUMERO.Text) Then TXT_NUMERO.Text = Microsoft.VisualBasic.Right("00000000" & TXT_NUMERO.Text, 8)
        'COMPROBAR QUE NO HAY OTRA FACTURA CON ESE NUMERO
        SQL_FORM = "SELECT ID FROM TBL_VENCIMIENTOS_CABECERAS WHERE ELIMINADO = 0 AND NUMERO = " & SQL_FORMATO(TXT_NUMERO.Text, 6)
        ' In edit mode the record's own ID is excluded, so re-saving an unchanged number does not
        ' count as a clash. Headers flagged as deleted never clash.
        If INT_ACCION = 1 Then SQL_FORM &= " AND ID <> " & LID_LOCAL
        ' Any ID greater than 0 means another active header already uses this number.
        LID_COLISION = LNG_SCALAR(SQL_FORM, "")
        If LID_COLISION > 0 Then
            MsgBox("YA EXISTE UN VENCIMIENTO CON ESTE CÓDIGO")
            TXT_NUMERO.Focus()
            Return False
        End If
        '====================================================================
        ' CONTROL DE CMB_PROVEEEDOR
        '====================================================================
        If COMBO_FORMATO(CMB_PROVEEDOR) = 0 Then
            MsgBox("EL CAMPO PROVEEDOR NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            CMB_PROVEEDOR.Focus()
            Return False
        End If
        '====================================================================
        ' CONTROL DE Vencimiento SIN LINEAS
        '====================================================================
        If GRID_LINEAS.RowCount = 0 Then
            MsgBox("DEBE INTRODUCIR LINEAS EN EL VENCIMIENTO PARA PODER GUARDARLO... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            GRID_LINEAS.Focus()
            Return False
        End If
        '====================================================================
        ' CONTROL DE Vencimiento LA BASE IMPONIBLE = 0
        '====================================================================
        If STR_FORMATO(TXT_BASE_IMP.Text, 2, 2) = 0 Then
            MsgBox("LA SUMA DE LA BASE IMPONIBLE NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_BASE_IMP.Focus()
            Return False
        End If
        '====================================================================
        ' CONTROL DE Vencimiento LA el total = 0
        '====================================================================
        If STR_FORMATO(TXT_TOTAL.Text, 2, 2) = 0 Then
            MsgBox("LA SUMA DEL TOTAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_TOTAL.Focus()
            Return False
        End If
        '=====================================================================
        'CONTROL DE LAS LINEAS
        '=====================================================================
        For I = 0 To GRID_LINEAS.Rows.Count - 2
            ' An empty description cell is compared as an empty string, so a row the user never
            ' described is rejected here.
            If GRID_LINEAS.Rows(I).Cells(1).Value = "" Then
                MsgBox("SE HAN ENCONTRADO LINEAS CON LA DESCRIPCION  EN BLANCO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False
            End If
            If STR_FORMATO(GRID_LINEAS.Rows(I).Cells(2).Value.ToString, 2, 2) = 0 Then
                MsgBox("SE HAN ENCONTRADO LINEAS CON EL PRECIO A 0, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False
            End If
            If STR_FORMATO(GRID_LINEAS.Rows(I).Cells(4).Value.ToString, 2, 2) = 0 Then
                MsgBox("SE HAN ENCONTRADO LINEAS CON EL IMPORTE A 0, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Saves before printing, so the report reads the stored data.
    ''' </summary>
    Private Sub CMD_IMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_IMPRIMIR.Click
        '-----------------------------------------------------------------------------------------------------------------------
        ' VALIDAR LOS CONTROLES, SI SON CORRECTOS SE PUEDE GUARDAR
        '-----------------------------------------------------------------------------------------------------------------------
        If VALIDAR_CONTROLES() = True Then
            GUARDAR()
            ' GUARDAR disposes the form only after a fully successful save. The report therefore
            ' runs only then, filtered to LID_LOCAL, which is still readable after disposal
            ' because it is a plain field.
            If Me.IsDisposed Then FRM_REPORTS.FICHA("VENCIMIENTO.RPT", "{CS_REPORT_VENCIMIENTOS_RESUMEN.ID} = " & LID_LOCAL, True, False, 1, "", False)
        End If
    End Sub

End Class
