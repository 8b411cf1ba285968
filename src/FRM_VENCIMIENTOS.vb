''' <summary>
''' Lists vencimientos that are not deleted, with supplier name and totals, in a grid that is
''' refiltered by supplier name on every keystroke. The shared SQL_FORM field is rebuilt from
''' scratch on each load. The New button and a grid double-click both open
''' FRM_VENCIMIENTOS_DETALLE.Ficha (mode 2 with id 0, or mode 1 with the row's ID) and then reload
''' the grid with the current search text.
''' </summary>
Public Class FRM_VENCIMIENTOS

    '/ VARIABLES 
    Dim LID_LOCAL As Long
    Dim SQL_FORM As String

    Private Sub FRM_VENCIMIENTOS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Forces a borderless form whenever the form is resized.
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click

        Me.Dispose()

    End Sub

    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click

        Try

            'LLAMO AL FORMULARIO
            FRM_VENCIMIENTOS_DETALLE.Ficha(2, 0)
            ' Reloads the grid with the current search text, so the list keeps its filter after
            ' the detail form returns.
            LLENAR_GRID_VENCIMIENTOS(TXT_BUSCAR.Text)

            TXT_BUSCAR.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub FRM_VENCIMIENTOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ASIGNAR_COLOR_FORM(Me)

        LLENAR_GRID_VENCIMIENTOS()

        TXT_BUSCAR.Focus()

    End Sub

    '/ PROCEDIMIENTO PARA CARGAR EL GRID VENCIMIENTOS
    Private Sub LLENAR_GRID_VENCIMIENTOS(Optional ByVal STR_BUSQUEDA As String = "")

        ' The LEFT JOINs keep vencimientos that have no supplier or totals row; those rows show
        ' empty columns.
        SQL_FORM = "SELECT A.ID, A.NUMERO, A.FECHA, A.FECHA_VTO, TRIM(B.RAZON_SOCIAL) AS RAZON_SOCIAL, C.BASE_IMP ,C.IVA, C.TOTAL, A.PAGADO"
        SQL_FORM += " FROM (TBL_VENCIMIENTOS_CABECERAS A"
        SQL_FORM += " LEFT JOIN TBL_PROVEEDORES B ON A.PROVEEDOR = B.ID)"
        SQL_FORM += " LEFT JOIN TBL_VENCIMIENTOS_TOTALES C ON A.ID = C.ID_VENCIMIENTO"
        SQL_FORM += " WHERE A.ELIMINADO = 0"

        'APLICAR FILTRO DE BUSQUEDA
        If STR_BUSQUEDA <> "" Then
            ' Single quotes are doubled, so O'Brien becomes O''Brien inside the literal. Rows with
            ' no supplier drop out under a filter, because a NULL name never matches LIKE.
            SQL_FORM += " AND TRIM(B.RAZON_SOCIAL) LIKE '%" & Replace(STR_BUSQUEDA, "'", "''") & "%'"
        End If

        ' Sorts by ascending due date. DESC applies only to NUMERO within the same date.
        SQL_FORM += " ORDER BY A.FECHA_VTO, A.NUMERO DESC"

        LLENAR_GRID(GRID_VENCIMIENTOS, SQL_FORM, True)

    End Sub

    Private Sub GRID_VENCIMIENTOS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_VENCIMIENTOS.DoubleClick
        '/ INICIALIZO EL MANEJO DE ERRORES
        Try

            'SI NO EXISTEN REGISTROS
            If GRID_VENCIMIENTOS.Rows.Count < 1 Then Exit Sub

            'LLAMO AL FORMULARIO
            FRM_VENCIMIENTOS_DETALLE.Ficha(1, GRID_VENCIMIENTOS.CurrentRow.Cells("ID").Value)
            LLENAR_GRID_VENCIMIENTOS(TXT_BUSCAR.Text)

            TXT_BUSCAR.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        ' Each change to the text runs a new query.
        Call LLENAR_GRID_VENCIMIENTOS(TXT_BUSCAR.Text)
    End Sub
End Class
