''' <summary>
''' Shows non-deleted quote headers with client name and totals in GRID_PRESUPUESTOS, filtered by
''' client name as the user types. The New button calls FRM_PRESUPUESTOS_DETALLE.Ficha with 2 and id
''' 0. A double-click calls it with 1 and the selected row's ID. Both then reload the grid with the
''' current search text, so the list reflects the detail form's changes.
''' </summary>
Public Class FRM_PRESUPUESTOS
    Dim LID_LOCAL As Long
    Dim SQL_FORM As String

    Private Sub FRM_PRESUPUESTOS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Every resize puts the border back to None, so the form stays borderless.
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub
    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        Try
            FRM_PRESUPUESTOS_DETALLE.Ficha(2, 0)
            Call LLENAR_GRID_PRESUPUESTOS(TXT_BUSCAR.Text)
            Me.TXT_BUSCAR.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub FRM_PRESUPUESTOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)
        LLENAR_GRID_PRESUPUESTOS()
        TXT_BUSCAR.Focus()
    End Sub
    ''' <summary>
    ''' An empty search string adds no name filter and lists every non-deleted quote, newest date
    ''' first.
    ''' </summary>
    Private Sub LLENAR_GRID_PRESUPUESTOS(Optional ByVal STR_BUSQUEDA As String = "")
        SQL_FORM = "SELECT A.ID,A.NUMERO,A.FECHA,A.FECHA_VTO, B.NOM AS NOMBRE, C.BASE_IMP ,C.IVA, C.TOTAL"
        SQL_FORM = SQL_FORM & " FROM (TBL_PRESUPUESTOS_CABECERAS A"
        SQL_FORM = SQL_FORM & " LEFT JOIN CS_CLIENTES B ON A.CLIENTE = B.ID)"
        ' LEFT JOINs keep quotes that have no client or totals row, with NOMBRE or the totals
        ' columns left null.
        SQL_FORM = SQL_FORM & " LEFT JOIN TBL_PRESUPUESTOS_TOTALES C ON A.ID = C.ID_PRESUPUESTO"
        SQL_FORM = SQL_FORM & " WHERE A.ELIMINADO = 0"
        If STR_BUSQUEDA <> "" Then
            ' Single quotes are doubled, so a search for O'Neil becomes '%O''Neil%' and stays one
            ' SQL literal.
            SQL_FORM = SQL_FORM & " AND B.NOM LIKE '%" & Replace(STR_BUSQUEDA, "'", "''") & "%'"
        End If
        SQL_FORM = SQL_FORM & " ORDER BY A.FECHA DESC, A.NUMERO DESC"

        Call MOD_ACCESO_DATOS.LLENAR_GRID(GRID_PRESUPUESTOS, SQL_FORM, True)
    End Sub
    Private Sub GRID_PRESUPUESTOS_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GRID_PRESUPUESTOS.DoubleClick
        Try
            ' An empty grid has no row to open.
            If GRID_PRESUPUESTOS.Rows.Count < 1 Then
                Exit Sub
            End If
            FRM_PRESUPUESTOS_DETALLE.Ficha(1, CLng(Me.GRID_PRESUPUESTOS.CurrentRow.Cells("ID").Value))
            Call LLENAR_GRID_PRESUPUESTOS(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        ' Each keystroke runs a new query against the database.
        Call LLENAR_GRID_PRESUPUESTOS(TXT_BUSCAR.Text)
    End Sub

End Class
