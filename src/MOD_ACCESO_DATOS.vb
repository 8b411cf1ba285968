Imports System.Data.OleDb
Imports System.Data.SqlClient

''' <summary>
''' Wraps database access for the rest of the program: CONEXION builds the OLE DB connection string
''' into the shared STR_CADENA_CONEXION, and every OLE DB helper falls back to it when no connection
''' string is passed, so CONEXION has to succeed first. Each call opens its own connection, runs one
''' SQL text and reports OLE DB errors with a message box and a sentinel value (False, "", 0 or -1)
''' instead of throwing. LLENAR_GRID and LLENAR_COMBO bind query results to WinForms controls.
''' ASIGNAR_DATASET fills report DataSets, using DTT, STR_SCALAR and IMAGETOBYTE to build the
''' company header row in memory. The last region repeats the non-query and scalar helpers over
''' SqlClient, with a required connection string and no message boxes.
''' </summary>
Module MOD_ACCESO_DATOS

    Public Function SQL_QUERY(ByVal STR_QUERY As String, Optional ByVal CADENA_CONEXION As String = "") As Boolean
        'EJECUTA INSTRUCCIONES QUE NO DEVUELVEN NINGÚN RESULTADO (ALTER,UPDATE, ETC..) 
        'EN CASO DE ERROR DEVUELVE FALSE
        If CADENA_CONEXION = "" Then
            ' An empty argument means the shared string set by CONEXION.
            CADENA_CONEXION = STR_CADENA_CONEXION
        End If

        ' Connection and command are created before Try so the Finally block can dispose both
        ' whatever happens inside.
        Dim CN As New OleDbConnection(CADENA_CONEXION)
        Dim CM As New OleDbCommand(STR_QUERY, CN)
        Try
            CN.Open()
            CM.ExecuteNonQuery()
            CN.Close()
            Return True
        Catch EX As OleDbException
            ' Only OleDbException is caught. Any other exception reaches the caller after Finally
            ' has run.
            MsgBox(EX.Message)
            Return False
        Finally
            CN.Dispose()
            CN = Nothing
            CM.Dispose()
            CM = Nothing
        End Try
    End Function

    Public Function STR_SCALAR(ByVal STR As String, Optional ByVal CADENA_CONEXION As String = "") As String

        ' An empty query returns "" without opening a connection, so "" can mean empty input, no
        ' row, a NULL value or an error.
        If STR = "" Then Return ""

        If CADENA_CONEXION = "" Then
            CADENA_CONEXION = STR_CADENA_CONEXION
        End If

        Dim CN As New OleDbConnection(CADENA_CONEXION)
        Try
            CN.Open()
            Dim CM As New OleDbCommand(STR, CN)
            Dim OBJ As Object
            OBJ = CM.ExecuteScalar
            ' ExecuteScalar gives Nothing when the query returns no rows and DBNull when the first
            ' column is NULL. Both become "".
            If OBJ Is Nothing Or IsDBNull(OBJ) Then
                Return ""
            End If
            ' Numbers and dates are turned into text with the current culture.
            Return OBJ.ToString
        Catch EX As OleDbException
            MsgBox(EX.Message)
            Return ""
        Finally
            CN.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Return Nothing on an empty query becomes 0 for a Long. The result is 0 for empty input or a
    ''' NULL scalar, -1 for an OleDbException, and otherwise the value itself.
    ''' </summary>
    Public Function LNG_SCALAR(ByVal STR As String, Optional ByVal CADENA_CONEXION As String = "") As Long

        'EJECUTA QUERY TIPO SELECT COUNT(*) FROM..., O VALORES MAXIMO O MINIMO
        '(DEVUELVE UN VALOR NUMERICO, -1 EN CASO DE ERROR)

        If STR = "" Then Return Nothing

        If CADENA_CONEXION = "" Then
            CADENA_CONEXION = STR_CADENA_CONEXION
        End If

        Dim CN As New OleDbConnection(CADENA_CONEXION)

        Try
            CN.Open()
            Dim CM As New OleDbCommand(STR, CN)
            ' MAX or MIN over no rows gives DBNull and returns 0, just as COUNT(*) over an empty
            ' table does. The statement runs once for this test and once more below for the value.
            If IsDBNull(CM.ExecuteScalar) Then
                Return 0
            End If
            ' The Object result is converted implicitly to Long with banker's rounding, so a MAX
            ' of 2.5 returns 2. A result that cannot be converted throws an exception that the
            ' OleDbException handler does not catch.
            Return CM.ExecuteScalar
        Catch EX As OleDbException
            MsgBox(EX.Message)
            Return -1
        Finally
            CN.Dispose()
            CN = Nothing
        End Try


    End Function


    ''' <summary>
    ''' Same contract as LNG_SCALAR but keeps decimals. A real result of -1 looks the same as the
    ''' error value.
    ''' </summary>
    Public Function DBL_SCALAR(ByVal STR As String, Optional ByVal CADENA_CONEXION As String = "") As Double

        'EJECUTA QUERY TIPO SELECT COUNT(*) FROM..., O VALORES MAXIMO O MINIMO
        '(DEVUELVE UN VALOR NUMERICO, -1 EN CASO DE ERROR)

        If STR = "" Then Return Nothing

        If CADENA_CONEXION = "" Then
            CADENA_CONEXION = STR_CADENA_CONEXION
        End If

        Dim CN As New OleDbConnection(CADENA_CONEXION)

        Try
            CN.Open()
            Dim CM As New OleDbCommand(STR, CN)
            If IsDBNull(CM.ExecuteScalar) Then
                Return 0
            End If
            ' The statement runs again here to get the value, which is converted implicitly to
            ' Double.
            Return CM.ExecuteScalar
        Catch EX As OleDbException
            MsgBox(EX.Message)
            Return -1
        Finally
            CN.Dispose()
            CN = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns the number of rows bound, or -1 on an OleDbException. An empty result returns 0 and
    ''' still sets up the columns.
    ''' </summary>
    Public Function LLENAR_GRID(ByRef GRID As DataGridView, ByVal STR_SQL As String, Optional ByVal BLN_ORDENABLE As Boolean = True) As Long

        'ESTA FUNCION LLENA EL GRID SEGUN EL QUERY PASADO POR PARAMETRO
        'DEVUELVE NUMERO DE FILAS DEL SELECT

        Dim CN As New OleDbConnection(STR_CADENA_CONEXION)
        ' The connection opens before Try, so a failure to open reaches the caller instead of the
        ' message box.
        CN.Open()
        Dim CM As New OleDbCommand(STR_SQL, CN)
        Dim DP As New OleDbDataAdapter(CM)
        Dim DS As DataSet

        Try
            DS = New DataSet
            DP.Fill(DS)
            ' Clearing DataSource first drops the old binding, so the columns are generated again
            ' from the new table.
            GRID.DataSource = Nothing
            ' Only the first result set is bound. The loop below finds the generated grid columns
            ' by the table's column names.
            GRID.DataSource = DS.Tables(0)

            With GRID
                GRID.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                GRID.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            Dim dcCurrentColumn As DataColumn

            Dim STR_NAME_COLUMN As String = ""
            Dim STR_DATA_TYPE_COLUMN As String = ""

            For Each dcCurrentColumn In DS.Tables(0).Columns

                ' DataType.Name gives .NET type names such as "Int32", "Double", "Decimal",
                ' "DateTime", "String" or "Boolean". Types not listed below, such as Int16, keep
                ' the grid's default style.
                STR_DATA_TYPE_COLUMN = dcCurrentColumn.DataType.Name.ToUpper
                STR_NAME_COLUMN = dcCurrentColumn.ColumnName.ToUpper

                ' With BLN_ORDENABLE False, header clicks no longer sort any column.
                If BLN_ORDENABLE = False Then
                    GRID.Columns(STR_NAME_COLUMN).SortMode = DataGridViewColumnSortMode.NotSortable
                End If

                Select Case STR_DATA_TYPE_COLUMN
                    Case "INT64", "INT32", "INTEGER", "BYTE"
                        ' Integer key columns are hidden by name prefix. "IDCLIENTE" is hidden,
                        ' but so is any integer column that merely starts with ID, such as
                        ' "IDIOMA".
                        If Left(STR_NAME_COLUMN, 2) = "ID" Then    'Con tratamiento para ocultar ID 
                            GRID.Columns(STR_NAME_COLUMN).Visible = False
                        Else
                            GRID.Columns(STR_NAME_COLUMN).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                            GRID.Columns(STR_NAME_COLUMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                    Case "DOUBLE", "SINGLE", "FLOAT", "NUMERIC", "DECIMAL"

                        ' Discounts are tested before the money prefixes. A DTO_LINEA value of
                        ' 0.0446 shows as about 4.46 % because "P" multiplies by 100.
                        If Left(STR_NAME_COLUMN, 3) = "DTO" Or Left(STR_NAME_COLUMN, 9) = "DESCUENTO" Then
                            GRID.Columns(STR_NAME_COLUMN).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                            GRID.Columns(STR_NAME_COLUMN).DefaultCellStyle.Format = "P" ' Aparece el % (4,46%) 
                            GRID.Columns(STR_NAME_COLUMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        ElseIf Left(STR_NAME_COLUMN, 6) = "PRECIO" Or Left(STR_NAME_COLUMN, 7) = "IMPORTE" Or Left(STR_NAME_COLUMN, 5) = "BRUTO" Or Left(STR_NAME_COLUMN, 3) = "IVA" Or Left(STR_NAME_COLUMN, 3) = "PVP" Or Left(STR_NAME_COLUMN, 3) = "PVC" Or Left(STR_NAME_COLUMN, 3) = "IVA" Or Left(STR_NAME_COLUMN, 4) = "BASE" Or Left(STR_NAME_COLUMN, 5) = "TOTAL" Then
                            GRID.Columns(STR_NAME_COLUMN).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                            GRID.Columns(STR_NAME_COLUMN).DefaultCellStyle.Format = "C2" 'SIMBOLO MONETARIO
                            GRID.Columns(STR_NAME_COLUMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Else
                            ' Any other decimal number gets "N2". 1234.5 shows as 1,234.50 under
                            ' an English culture.
                            GRID.Columns(STR_NAME_COLUMN).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                            GRID.Columns(STR_NAME_COLUMN).DefaultCellStyle.Format = "N2"
                            GRID.Columns(STR_NAME_COLUMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If

                    Case "DATETIME"
                        GRID.Columns(STR_NAME_COLUMN).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        ' "d" is the culture's short date pattern, so the time part is dropped.
                        GRID.Columns(STR_NAME_COLUMN).DefaultCellStyle.Format = "d"    'Solo fecha, sin hora
                        GRID.Columns(STR_NAME_COLUMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case "STRING"
                        If Left(STR_NAME_COLUMN, 2) = "ID" Then
                            GRID.Columns(STR_NAME_COLUMN).Visible = False
                        ElseIf Left(STR_NAME_COLUMN, 5) = "FECHA" Or Left(STR_NAME_COLUMN, 4) = "HORA" Or Left(STR_NAME_COLUMN, 5) = "TELEF" Or Left(STR_NAME_COLUMN, 5) = "MOVIL" Then
                            GRID.Columns(STR_NAME_COLUMN).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                            GRID.Columns(STR_NAME_COLUMN).DefaultCellStyle.Format = "d"    'Solo fecha, sin hora
                            GRID.Columns(STR_NAME_COLUMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ElseIf Left(STR_NAME_COLUMN, 3) = "COD" Or Left(STR_NAME_COLUMN, 4) = "TIPO" Or Left(STR_NAME_COLUMN, 2) = "OR" Or Left(STR_NAME_COLUMN, 5) = "SERIE" Or Left(STR_NAME_COLUMN, 3) = "DNI" Or Left(STR_NAME_COLUMN, 3) = "NIF" Or Left(STR_NAME_COLUMN, 5) = "EMAIL" Or Left(STR_NAME_COLUMN, 5) = "FORMA" Or Left(STR_NAME_COLUMN, 5) = "FPAGO" Then
                            GRID.Columns(STR_NAME_COLUMN).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                            GRID.Columns(STR_NAME_COLUMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        ElseIf Left(STR_NAME_COLUMN, 6) = "NUMERO" Or Left(STR_NAME_COLUMN, 8) = "CANTIDAD" Then
                            GRID.Columns(STR_NAME_COLUMN).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                            GRID.Columns(STR_NAME_COLUMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Else
                            ' Text columns not matched above share the leftover width through
                            ' Fill.
                            GRID.Columns(STR_NAME_COLUMN).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                            GRID.Columns(STR_NAME_COLUMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        End If
                    Case "BOOLEAN"
                        GRID.Columns(STR_NAME_COLUMN).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                        GRID.Columns(STR_NAME_COLUMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End Select
            Next

            GRID.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            LLENAR_GRID = DS.Tables(0).Rows.Count
        Catch EX As OleDbException
            MsgBox(EX.Message)
            LLENAR_GRID = -1
        Finally
            ' Finally releases the adapter and the connection on both the success and the error
            ' path.
            DP.Dispose()
            CN.Dispose()
            CN = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Binds the first result set as the combo's list. STR_CAMPO_VISIBLE and STR_CAMPO_VALOR must
    ''' name columns the query returns.
    ''' </summary>
    Public Sub LLENAR_COMBO(ByVal COMBO As ComboBox, ByVal STR_SQL As String, ByVal STR_CAMPO_VISIBLE As String, ByVal STR_CAMPO_VALOR As String)

        'ESTA FUNCION LLENA EL COMBO SEGUN EL QUERY PASADO POR PARAMETRO

        Dim CN As New OleDbConnection(STR_CADENA_CONEXION)
        ' As in LLENAR_GRID, opening happens before Try, so a failure to open is not caught here.
        CN.Open()
        Dim CM As New OleDbCommand(STR_SQL, CN)
        Dim DP As New OleDbDataAdapter(CM)

        Try
            Dim DS As New DataSet
            DP.Fill(DS)
            ' Clearing DataSource before the new binding keeps DisplayMember and ValueMember from
            ' being checked against the old table.
            COMBO.DataSource = Nothing
            COMBO.DataSource = DS.Tables(0)
            COMBO.DisplayMember = STR_CAMPO_VISIBLE
            COMBO.ValueMember = STR_CAMPO_VALOR

            ' Clearing the text and setting SelectedValue to -1 leaves no item chosen after
            ' binding, unless some row's value column holds -1.
            COMBO.Text = ""
            COMBO.SelectedValue = -1

        Catch EX As OleDbException
            MsgBox(EX.Message)
        Finally
            DP.Dispose()
            DP = Nothing
            CN.Dispose()
            CN = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Sets STR_CADENA_CONEXION from the database file path passed in, then checks it with one
    ''' read. The new string stays set even when the check fails.
    ''' </summary>
    Public Function CONEXION(ByVal STR_BASE_DATOS As String) As Boolean
        'FUNCION QUE CONFIGURA LA CADENA DE CONEXION CON LA BASE DE DATOS ACCESS (RUTA DEL ACCESS)
        'LUEGO PRUEBA EL ACCESO A LA TABLA TBL_AUX_TIPO_IVA CON UN READER
        'PARA COMPROBAR QUE SE CONECTO CON EL ACCESS CORRECTAMENTE.
        'UNA VEZ HECHO ESTO DEVUELVE FALSE O TRUE

        STR_CADENA_CONEXION = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & STR_BASE_DATOS & ";User ID=Admin;Jet OLEDB:Database Password=<DATABASE_PASSWORD>;"

        Dim CN As New OleDbConnection(STR_CADENA_CONEXION)
        Dim CM As OleDbCommand
        Try
            CN.Open()
            Dim DR As OleDbDataReader
            ' The check needs a TBL_AUX_TIPO_IVA row with DEFECTO = -1, the value a true field has
            ' here. A reachable file with no such row still ends with False.
            Dim QUERY As String = "SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DEFECTO = -1"
            CM = New OleDbCommand(QUERY, CN)
            ' CommandTimeout is in seconds.
            CM.CommandTimeout = 500
            DR = CM.ExecuteReader
            ' True is returned as soon as one row is read. When no row is read, control runs to
            ' the end and the function returns its default False.
            If (DR.Read()) Then
                Return True
            End If
            DR.Close()
            CM.Dispose()
        Catch er As Exception
            ' Any exception, not only an OLE DB one, ends in this message and False.
            MsgBox("NO SE HA PODIDO CONECTAR CON EL SERVIDOR ... ", MsgBoxStyle.Exclamation)
            Return False
        Finally
            CN.Dispose()
            CN = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Gives the next key value for STR_TABLA: 1 for an empty table, the current maximum plus one
    ''' otherwise, and -1 on an OleDbException.
    ''' </summary>
    Public Function OBTENER_ID(ByVal STR_TABLA As String, ByVal STR_CAMPO As String, Optional ByVal BLN_AUTONUMERICO As Boolean = False, Optional ByVal CADENA_CONEXION As String = "") As Long
        'FUNCION QUE RECUPERA EL ID DE LAS TABLAS,
        'SI EL PARAMETRO SON CAMPOS AUTONUMERICO SE DEBERÁ INDICAR ESTE TAMBIÉN
        'SINO, SE DEVUELVE EL VALOR MAXIMO NUMERICO DEL CAMPO MAS UNO

        If CADENA_CONEXION = "" Then
            CADENA_CONEXION = STR_CADENA_CONEXION
        End If

        Dim CN As New OleDbConnection(CADENA_CONEXION)
        Dim STR As String
        If BLN_AUTONUMERICO Then
            ' The identity path uses the SQL Server function IDENT_CURRENT on the DBO schema, so
            ' it only works when the connection points to such a server.
            STR = "SELECT IDENT_CURRENT('DBO." & STR_TABLA & "')"
        Else
            ' Only rows whose field passes ISNUMERIC = -1 count. With numeric values 3, 41 and 7
            ' the maximum is 41, so 42 is returned.
            STR = "SELECT MAX(" & STR_CAMPO.ToUpper & ") FROM " & STR_TABLA.ToUpper & " WHERE ISNUMERIC(" & STR_CAMPO.ToUpper & ") = -1"
        End If

        Try
            CN.Open()
            Dim CM As New OleDbCommand(STR, CN)
            ' No rows, or no numeric values, give a NULL maximum, so the first key is 1.
            If IsDBNull(CM.ExecuteScalar) Then
                Return 1
            Else
                If BLN_AUTONUMERICO Then
                    ' When the identity table has no rows, TRUNCATE TABLE resets its counter so
                    ' the next insert starts again at 1, which matches the value returned.
                    If LNG_SCALAR("SELECT COUNT(*) FROM DBO." & STR_TABLA, CADENA_CONEXION) = 0 Then
                        'Si las autonumericas estan a cero se limpia la tabla
                        SQL_QUERY("TRUNCATE TABLE " & STR_TABLA, CADENA_CONEXION)
                        Return 1
                    End If
                End If
                ' The scalar query runs again here and its result is converted with CLng before
                ' adding 1.
                Return CLng(CM.ExecuteScalar) + 1
            End If

        Catch EX As OleDbException
            MsgBox(EX.Message)
            Return -1
        Finally
            CN.Dispose()
            CN = Nothing
        End Try

    End Function


#Region "DATASET DEL REPORT"
    ''' <summary>
    ''' Loads the tables for the named report file into DS_ERP and returns how many were read from
    ''' the database. Names match without regard to case. An unknown name adds nothing and returns
    ''' 0.
    ''' </summary>
    Public Function ASIGNAR_DATASET(ByVal STR_REPORT As String, ByRef DS_ERP As DataSet) As Integer

        Dim STR_TABLE_CONTROL As String = ""
        Dim STR_TABLE1 As String = ""
        Dim STR_TABLE2 As String = ""

        ASIGNAR_DATASET = 0

        Select Case UCase(STR_REPORT)

            Case "PRESUPUESTO.RPT"
                STR_TABLE_CONTROL = "CS_REPORT_DATOS_CONTROL"
                STR_TABLE1 = "CS_REPORT_PRESUPUESTOS_RESUMEN"
                STR_TABLE2 = "CS_REPORT_PRESUPUESTOS_LINEAS"

            Case "FACTURA VENTA A4.RPT"
                STR_TABLE_CONTROL = "CS_REPORT_DATOS_CONTROL"
                STR_TABLE1 = "CS_REPORT_FACTURAS_RESUMEN"
                STR_TABLE2 = "CS_REPORT_FACTURAS_LINEAS"

            Case "FACTURA VENTA TICKET.RPT"
                STR_TABLE_CONTROL = "CS_REPORT_DATOS_CONTROL"
                STR_TABLE1 = "CS_REPORT_FACTURAS_RESUMEN"
                STR_TABLE2 = "CS_REPORT_FACTURAS_LINEAS"

            Case "CAJA ARQUEO.RPT"
                STR_TABLE_CONTROL = "CS_REPORT_TOTAL_CAJA"
                STR_TABLE1 = "TBL_FACTURAS_SUBTOTALES"

            Case "VENCIMIENTO.RPT"
                STR_TABLE_CONTROL = "CS_REPORT_DATOS_CONTROL"
                STR_TABLE1 = "CS_REPORT_VENCIMIENTOS_RESUMEN"
                STR_TABLE2 = "CS_REPORT_VENCIMIENTOS_LINEAS"

            Case "LISTADO PRECIOS.RPT"
                STR_TABLE_CONTROL = "CS_REPORT_DATOS_CONTROL"
                STR_TABLE1 = "CS_REPORT_PRECIOS"

            Case "RECIBO.RPT"
                STR_TABLE_CONTROL = "CS_REPORT_DATOS_CONTROL"
                STR_TABLE1 = "CS_REPORT_RECIBOS"

            Case "CLIENTE OPTOMETRIA.RPT"
                STR_TABLE_CONTROL = "CS_REPORT_DATOS_CONTROL"
                STR_TABLE1 = "CS_REPORT_OPTOMETRIAS"

            Case "LISTADO FACTURAS.RPT"
                STR_TABLE_CONTROL = "CS_REPORT_FACTURAS"

            Case "LISTADO VENCIMIENTOS.RPT"
                STR_TABLE_CONTROL = "CS_REPORT_VENCIMIENTOS"

            Case "CONTROL EMPLEADOS.RPT"
                STR_TABLE_CONTROL = "CS_REPORT_CONTROL_EMPLEADOS"

            Case "ETIQUETAS REFERENCIAS.RPT"
                STR_TABLE_CONTROL = "CS_REPORTS_ETIQUETAS_REF1"

            Case "ETIQUETAS REFERENCIAS DET.RPT"
                STR_TABLE_CONTROL = "CS_REPORTS_ETIQUETAS_REF2"

        End Select

        ' The connection is never opened here: each OleDbDataAdapter.Fill opens and closes it.
        ' Errors are not caught and reach the caller.
        Dim CN As New OleDbConnection(STR_CADENA_CONEXION)

        If STR_TABLE_CONTROL <> "" Then

            ' For these three reports the control table is built in memory by DTT instead of being
            ' read, and it is not counted. PRESUPUESTO.RPT returns 2 while the DataSet holds 3
            ' tables.
            If UCase(STR_REPORT) = "PRESUPUESTO.RPT" Or UCase(STR_REPORT) = "FACTURA VENTA A4.RPT" Or UCase(STR_REPORT) = "CLIENTE OPTOMETRIA.RPT" Then

                DS_ERP.Tables.Add(DTT)
                ' Renaming Tables(0) names the DTT table only when DS_ERP arrived with no tables.
                DS_ERP.Tables(0).TableName = "CS_REPORT_DATOS_CONTROL"

            Else

                Dim AD As New OleDbDataAdapter("SELECT * FROM " & STR_TABLE_CONTROL, CN)
                ' Fill with a table name creates that table or adds rows to an existing table of
                ' the same name, so calling this twice on one DataSet doubles the rows.
                AD.Fill(DS_ERP, STR_TABLE_CONTROL)

                ASIGNAR_DATASET += 1

            End If


        End If

        If STR_TABLE1 <> "" Then
            Dim AD2 As New OleDbDataAdapter("SELECT * FROM " & STR_TABLE1, CN)
            AD2.Fill(DS_ERP, STR_TABLE1)

            ASIGNAR_DATASET += 1

        End If

        If STR_TABLE2 <> "" Then
            Dim AD3 As New OleDbDataAdapter("SELECT * FROM " & STR_TABLE2, CN)
            AD3.Fill(DS_ERP, STR_TABLE2)

            ASIGNAR_DATASET += 1
        End If

    End Function

    ''' <summary>
    ''' Builds a one-row header table with the columns of CS_REPORT_DATOS_CONTROL. Each field comes
    ''' from its own STR_SCALAR query, so each field opens its own connection.
    ''' </summary>
    Public Function DTT() As DataTable


        Dim DT As New DataTable


        DT.Columns.Add(New Data.DataColumn("NOMBRE", GetType(String)))
        DT.Columns.Add(New Data.DataColumn("ACTIVIDAD", GetType(String)))
        DT.Columns.Add(New Data.DataColumn("NIF", GetType(String)))
        DT.Columns.Add(New Data.DataColumn("DIRECCION", GetType(String)))
        DT.Columns.Add(New Data.DataColumn("POBLACION", GetType(String)))
        DT.Columns.Add(New Data.DataColumn("PROVINCIA", GetType(String)))
        DT.Columns.Add(New Data.DataColumn("CODIGO_POSTAL", GetType(String)))
        DT.Columns.Add(New Data.DataColumn("GERENTE", GetType(String)))
        DT.Columns.Add(New Data.DataColumn("TELEFONO", GetType(String)))
        DT.Columns.Add(New Data.DataColumn("IMAGEN", GetType(Byte())))
        DT.Columns.Add(New Data.DataColumn("TEXTOPIE1", GetType(String)))
        DT.Columns.Add(New Data.DataColumn("TEXTOPIE2", GetType(String)))


        Dim DR As DataRow = DT.NewRow
        ' Fields come from the ACTIVO = -1 row of either TBL_DATOS_CONTROL or
        ' CS_REPORT_DATOS_CONTROL. When no row matches, the field is "".
        DR("NOMBRE") = STR_SCALAR("SELECT NOMBRE FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1")
        DR("ACTIVIDAD") = STR_SCALAR("SELECT ACTIVIDAD FROM CS_REPORT_DATOS_CONTROL WHERE ACTIVO = -1")
        DR("NIF") = STR_SCALAR("SELECT NIF FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1")
        DR("DIRECCION") = STR_SCALAR("SELECT DIRECCION FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1")
        DR("POBLACION") = STR_SCALAR("SELECT POBLACION FROM CS_REPORT_DATOS_CONTROL WHERE ACTIVO = -1")
        DR("PROVINCIA") = STR_SCALAR("SELECT PROVINCIA FROM CS_REPORT_DATOS_CONTROL WHERE ACTIVO = -1")
        DR("CODIGO_POSTAL") = STR_SCALAR("SELECT CODIGO_POSTAL FROM CS_REPORT_DATOS_CONTROL WHERE ACTIVO = -1")
        DR("GERENTE") = STR_SCALAR("SELECT GERENTE FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1")
        DR("TELEFONO") = STR_SCALAR("SELECT TELEFONO FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1")

        ' IMAGEN holds a file path. An empty value uses the built-in resource image.
        Dim STR_IMAGE As String = STR_SCALAR("SELECT IMAGEN FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1")
        If STR_IMAGE = "" Then
            DR("IMAGEN") = IMAGETOBYTE(My.Resources.Iconos.Imagine)
        Else
            ' Using disposes the image once its bytes are copied. A missing or unreadable file
            ' throws from Image.FromFile, and nothing here catches it.
            Using IMG As Image = Image.FromFile(STR_IMAGE)
                DR("IMAGEN") = IMAGETOBYTE(IMG)
            End Using
        End If


        DR("TEXTOPIE1") = STR_SCALAR("SELECT TEXTOPIE1 FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1")
        DR("TEXTOPIE2") = STR_SCALAR("SELECT TEXTOPIE2 FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1")

        DT.Rows.Add(DR)

        Return DT

    End Function


    ''' <summary>
    ''' Encodes the image in its own RawFormat. The result is Nothing for a Nothing image or when
    ''' saving throws.
    ''' </summary>
    Public Function IMAGETOBYTE(ByVal PIMAGEN As Image) As Byte()

        Try
            If Not IsNothing(PIMAGEN) Then
                Dim DATA_IMAGEN() As Byte
                Dim MS As New System.IO.MemoryStream
                PIMAGEN.Save(MS, PIMAGEN.RawFormat)
                DATA_IMAGEN = MS.ToArray
                MS.Close()
                Return DATA_IMAGEN
            Else
                Return Nothing
            End If
        Catch er As Exception
            Return Nothing
        End Try


    End Function
#End Region

#Region "IMAGENES REPOSITORIO"
    ''' <summary>
    ''' Same contract as SQL_QUERY over SqlClient, but without a message box. A SqlException only
    ''' returns False, and other exceptions reach the caller.
    ''' </summary>
    Public Function SQL_QUERY_IMAGINE(ByVal STR_QUERY As String, ByVal CADENA_CONEXION As String) As Boolean
        'EJECUTA INSTRUCCIONES QUE NO DEVUELVEN NINGÚN RESULTADO (ALTER,UPDATE, ETC..) 
        'EN CASO DE ERROR DEVUELVE FALSE
        Dim CN As New SqlConnection(CADENA_CONEXION)
        Dim CM As New SqlCommand(STR_QUERY, CN)
        Try
            CN.Open()
            CM.ExecuteNonQuery()
            CN.Close()
            Return True
        Catch EX As SqlException
            Return False
        Finally
            CN.Dispose()
            CN = Nothing
            CM.Dispose()
            CM = Nothing
        End Try
    End Function


    ''' <summary>
    ''' Same result codes as LNG_SCALAR: 0 for empty input or NULL. Because every Exception is
    ''' caught, conversion failures also return -1 silently.
    ''' </summary>
    Public Function LNG_SCALAR_IMAGINE(ByVal STR As String, ByVal CADENA_CONEXION As String) As Long

        If STR = "" Then Return Nothing

        Dim CN As New SqlConnection(CADENA_CONEXION)

        Try
            CN.Open()
            Dim CM As New SqlCommand(STR, CN)
            If IsDBNull(CM.ExecuteScalar) Then
                Return 0
            End If
            Return CM.ExecuteScalar
        Catch EX As Exception
            Return -1
        Finally
            CN.Dispose()
            CN = Nothing
        End Try

    End Function


    ''' <summary>
    ''' SqlClient version of STR_SCALAR. No row, NULL, empty input or a SqlException all return "",
    ''' and nothing is shown to the user.
    ''' </summary>
    Public Function STR_SCALAR_IMAGINE(ByVal STR As String, ByVal CADENA_CONEXION As String) As String

        If STR = "" Then Return ""


        Dim CN As New SqlConnection(CADENA_CONEXION)
        Try
            CN.Open()
            Dim CM As New SqlCommand(STR, CN)
            Dim OBJ As Object
            OBJ = CM.ExecuteScalar
            If OBJ Is Nothing Or IsDBNull(OBJ) Then
                Return ""
            End If
            Return OBJ.ToString
        Catch EX As SqlException
            Return ""
        Finally
            CN.Dispose()
            CN = Nothing
        End Try
    End Function
#End Region

End Module
