''' <summary>
''' Lists clients not marked deleted in a grid, filtered by name as the user types, and opens
''' FRM_CLIENTES_DETALLE to add or edit one. After each detail call the grid is rebuilt with the
''' current search text, so changes show at once. SQL_FORM keeps the last query built.
''' </summary>
Public Class FRM_CLIENTES
    Private LID_LOCAL As Long
    Private SQL_FORM As String

    Private Sub FRM_CLIENTES_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub
    Private Sub CMD_SALIR_Click(sender As System.Object, e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub
    Private Sub CMD_NUEVO_Click(sender As System.Object, e As System.EventArgs) Handles CMD_NUEVO.Click

        ' Mode 2 with ID 0 is used for a new client, while a double-click passes mode 1 with the
        ' row's ID.
        FRM_CLIENTES_DETALLE.Ficha(2, 0L)

        LLENAR_GRID_CLIENTES(Me.TXT_BUSCAR.Text)
        Me.TXT_BUSCAR.Focus()
    End Sub
    Private Sub FRM_CLIENTES_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Pinto el formulario
        MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)

        LLENAR_GRID_CLIENTES()

        Me.TXT_BUSCAR.Focus()
    End Sub
    Private Sub LLENAR_GRID_CLIENTES(Optional ByVal STR_BUSQUEDA As String = "")
        Me.SQL_FORM = "SELECT ID, CODIGO, DNI, NOM AS NOMBRE, FECHA_NACIMIENTO AS FECHA_NAC, TELEFONO, MOVIL, EMAIL "
        Me.SQL_FORM &= " FROM CS_CLIENTES WHERE ELIMINADO = 0 "
        ' An empty search drops the name filter and lists every client not marked deleted.
        If STR_BUSQUEDA <> "" Then
            ' Quotes are doubled so O'Brien becomes O''Brien inside the literal, and the
            ' surrounding % signs match the text anywhere in NOM.
            Me.SQL_FORM &= " AND NOM LIKE '%" & Replace(STR_BUSQUEDA, "'", "''") & "%'"
        End If
        Me.SQL_FORM &= " ORDER BY NOM "

        MOD_ACCESO_DATOS.LLENAR_GRID(Me.GRID_CLIENTES, Me.SQL_FORM, True)
    End Sub

    Private Sub GRID_CLIENTES_DoubleClick(sender As Object, e As System.EventArgs) Handles GRID_CLIENTES.DoubleClick
        Try
            ' An empty grid has no current row, so we return before reading its ID.
            If Me.GRID_CLIENTES.Rows.Count < 1 Then Exit Sub

            FRM_CLIENTES_DETALLE.Ficha(1, CLng(Me.GRID_CLIENTES.CurrentRow.Cells("ID").Value))

            Me.LLENAR_GRID_CLIENTES(Me.TXT_BUSCAR.Text)
            Me.TXT_BUSCAR.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    Private Sub TXT_BUSCAR_TextChanged(sender As System.Object, e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        ' Each keystroke runs a new query.
        Me.LLENAR_GRID_CLIENTES(Me.TXT_BUSCAR.Text)

    End Sub
End Class
