''' <summary>
''' A day-planner form that shows one grid per calendar date, with one row per time slot and one
''' column per employee number, and saves typed text back to TBL_DIETARIO. On load and on every date
''' change, PRECARGAR_DIETARIO rebuilds the rows and columns and CARGAR_DIETARIO then fills in that
''' date's entries. CellEnter stores the date, slot text, column, row and starting text of the
''' entered cell in form fields. CellLeave and KeyDown rely on those stored values to insert, update
''' or delete a record and then reload the grid. Both therefore depend on CellEnter having run first
''' for the cell in question.
''' </summary>
Public Class FRM_DIETARIO
    ''' <summary>
    ''' Holds the record ID found by the last Delete or Backspace lookup in KeyDown.
    ''' </summary>
    Dim LID_LOCAL As Long = 0
    Dim SQL_FORM As String
    ''' <summary>
    ''' These five fields are a snapshot taken in CellEnter. Edits and deletions act on this
    ''' snapshot, not on CurrentCell.
    ''' </summary>
    Dim FECHA As Date
    Dim HORA As String
    Dim COLUMNA As Integer
    Dim FILA As Integer
    Dim STR_VALOR_INICIAL As String

    Private Sub FRM_DIETARIO_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Forces the form back to borderless whenever it is resized.
        If Me.FormBorderStyle <> FormBorderStyle.None Then Me.FormBorderStyle = FormBorderStyle.None
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_DIETARIO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: CARGAR_DIETARIO can only place entries in rows and columns that
        ' PRECARGAR_DIETARIO has already built.
        PRECARGAR_DIETARIO()
        CARGAR_DIETARIO(MC_CALENDARIO.SelectionRange.Start)
    End Sub

    Private Sub MC_CALENDARIO_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC_CALENDARIO.DateChanged
        PRECARGAR_DIETARIO()
        CARGAR_DIETARIO(MC_CALENDARIO.SelectionRange.Start)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid layout from scratch, so any content shown for the previous date is
    ''' discarded.
    ''' </summary>
    Private Sub PRECARGAR_DIETARIO()
        GRID_DIETARIO.Rows.Clear()
        GRID_DIETARIO.Columns.Clear()
        GRID_DIETARIO.Columns.Add("HORA", "HORA")
        GRID_DIETARIO.Columns.Item("HORA").Width = 60

        Dim Conexion_SQL As New OleDb.OleDbConnection(STR_CADENA_CONEXION)
        Try
            ' One column is added per employee in the count. For M = 7 the column name is "7" and
            ' the header is "07". CARGAR_DIETARIO matches the EMPLEADO value against the name, not
            ' the header. If the count is zero or less, only the HORA column remains.
            For M As Integer = 1 To LNG_SCALAR("SELECT EMPLEADOS FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "")
                GRID_DIETARIO.Columns.Add(M.ToString, Microsoft.VisualBasic.Right("00" & M.ToString, 2))
                GRID_DIETARIO.Columns.Item(M.ToString).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Next

            Conexion_SQL.Open()
            ' The query has no ORDER BY, so rows appear in whatever order the reader returns the
            ' slots.
            SQL_FORM = "SELECT DISTINCT HORA FROM TBL_DIETARIO_HORAS"
            Dim Comando_SQL As New OleDb.OleDbCommand(SQL_FORM, Conexion_SQL)
            Dim Datos_SQL As OleDb.OleDbDataReader
            Datos_SQL = Comando_SQL.ExecuteReader
            While Datos_SQL.Read = True
                GRID_DIETARIO.Rows.Add(Datos_SQL("HORA").ToString)
                ' Column 0 holds the slot text, shown in light blue.
                GRID_DIETARIO(0, GRID_DIETARIO.Rows.Count - 1).Style.BackColor = Color.LightBlue
            End While
            Datos_SQL.Close()
            Comando_SQL.Dispose()
        Catch Errores As System.Exception
            ' Any failure leaves the grid partly built and only shows this message.
            MsgBox("ERROR CARGANDO EL GRID", MsgBoxStyle.Exclamation)
        Finally
            Conexion_SQL.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clears every cell except the slot column, then paints each entry for STR_FECHA into the cell
    ''' where the row's slot text matches HORA and the column name matches EMPLEADO.
    ''' </summary>
    Public Sub CARGAR_DIETARIO(ByVal STR_FECHA As Date)
        For I As Integer = 0 To GRID_DIETARIO.Rows.Count - 1
            For J As Integer = 1 To GRID_DIETARIO.Columns.Count - 1
                GRID_DIETARIO(J, I).Value = ""
                GRID_DIETARIO(J, I).Style.BackColor = Color.White
            Next
        Next
        Dim Conexion_SQL As New OleDb.OleDbConnection(STR_CADENA_CONEXION)
        Try
            Dim HOR_STR As String
            Dim COL_STR As String

            Dim CONTROL As Integer
            Dim CONTROLC As Integer
            Dim STR_TIEMPO_OCUPADO As Integer

            Conexion_SQL.Open()
            SQL_FORM = "SELECT * FROM TBL_DIETARIO WHERE FECHA = " & SQL_FORMATO(STR_FECHA.ToShortDateString, 1) & " ORDER BY HORA"
            Dim Comando_SQL As New OleDb.OleDbCommand(SQL_FORM, Conexion_SQL)
            Dim Datos_SQL As OleDb.OleDbDataReader
            Datos_SQL = Comando_SQL.ExecuteReader

            While Datos_SQL.Read = True
                ' HOR_STR must equal the column-0 text exactly, or the entry is silently not
                ' shown.
                HOR_STR = STR_FORMATO(Datos_SQL("HORA").ToString, 5, 2)
                COL_STR = Datos_SQL("EMPLEADO").ToString
                STR_TIEMPO_OCUPADO = CInt(Datos_SQL("TIEMPO"))
                For NUM_FILA As Integer = 0 To GRID_DIETARIO.Rows.Count - 1
                    If GRID_DIETARIO(0, NUM_FILA).Value.ToString = HOR_STR Then
                        For NUM_COLUMN As Integer = 1 To GRID_DIETARIO.Columns.Count - 1
                            If GRID_DIETARIO.Columns.Item(NUM_COLUMN).Name = COL_STR Then
                                ' Longer entries fill consecutive rows, one per 15 units of
                                ' TIEMPO. TIEMPO 45 gives CONTROLC 0, 15 and 30, so three rows are
                                ' filled. TIEMPO 20 gives only CONTROLC 0, so one row is filled.
                                If STR_TIEMPO_OCUPADO > 15 Then
                                    CONTROL = 0
                                    For CONTROLC = 0 To STR_TIEMPO_OCUPADO - 15 Step 15
                                        ' A span that runs past the last row is cut off instead of
                                        ' indexing out of range.
                                        If NUM_FILA + CONTROL >= GRID_DIETARIO.Rows.Count Then Exit For
                                        ' The Tag keeps the record ID on every cell the entry
                                        ' covers.
                                        GRID_DIETARIO(NUM_COLUMN, NUM_FILA + CONTROL).Tag = Datos_SQL("ID").ToString
                                        GRID_DIETARIO(NUM_COLUMN, NUM_FILA + CONTROL).Value = Datos_SQL("DESCRIPCION").ToString
                                        GRID_DIETARIO(NUM_COLUMN, NUM_FILA + CONTROL).Style.BackColor = Color.Yellow
                                        CONTROL = CONTROL + 1
                                    Next
                                Else
                                    ' TIEMPO of 15 or less, including zero, fills just the
                                    ' starting cell.
                                    GRID_DIETARIO(NUM_COLUMN, NUM_FILA).Tag = Datos_SQL("ID").ToString
                                    GRID_DIETARIO(NUM_COLUMN, NUM_FILA).Value = Datos_SQL("DESCRIPCION").ToString
                                    GRID_DIETARIO(NUM_COLUMN, NUM_FILA).Style.BackColor = Color.Yellow
                                End If
                            End If
                        Next
                    End If
                Next
            End While
            Datos_SQL.Close()
            Comando_SQL.Dispose()
        Catch Errores As System.Exception
            MsgBox("ERROR CARGANDO EL GRID", MsgBoxStyle.Exclamation)
        Finally
            Conexion_SQL.Close()
        End Try
    End Sub

    Private Sub GRID_DIETARIO_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_DIETARIO.CellEnter
        ' Entering the slot column returns early, so the snapshot keeps the previous cell's
        ' values.
        If GRID_DIETARIO.Columns.Item(GRID_DIETARIO.CurrentCell.ColumnIndex).Index = 0 Then Exit Sub
        FECHA = MC_CALENDARIO.SelectionRange.Start
        HORA = GRID_DIETARIO.CurrentRow.Cells(0).Value.ToString
        COLUMNA = GRID_DIETARIO.Columns.Item(GRID_DIETARIO.CurrentCell.ColumnIndex).Index
        FILA = GRID_DIETARIO.CurrentRow.Index
        ' Convert.ToString turns an empty cell into "", so it can be compared with the edited text
        ' later.
        STR_VALOR_INICIAL = Convert.ToString(GRID_DIETARIO(COLUMNA, FILA).Value)
    End Sub

    Private Sub GRID_DIETARIO_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_DIETARIO.CellLeave
        ' EndEdit commits any pending edit, so the cell's Value holds the typed text before it is
        ' read.
        GRID_DIETARIO.EndEdit()

        If GRID_DIETARIO.Columns.Item(GRID_DIETARIO.CurrentCell.ColumnIndex).Index = 0 Then Exit Sub

        Dim STR_DESCRIPCION As String = GRID_DIETARIO(COLUMNA, FILA).Value
        ' A cleared or unchanged cell is not saved. Removing an entry is done only through
        ' KeyDown.
        If STR_DESCRIPCION = "" Then Exit Sub
        If STR_DESCRIPCION = STR_VALOR_INICIAL Then Exit Sub

        SQL_FORM = "SELECT ID FROM CS_DIETARIO_RESERVAS WHERE FECHA = "
        SQL_FORM = SQL_FORM & SQL_FORMATO(FECHA.ToShortDateString, 1)
        SQL_FORM = SQL_FORM & " AND HORA = " & SQL_FORMATO(HORA, 5)
        ' The employee number written is the column index. This matches the column names only
        ' because columns 1..N were added in order after HORA.
        SQL_FORM = SQL_FORM & " AND EMPLEADO = " & COLUMNA
        Dim STR_ID_REVISION As Long = LNG_SCALAR(SQL_FORM, "")
        ' A lookup result of -1 abandons the save. A positive result updates that ID, and anything
        ' else inserts a new record.
        If STR_ID_REVISION = -1 Then Exit Sub

        If STR_ID_REVISION > 0 Then
            SQL_FORM = "UPDATE TBL_DIETARIO"
            SQL_FORM = SQL_FORM & " SET FECHA = " & SQL_FORMATO(FECHA.ToShortDateString, 1)
            SQL_FORM = SQL_FORM & " ,HORA = " & SQL_FORMATO(HORA, 5)
            ' Saving from the grid always sets TIEMPO to 15, even for an entry that spanned
            ' several rows.
            SQL_FORM = SQL_FORM & " ,TIEMPO = 15, DESCRIPCION = ?"
            SQL_FORM = SQL_FORM & " ,EMPLEADO = " & COLUMNA & " WHERE ID = " & STR_ID_REVISION
        Else
            SQL_FORM = "INSERT INTO TBL_DIETARIO (FECHA, HORA, TIEMPO, DESCRIPCION, EMPLEADO)"
            SQL_FORM = SQL_FORM & " VALUES ("
            SQL_FORM = SQL_FORM & SQL_FORMATO(FECHA.ToShortDateString, 1) & ","
            SQL_FORM = SQL_FORM & SQL_FORMATO(HORA, 5) & ",15,"
            SQL_FORM = SQL_FORM & "?," & COLUMNA & ")"
        End If

        Dim BOOL_GUARDADO As Boolean = False
        Dim Conexion_SQL As New OleDb.OleDbConnection(STR_CADENA_CONEXION)
        Try
            Conexion_SQL.Open()
            Dim Comando_SQL As New OleDb.OleDbCommand(SQL_FORM, Conexion_SQL)
            ' OleDb binds "?" placeholders by position, so this single parameter fills the
            ' DESCRIPCION slot whatever its name.
            Comando_SQL.Parameters.AddWithValue("@DESCRIPCION", STR_DESCRIPCION)
            Comando_SQL.ExecuteNonQuery()
            Comando_SQL.Dispose()
            BOOL_GUARDADO = True
        Catch Errores As System.Exception
            BOOL_GUARDADO = False
        Finally
            Conexion_SQL.Dispose()
        End Try

        If BOOL_GUARDADO = True Then
            ' The grid is reloaded only after a successful write, so a failed save leaves the
            ' typed text visible next to the error message.
            CARGAR_DIETARIO(FECHA)
        Else
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub GRID_DIETARIO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GRID_DIETARIO.KeyDown
        Select Case e.KeyCode
            ' Delete and Backspace remove the record at the cell last recorded by CellEnter.
            Case Keys.Delete, Keys.Back
                SQL_FORM = "SELECT ID FROM CS_DIETARIO_RESERVAS WHERE FECHA = "
                SQL_FORM = SQL_FORM & SQL_FORMATO(FECHA.ToShortDateString, 1)
                SQL_FORM = SQL_FORM & " AND HORA = " & SQL_FORMATO(HORA, 5)
                SQL_FORM = SQL_FORM & " AND EMPLEADO = " & COLUMNA
                LID_LOCAL = LNG_SCALAR(SQL_FORM, "")
                ' A result of 0 or -1 means there is nothing to delete.
                If LID_LOCAL = -1 Or LID_LOCAL = 0 Then Exit Sub

                GRID_DIETARIO(COLUMNA, FILA).Value = Nothing

                SQL_FORM = "DELETE * FROM TBL_DIETARIO WHERE ID = " & LID_LOCAL
                If SQL_QUERY(SQL_FORM) = True Then
                    ' After a successful delete, both the layout and the contents are rebuilt for
                    ' the stored date.
                    PRECARGAR_DIETARIO()
                    CARGAR_DIETARIO(FECHA)
                Else
                    MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
                End If
        End Select
    End Sub
End Class
