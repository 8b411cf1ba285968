Imports System.Data.OleDb

''' <summary>
''' Un movimiento de TBL_GASTOS: ingreso (TIPO 1) o gasto (TIPO 2). Un cobro de una deuda lleva en
''' IMPAGO el ID de la deuda de TBL_DEUDAS.
''' </summary>
Public Class FRM_GASTOS_DETALLE
    ''' <summary>
    ''' Mode given to Ficha. MODIFICAR makes the save an UPDATE of LID_LOCAL and the delete a soft
    ''' delete. Any other value makes the save an INSERT and makes the delete a plain close.
    ''' </summary>
    Private INT_ACCION As Integer
    Private LID_LOCAL As Long
    ''' <summary>
    ''' Debt this movement collects, 0 for none. It comes from Ficha when adding and from the IMPAGO
    ''' column when editing. Only the INSERT writes it, so an edit never changes the link.
    ''' </summary>
    Private LID_IMPAGO As Long
    Private SQL_FORM As String = ""

    Private Sub FRM_GASTOS_DETALLE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' 1: modifica el movimiento LID. 2: movimiento nuevo; LID es la deuda que se cobra (0 ninguna).
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        ' Both IDs are reset before the mode sets one of them, so a value from an earlier call
        ' cannot reach the save.
        LID_LOCAL = 0
        LID_IMPAGO = 0
        ' The combo is filled before LIMPIAR, because its SelectedValue = 1 can only pick an item
        ' once the list holds it.
        LLENAR_COMBO(CMB_FPAGO, "SELECT * FROM TBL_AUX_FPAGO", "FPAGO", "ID")
        LIMPIAR()
        Select Case sACCION
            Case INT_ACCIONES.MODIFICAR
                LID_LOCAL = LID
                CARGAR(LID_LOCAL)
            Case INT_ACCIONES.AÑADIR
                LID_IMPAGO = LID
                ' El cobro de una deuda es un ingreso.
                If LID_IMPAGO > 0 Then RB_INGRESO.Checked = True
        End Select
        TXT_DESCRIPCION.Select()
        ' Blocks until save, exit or delete disposes the form.
        Me.ShowDialog()
    End Sub

    Private Sub LIMPIAR()
        DTP_FECHA.Value = Today
        TXT_DESCRIPCION.Text = ""
        RB_GASTO.Checked = True
        TXT_IMPORTE.Text = ""
        CMB_FPAGO.SelectedValue = 1L
    End Sub

    Private Sub CARGAR(ByVal LID As Long)
        Dim CN As New OleDbConnection(STR_CADENA_CONEXION)
        Try
            CN.Open()
            Dim CM As New OleDbCommand("SELECT * FROM TBL_GASTOS WHERE ID = ?", CN)
            CM.Parameters.AddWithValue("@ID", LID)
            Dim DR As OleDbDataReader = CM.ExecuteReader
            ' With no row for the ID the loop never runs, and the fields keep the LIMPIAR
            ' defaults.
            While DR.Read
                If DR("FECHA") IsNot DBNull.Value Then DTP_FECHA.Text = STR_FORMATO(DR("FECHA").ToString, 1, 2)
                TXT_DESCRIPCION.Text = STR_FORMATO(DR("DESCRIPCION").ToString.Trim, 6, 2)
                ' Only TIPO 1 is an income. Any other value, NULL included (LNG_FILTRO gives 0),
                ' shows as an expense.
                RB_INGRESO.Checked = (LNG_FILTRO(DR("TIPO")) = 1)
                RB_GASTO.Checked = Not RB_INGRESO.Checked
                TXT_IMPORTE.Text = STR_FORMATO(DR("IMPORTE").ToString, 3, 2)
                CMB_FPAGO.SelectedValue = LNG_FILTRO(DR("FPAGO"))
                LID_IMPAGO = LNG_FILTRO(DR("IMPAGO"))
            End While
            DR.Close()
            CM.Dispose()
        Catch ex As Exception
            MsgBox("ERROR CARGANDO LOS DATOS", MsgBoxStyle.Exclamation)
        Finally
            CN.Dispose()
        End Try
    End Sub

    Private Function VALIDAR_CONTROLES() As Boolean
        If TXT_DESCRIPCION.Text.Trim = "" Then
            MsgBox("EL CAMPO DESCRIPCION NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_DESCRIPCION.Focus()
            Return False
        End If
        ' DBL_FILTRO gives 0 for empty or non-numeric text, so those are rejected too. A negative
        ' amount passes and is stored as its absolute value.
        If DBL_FILTRO(TXT_IMPORTE.Text) = 0 Then
            MsgBox("EL CAMPO IMPORTE NO PUEDE VALER 0 ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_IMPORTE.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        If Not VALIDAR_CONTROLES() Then Exit Sub
        If INT_ACCION = INT_ACCIONES.MODIFICAR Then
            SQL_FORM = "UPDATE TBL_GASTOS SET FECHA = ?, DESCRIPCION = ?, TIPO = ?, IMPORTE = ?, FPAGO = ? WHERE ID = ?"
        Else
            SQL_FORM = "INSERT INTO TBL_GASTOS (FECHA, DESCRIPCION, TIPO, IMPORTE, FPAGO, IMPAGO, ELIMINADO) VALUES (?, ?, ?, ?, ?, ?, 0)"
        End If
        Dim CN As New OleDbConnection(STR_CADENA_CONEXION)
        Try
            CN.Open()
            Dim CM As New OleDbCommand(SQL_FORM, CN)
            CM.Parameters.AddWithValue("@FECHA", DTP_FECHA.Value.Date)
            CM.Parameters.AddWithValue("@DESCRIPCION", TXT_DESCRIPCION.Text.Trim)
            CM.Parameters.AddWithValue("@TIPO", If(RB_INGRESO.Checked, 1, 2))
            ' The sign is dropped and TIPO carries the direction. For example, "-25,50" under a
            ' decimal-comma culture with Gasto checked stores 25.5 and TIPO 2.
            CM.Parameters.AddWithValue("@IMPORTE", Math.Abs(DBL_FILTRO(TXT_IMPORTE.Text)))
            CM.Parameters.AddWithValue("@FPAGO", COMBO_FORMATO(CMB_FPAGO))
            ' Parameters bind by position, so this sixth value fills WHERE ID in the UPDATE and
            ' IMPAGO in the INSERT. Adding a column means keeping this order in both statements.
            CM.Parameters.AddWithValue("@ID", If(INT_ACCION = INT_ACCIONES.MODIFICAR, LID_LOCAL, LID_IMPAGO))
            CM.ExecuteNonQuery()
            CM.Dispose()
            ' The form closes only when the statement succeeded. On an error it stays open with
            ' the entered data.
            Me.Dispose()
        Catch ex As Exception
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
        Finally
            CN.Dispose()
        End Try
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Select Case INT_ACCION
            Case INT_ACCIONES.AÑADIR
                Me.Dispose()
            Case INT_ACCIONES.MODIFICAR
                ' Only Yes deletes; No and Cancel leave the form open.
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
                    ' Soft delete: the row stays in TBL_GASTOS with ELIMINADO = 1. If the update
                    ' fails, the form stays open.
                    If SQL_QUERY("UPDATE TBL_GASTOS SET ELIMINADO = 1 WHERE ID = " & LID_LOCAL) Then
                        Me.Dispose()
                    Else
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                    End If
                End If
        End Select
    End Sub
End Class
