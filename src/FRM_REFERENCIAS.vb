' Lists the non-deleted rows of TBL_REFERENCIAS in GRID_REFERENCIAS, narrowed by the text in
' TXT_BUSCAR, and opens a detail form for a new or an existing row. LLENAR_GRID_REFERENCIAS builds
' every query into the shared SQL_FORM string, and load, typing, the new button and grid
' double-click all call it. After FRM_REFERENCIAS_DETALLE.Ficha returns, the grid is reloaded with
' the current search text so changes show, then focus returns to the search box.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class FRM_REFERENCIAS
    Dim LID_LOCAL As Long
    'CADENA DE SQL PARA CONSULTAS
    Dim SQL_FORM As String

    '------------------------------------------------------------------------------
    Private Sub FRM_REFERENCIAS_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Re-applies the borderless style on every resize, so any border set elsewhere is removed
        ' again.
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub

    '------------------------------------------------------------------------------
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        ' Passes 2 and a zero ID, unlike the double-click path, which passes 1 and the selected
        ' row's ID.
        FRM_REFERENCIAS_DETALLE.Ficha(2, 0)
        Call LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
        TXT_BUSCAR.Focus()
    End Sub

    '------------------------------------------------------------------------------
    Private Sub FRM_REFERENCIAS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'ASIGNAR COLOR FORM
        Call MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)
        Call LLENAR_GRID_REFERENCIAS()
        TXT_BUSCAR.Focus()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub LLENAR_GRID_REFERENCIAS(Optional ByVal STR_BUSQUEDA As String = "")
        SQL_FORM = "SELECT ID, CODIGO, DESCRIPCION, FAMILIA, MARCA, PVC, PVP, STOCK "
        SQL_FORM &= " FROM TBL_REFERENCIAS"
        SQL_FORM &= " WHERE ELIMINADO = 0 "
        ' An empty string skips the filter, so the grid shows every row with ELIMINADO = 0.
        If STR_BUSQUEDA <> "" Then
            ' Doubling single quotes keeps the text inside the SQL literal, so O'NEIL becomes
            ' O''NEIL.
            Dim STR_FILTRO As String = STR_BUSQUEDA.Replace("'", "''")
            ' The code must start with the text, but the description may contain it anywhere: "AB"
            ' matches code AB12 or description XABY.
            SQL_FORM &= " AND (CODIGO LIKE '" & STR_FILTRO & "%' OR DESCRIPCION LIKE '%" & STR_FILTRO & "%')"
        End If
        SQL_FORM &= " ORDER BY CODIGO"
        Call MOD_ACCESO_DATOS.LLENAR_GRID(GRID_REFERENCIAS, SQL_FORM, True)

    End Sub

    '------------------------------------------------------------------------------
    Private Sub GRID_REFERENCIAS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_REFERENCIAS.DoubleClick
        Try
            ' An empty grid has no row to open.
            If GRID_REFERENCIAS.Rows.Count < 1 Then
                Exit Sub
            End If
            ' The ID cell supplies the key, and CLng throws on an empty cell, which the Catch
            ' below reports.
            FRM_REFERENCIAS_DETALLE.Ficha(1, CLng(GRID_REFERENCIAS.CurrentRow.Cells("ID").Value))
            Call LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    '------------------------------------------------------------------------------
    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        ' Each keystroke reruns the whole query.
        Call LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
    End Sub

    '------------------------------------------------------------------------------
    Private Sub CMD_PEDIDO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_PEDIDO.Click
        'PEDIDOS
        Call MOD_PANTALLAS.CARGAR_PANTALLA(FRM_PEDIDOS, False)
    End Sub
    '------------------------------------------------------------------------------

    '------------------------------------------------------------------------------
    Private Sub CMD_IMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_IMPRIMIR.Click
        ' The print form is shown modally, so this form waits until it closes.
        FRM_REFERENCIAS_IMPRIMIR.ShowDialog()
    End Sub

End Class
