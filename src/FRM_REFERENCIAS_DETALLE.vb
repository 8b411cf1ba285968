''' <summary>
''' Form for viewing, adding, editing or soft-deleting one row of TBL_REFERENCIAS. A caller opens it
''' through Ficha with action 1 (edit an ID) or 2 (insert), which fills the combos, clears the
''' fields, loads the row when editing and then shows the form modally. Saving runs
''' VALIDAR_CONTROLES and then GUARDAR. Deleting marks the row as removed. After a successful write,
''' FRM_PRINCIPAL's grid is cleared and reloaded. INT_ACCION and LID_LOCAL are set only by Ficha and
''' read by every later handler, so Ficha must run before any button is used.
''' </summary>
Public Class FRM_REFERENCIAS_DETALLE
    ''' <summary>
    ''' Action chosen by Ficha: 1 means edit LID_LOCAL, 2 means insert; delete, save and validation
    ''' branch on it.
    ''' </summary>
    Dim INT_ACCION As Integer
    Dim LID_LOCAL As Long
    ''' <summary>
    ''' Scratch text for SQL statements, rebuilt by each method before it runs a query.
    ''' </summary>
    Dim SQL_FORM As String = ""
    Dim BLN_CARGAR_COMBOS As Boolean = True

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing closes the dialog and lets the ShowDialog call in Ficha return.
        Me.Dispose()
    End Sub

    Private Sub FRM_REFERENCIAS_DETALLE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)
    End Sub

    ''' <summary>
    ''' Combos are filled before LIMPIAR and CARGAR so that setting SelectedValue can match loaded
    ''' items; ShowDialog blocks the caller until a handler disposes the form.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID
        CARGAR_COMBOS()
        LIMPIAR()
        Select Case sACCION
            Case 1
                'editar
                CARGAR(LID_LOCAL)
            Case 2
                'insertar
                Me.ActiveControl = TXT_CODIGO
        End Select

        Me.ShowDialog()
    End Sub

    Private Sub LIMPIAR()
        TXT_CODIGO.Text = ""
        TXT_DESCRIPCION.Text = ""
        CMB_FAMILIA.Text = ""
        ' SelectedValue 0 drops the selection and the empty Text clears anything typed, so no
        ' leftover value survives between uses.
        CMB_IVA.SelectedValue = 0
        CMB_IVA.Text = ""
        CMB_MARCA.SelectedValue = 0
        CMB_MARCA.Text = ""
        TXT_PRECIO_COMPRA.Text = ""
        TXT_PRECIO_VENTA.Text = ""
        TXT_STOCK.Text = ""
    End Sub

    Private Sub CARGAR_COMBOS()
        ' IVA lists every tax type showing DESCRIPCION keyed by ID; MARCA offers the distinct
        ' brands of non-deleted references, with the brand as both text and value, so a new brand
        ' can still be typed.
        MOD_ACCESO_DATOS.LLENAR_COMBO(CMB_IVA, "SELECT * FROM TBL_AUX_TIPO_IVA", "DESCRIPCION", "ID")
        MOD_ACCESO_DATOS.LLENAR_COMBO(CMB_MARCA, "SELECT DISTINCT MARCA FROM TBL_REFERENCIAS WHERE ELIMINADO = 0", "MARCA", "MARCA")
    End Sub

    ''' <summary>
    ''' Reads the row by ID; if no row matches, the fields stay as LIMPIAR left them. It then fills
    ''' GRID_VENDIDAS with the consumption rows for this reference and shows the count LLENAR_GRID
    ''' returns.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)
        SQL_FORM = "SELECT * FROM TBL_REFERENCIAS WHERE ID = " & LID
        Dim M_Connection As New OleDb.OleDbConnection(STR_CADENA_CONEXION)
        Dim M_Command As OleDb.OleDbCommand
        Dim M_DataReader As OleDb.OleDbDataReader
        Try
            'ABRIMOS CONEXIÓN
            M_Connection.Open()
            'LANZAMOS EL QUERY
            M_Command = New OleDb.OleDbCommand(SQL_FORM, M_Connection)
            M_DataReader = M_Command.ExecuteReader()
            'RECORREMOS EL READER
            While M_DataReader.Read()
                TXT_CODIGO.Text = STR_FORMATO(M_DataReader.Item("CODIGO").ToString.Trim, 6, 2)
                TXT_DESCRIPCION.Text = STR_FORMATO(M_DataReader.Item("DESCRIPCION").ToString.Trim, 6, 2)
                CMB_FAMILIA.Text = STR_FORMATO(M_DataReader.Item("FAMILIA").ToString.Trim, 6, 2)
                CMB_IVA.SelectedValue = LNG_FILTRO(M_DataReader.Item("IVA").ToString.Trim)
                CMB_MARCA.Text = STR_FILTRO(M_DataReader.Item("MARCA").ToString.Trim)
                TXT_PRECIO_COMPRA.Text = STR_FORMATO(M_DataReader.Item("PVC").ToString.Trim, 3, 2)
                TXT_PRECIO_VENTA.Text = STR_FORMATO(M_DataReader.Item("PVP").ToString.Trim, 3, 2)
                TXT_STOCK.Text = STR_FORMATO(M_DataReader.Item("STOCK").ToString.Trim, 7, 2)
            End While
            SQL_FORM = "SELECT FECHA, CODIGO, COD_REFERENCIA, DESCRIPCION, NOM FROM CS_REFERENCIAS_CONSUMIDAS WHERE ID_REFERENCIA = " & LID
            ' Runs inside the same Try, so a grid failure shows the same generic load message.
            LBL_TOTAL.Text = "Total: " & MOD_ACCESO_DATOS.LLENAR_GRID(Me.GRID_VENDIDAS, SQL_FORM, True)


            M_DataReader.Close()
            M_Command.Dispose()
        Catch ex As Exception
            MsgBox("ERROR CARGANDO LOS DATOS", MsgBoxStyle.Exclamation)
        Finally
            M_Connection.Dispose()
        End Try
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' AndAlso runs GUARDAR only after validation passes, and the form closes only when both
        ' return True.
        If VALIDAR_CONTROLES() AndAlso GUARDAR() Then
            Me.Dispose()
        End If
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        ' In insert mode there is nothing stored, so delete just closes. In edit mode a Yes sets
        ' ELIMINADO = 1 and keeps the row, which then drops out of queries filtering ELIMINADO =
        ' 0; No or Cancel leave the form open.
        Select Case INT_ACCION
            Case 2
                'insertar
                'como si salir
                Me.Dispose()
            Case 1
                'editar -> eliminar de verdad.
                Select Case MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL)
                    Case MsgBoxResult.Yes
                        SQL_FORM = "UPDATE TBL_REFERENCIAS SET ELIMINADO = 1  WHERE ID = " & LID_LOCAL
                        If SQL_QUERY(SQL_FORM) Then
                            FRM_PRINCIPAL.GRID_LINEAS.Rows.Clear()
                            FRM_PRINCIPAL.RECARGAR_REFERENCIAS()
                        Else
                            MsgBox("ERROR BORRANDO LA REFERENCIA", MsgBoxStyle.Exclamation)
                            ' On failure the form stays open so the user can retry or leave.
                            Exit Sub
                        End If

                        Me.Dispose()
                End Select
        End Select

    End Sub

    Private Function GUARDAR() As Boolean
        Dim BLN_AVISO_PRECIO_REFERENCIA As Boolean = False
        ' The stored description is compared with the formatted text box value; any difference
        ' sets the flag.
        GUARDAR = False
        Select Case INT_ACCION
            Case 2
                'insertar
                SQL_FORM = "INSERT INTO TBL_REFERENCIAS (CODIGO, DESCRIPCION, FAMILIA, IVA, MARCA, PVC, PVP, STOCK, ELIMINADO)"
                SQL_FORM = SQL_FORM & " VALUES ("
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_CODIGO.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_DESCRIPCION.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(CMB_FAMILIA.Text, 6) & ","
                SQL_FORM = SQL_FORM & COMBO_FORMATO(CMB_IVA) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(CMB_MARCA.Text, 6) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_PRECIO_COMPRA.Text, 2) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_PRECIO_VENTA.Text, 2) & ","
                SQL_FORM = SQL_FORM & SQL_FORMATO(TXT_STOCK.Text, 7) & ",0)"
            Case 1
                'editar
                If STR_SCALAR("SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_LOCAL, "") <> STR_FORMATO(TXT_DESCRIPCION.Text, 6, 2) Then BLN_AVISO_PRECIO_REFERENCIA = True

                SQL_FORM = "UPDATE TBL_REFERENCIAS"
                SQL_FORM = SQL_FORM & " SET CODIGO = " & SQL_FORMATO(TXT_CODIGO.Text, 6)
                SQL_FORM = SQL_FORM & ", DESCRIPCION = " & SQL_FORMATO(TXT_DESCRIPCION.Text, 6)
                SQL_FORM = SQL_FORM & ", FAMILIA = " & SQL_FORMATO(CMB_FAMILIA.Text, 6)
                SQL_FORM = SQL_FORM & " ,IVA = " & COMBO_FORMATO(CMB_IVA)
                SQL_FORM = SQL_FORM & " ,MARCA = " & SQL_FORMATO(CMB_MARCA.Text, 6)
                SQL_FORM = SQL_FORM & " ,PVC = " & SQL_FORMATO(TXT_PRECIO_COMPRA.Text, 2)
                SQL_FORM = SQL_FORM & " ,PVP = " & SQL_FORMATO(TXT_PRECIO_VENTA.Text, 2)
                SQL_FORM = SQL_FORM & " ,STOCK = " & SQL_FORMATO(TXT_STOCK.Text, 7)
                SQL_FORM = SQL_FORM & " WHERE ID = " & LID_LOCAL

        End Select

        ' The main form's grid is cleared and reloaded so it shows the change. False keeps this
        ' form open through CMD_GUARDAR_Click.
        If SQL_QUERY(SQL_FORM) Then
            FRM_PRINCIPAL.GRID_LINEAS.Rows.Clear()
            FRM_PRINCIPAL.RECARGAR_REFERENCIAS()
        Else
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Defaults are written into the controls before any check, so they stay visible even if
    ''' validation then fails. IVA takes the row marked DEFECTO = -1, an empty brand becomes
    ''' SERVICIOS, and an empty stock becomes 0. Then a code is required and must be unique among
    ''' non-deleted references, and a description is required.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        If COMBO_FORMATO(CMB_IVA) = 0 Then
            CMB_IVA.SelectedValue = MOD_ACCESO_DATOS.LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DEFECTO = -1", "")
        End If

        If CMB_MARCA.Text = "" Then CMB_MARCA.Text = "SERVICIOS"
        If TXT_STOCK.Text = "" Then TXT_STOCK.Text = "0"

        If TXT_CODIGO.Text = "" Then
            MsgBox("EL CAMPO CODIGO DE REFERENCIA NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_CODIGO.Focus()
            Return False
        End If

        SQL_FORM = "SELECT ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND CODIGO = " & SQL_FORMATO(TXT_CODIGO.Text, 6)
        If INT_ACCION = 1 Then
            ' When editing, the row's own ID is excluded. For example, editing ID 7 with code A1
            ' passes if only ID 7 holds A1. It is rejected if non-deleted ID 9 also holds it,
            ' because the query returns 9, which is greater than 0.
            SQL_FORM = SQL_FORM & " AND ID <> " & LID_LOCAL
        End If
        If MOD_ACCESO_DATOS.LNG_SCALAR(SQL_FORM, "") > 0 Then
            MsgBox("YA EXISTE UNA REFERENCIA CON ESTE CÓDIGO")
            TXT_CODIGO.Focus()
            Return False
        End If

        If TXT_DESCRIPCION.Text = "" Then
            MsgBox("EL CAMPO DESCRIPCION DE REFERENCIA NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_DESCRIPCION.Focus()
            Return False
        End If


        Return True
    End Function

    Private Sub TXT_PRECIO_VENTA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_PRECIO_VENTA.KeyPress
        ' Only digits, backspace (Chr(8)) and a comma as decimal separator are allowed; any other
        ' key is blanked.
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> "," Then
            e.KeyChar = ""
        End If

        If e.KeyChar = "," Then
            ' A second comma is blanked, so with "12,5" already typed another comma is not
            ' accepted.
            If InStr(TXT_PRECIO_VENTA.Text, e.KeyChar) > 0 Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same filter as the sale price: digits, backspace and at most one comma.
    ''' </summary>
    Private Sub TXT_PRECIO_COMPRA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_PRECIO_COMPRA.KeyPress
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> "," Then
            e.KeyChar = ""
        End If

        If e.KeyChar = "," Then
            If InStr(TXT_PRECIO_COMPRA.Text, e.KeyChar) > 0 Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    Private Sub TXT_STOCK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_STOCK.KeyPress
        ' Stock takes no comma, so only whole numbers can be typed.
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> Chr(8) Then
            e.KeyChar = ""
        End If
    End Sub
End Class
