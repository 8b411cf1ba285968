Imports System.Data.OleDb

''' <summary>
''' Pantalla de inicio: clientes, referencias, crédito SMS y mensajes. FRM_MAIN la abre como primera
''' ventana hija y CARGAR_PANTALLA nunca la cierra.
''' </summary>
Public Class FRM_PRINCIPAL

    Private Sub FRM_PRINCIPAL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
        TXT_CREDITO_SMS.Text = LNG_CREDITO.ToString
        RECARGAR_CLIENTES()
        RECARGAR_REFERENCIAS()
    End Sub

    Public Sub RECARGAR_CLIENTES()
        LLENAR_GRID(GRID_CLIENTES, "SELECT ID, CODIGO, NOM AS NOMBRE, TELEFONO, MOVIL, EMAIL FROM CS_CLIENTES WHERE ELIMINADO = 0 AND ID > 1 ORDER BY NOM", True)
    End Sub

    ''' <summary>
    ''' GRID_LINEAS no está enlazado: cada llamada añade las referencias no eliminadas, por lo que
    ''' quien recarga vacía antes sus filas.
    ''' </summary>
    Public Sub RECARGAR_REFERENCIAS()
        Dim CN As New OleDbConnection(STR_CADENA_CONEXION)
        Try
            CN.Open()
            Dim CM As New OleDbCommand("SELECT ID, CODIGO, DESCRIPCION, MARCA, PVP, STOCK FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 ORDER BY CODIGO", CN)
            Dim DR As OleDbDataReader = CM.ExecuteReader
            While DR.Read
                GRID_LINEAS.Rows.Add(DR("ID").ToString, DR("CODIGO").ToString, DR("DESCRIPCION").ToString, DR("MARCA").ToString, _
                                     STR_FORMATO(DR("PVP").ToString, 3, 2), STR_FORMATO(DR("STOCK").ToString, 7, 2))
            End While
            DR.Close()
            CM.Dispose()
        Catch ex As Exception
            MsgBox("ERROR CARGANDO LAS REFERENCIAS", MsgBoxStyle.Exclamation)
        Finally
            CN.Dispose()
        End Try
    End Sub
End Class
