''' <summary>
''' Windows form that keeps a print queue of references in TBL_REFERENCIAS_IMPRIMIR and starts one
''' of two label reports from it. On load it fills the reference combo and then the queue grid.
''' Picking a reference fills description, price and a quantity of 1. Adding inserts one queue row
''' per unit, a click on grid column 0 removes one row, and Clear empties the table. Every method
''' writes its SQL into the shared SQL_FORM string before running it.
''' </summary>
Public Class FRM_REFERENCIAS_IMPRIMIR

    ''' <summary>
    ''' Shared SQL buffer that each method overwrites just before its query runs, so it holds no
    ''' state between calls.
    ''' </summary>
    Dim SQL_FORM As String = ""

    ''' <summary>
    ''' Stays False until the combo has been filled, so the SelectedValueChanged handler ignores any
    ''' events raised before then.
    ''' </summary>
    Dim BLN_CARGAR_COMBOS As Boolean = False

    ''' <summary>
    ''' ID of the currently selected reference; it is reassigned on every combo change, and adding
    ''' is refused while it is 0.
    ''' </summary>
    Dim LID_REFERENCIA As Long = 0

    Private Sub FRM_REFERENCIAS_IMPRIMIR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)

        RD_TODAS.Checked = True

        CARGAR()
    End Sub

    Private Sub CARGAR()
        CARGAR_COMBO_REFERENCIAS()
        CARGAR_GRID_REFERENCIAS()
    End Sub

    Private Sub CARGAR_GRID_REFERENCIAS()
        SQL_FORM = "SELECT B.ID, A.CODIGO, A.DESCRIPCION, A.MARCA, A.PVC, A.PVP, A.STOCK "
        SQL_FORM &= " FROM TBL_REFERENCIAS A "
        SQL_FORM &= " INNER JOIN TBL_REFERENCIAS_IMPRIMIR B ON A.ID = B.ID_REFERENCIA"
        ' Only queue rows joined to references whose ELIMINADO is 0 are shown.
        SQL_FORM &= " WHERE ELIMINADO = 0"

        LLENAR_GRID(GRID_REFERENCIAS, SQL_FORM, True)
    End Sub

    Private Sub CARGAR_COMBO_REFERENCIAS()
        SQL_FORM = "SELECT * FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 ORDER BY MARCA, CODIGO"
        LLENAR_COMBO(CBO_REFERENCIA, SQL_FORM, "CODIGO", "ID")
        BLN_CARGAR_COMBOS = True
    End Sub

    Private Sub GRID_REFERENCIAS_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles GRID_REFERENCIAS.CellFormatting
        ' Columns with empty header text are painted light green and every other column white.
        If GRID_REFERENCIAS.Columns(e.ColumnIndex).HeaderText = "" Then
            e.CellStyle.BackColor = Color.FromArgb(192, 255, 192)
        Else
            e.CellStyle.BackColor = Color.White
        End If
    End Sub

    Private Sub GRID_REFERENCIAS_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GRID_REFERENCIAS.CellClick

        ' A click on the header row gives RowIndex -1 and does nothing.
        If e.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case 0
                ' Removes one queue row by the ID read from column 1, so a reference queued three
                ' times loses one copy per click.
                Dim LID_BORRAR As Long = CLng(GRID_REFERENCIAS.Item(1, e.RowIndex).Value)

                SQL_FORM = "DELETE * FROM TBL_REFERENCIAS_IMPRIMIR WHERE ID = " & LID_BORRAR

                If SQL_QUERY(SQL_FORM) Then
                    CARGAR_GRID_REFERENCIAS()
                Else
                    MsgBox("ERROR BORRANDO REFERENCIA", vbOKOnly)
                End If

        End Select
    End Sub

    Private Sub CMD_IMPRIMIR_Click(sender As Object, e As EventArgs) Handles CMD_IMPRIMIR.Click
        If RD_TODAS.Checked Then
            FRM_REPORTS.FICHA("ETIQUETAS REFERENCIAS.RPT", "", True, False, 1, "", False)
        End If

        If RD_SIGUIENTES.Checked Then
            FRM_REPORTS.FICHA("ETIQUETAS REFERENCIAS DET.RPT", "", True, False, 1, "", False)
        End If
    End Sub

    Private Sub CMD_SALIR_Click(sender As Object, e As EventArgs) Handles CMD_SALIR.Click
        Dispose()
    End Sub

    Private Sub CBO_REFERENCIA_SelectedValueChanged(sender As Object, e As EventArgs) Handles CBO_REFERENCIA.SelectedValueChanged
        If Not BLN_CARGAR_COMBOS Then Exit Sub

        LID_REFERENCIA = CLng(COMBO_FORMATO(CBO_REFERENCIA))

        If LID_REFERENCIA > 0 Then
            ' Description and price are read by two separate scalar queries, and the quantity is
            ' reset to 1.
            TXT_DESCRIPCION.Text = STR_SCALAR("SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA, "")

            TXT_PRECIO.Text = STR_FORMATO(STR_SCALAR("SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA, ""), 3, 2)

            TXT_CANTIDAD.Text = "1"
        End If
    End Sub

    Private Sub CMD_AÑADIR_Click(sender As Object, e As EventArgs) Handles CMD_AÑADIR.Click
        If LID_REFERENCIA = 0 Then
            MsgBox("DEBE SELECCIONAR UNA REFERENCIA PARA AÑADIR", vbOKOnly)
            CBO_REFERENCIA.Focus()
            Exit Sub
        End If

        ' OrElse skips CLng when the text is not numeric, so "abc" shows the message instead of
        ' throwing.
        If Not IsNumeric(TXT_CANTIDAD.Text) OrElse CLng(TXT_CANTIDAD.Text) = 0 Then
            MsgBox("DEBE SELECCIONAR UNA CANTIDAD PARA AÑADIR", vbOKOnly)
            TXT_CANTIDAD.Focus()
            Exit Sub
        End If

        ' One row is inserted per unit, so a quantity of 3 runs three INSERTs and gives three
        ' rows. A failed insert shows a message and the loop goes on. A negative quantity runs no
        ' iterations.
        For i As Integer = 1 To CInt(CLng(TXT_CANTIDAD.Text))
            SQL_FORM = "INSERT INTO TBL_REFERENCIAS_IMPRIMIR (ID_REFERENCIA) VALUES (" & LID_REFERENCIA & ")"

            If Not SQL_QUERY(SQL_FORM) Then
                MsgBox("ERROR AGREGANDO REFERENCIA PARA IMPRIMIR", vbOKOnly)
            End If
        Next

        CARGAR_GRID_REFERENCIAS()
    End Sub

    Private Sub CMD_LIMPIAR_Click(sender As Object, e As EventArgs) Handles CMD_LIMPIAR.Click
        ' After confirmation, every queue row is deleted with no filter, and the grid is reloaded
        ' only if that succeeds.
        If MsgBox("¿ESTA SEGURO QUE DESEA ELIMINAR TODAS LAS REFERENCIAS ACUMULADAS?", vbYesNo) = vbYes Then
            SQL_FORM = "DELETE * FROM TBL_REFERENCIAS_IMPRIMIR"

            If Not SQL_QUERY(SQL_FORM) Then
                MsgBox("ERROR ELIMINANDO REFERENCIAS PARA IMPRIMIR", vbOKOnly)
            Else
                CARGAR_GRID_REFERENCIAS()
            End If
        End If
    End Sub
End Class
