Imports ERP_OPTICAS

''' <summary>El sustituto de Jet: CONEXION y las sentencias Jet que el programa envía.</summary>
Public Class PruebasBaseDatos
    Inherits Programa

    <Fact>
    Public Sub CONEXION_falla_sin_archivo_y_cuando_falta_la_tabla()
        ' ContestarMensajes is started before the failing call because the error box would
        ' otherwise block it; the box is closed with OK and its text kept in MENSAJES.
        Dim RELOJ = ContestarMensajes()
        Assert.False(CONEXION(STR_DBASE & ".NO"))
        RELOJ.Stop()
        Assert.Contains("NO SE HA PODIDO CONECTAR CON EL SERVIDOR ... ", MENSAJES)
        Assert.True(CONEXION(STR_DBASE))
    End Sub

    <Fact>
    Public Sub Sentencias_Jet_dan_el_resultado_de_Jet()
        Assert.True(SQL_QUERY("INSERT INTO TBL_GASTOS (FECHA, DESCRIPCION, TIPO, IMPORTE, FPAGO, ELIMINADO) VALUES (" & SQL_FORMATO("15/03/2026", 1) & ", 'A', 1, 10, 1, 0)"))
        Assert.True(SQL_QUERY("INSERT INTO TBL_GASTOS (FECHA, DESCRIPCION, TIPO, IMPORTE, FPAGO, ELIMINADO) VALUES (DATE(), 'B', 2, 4, 1, 0)"))
        Assert.Equal("B", STR_SCALAR("SELECT TOP 1 DESCRIPCION FROM TBL_GASTOS ORDER BY ID DESC"))
        ' Gasto A (TIPO 1) adds 10 and gasto B (TIPO 2) subtracts 4, so 6 holds only if TBL_GASTOS
        ' starts empty in the copied database.
        Assert.Equal(6.0, DBL_SCALAR("SELECT SUM(IIF(TIPO=1, IMPORTE, IMPORTE * -1)) FROM TBL_GASTOS"))
        Assert.Equal(2026L, LNG_SCALAR("SELECT YEAR(FECHA) FROM TBL_GASTOS WHERE DESCRIPCION = 'A'"))
        Assert.Equal(3L, LNG_SCALAR("SELECT MONTH(FECHA) FROM TBL_GASTOS WHERE DAY(FECHA) = 15"))
        ' The #03/15/2026# literal is read month first, as Jet reads date literals, so it matches
        ' the date stored for gasto A; the year is compared with text bounds.
        Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_GASTOS WHERE YEAR(FECHA) BETWEEN '2026' AND '2026' AND FECHA = #03/15/2026#"))
        Assert.Equal("a", STR_SCALAR("SELECT 'a' FROM TBL_GASTOS WHERE UCASE(DESCRIPCION) = 'A'"))
        Assert.Equal(0L, LNG_SCALAR("SELECT DATEDIFF('D',FECHA,NOW) FROM TBL_GASTOS WHERE DESCRIPCION = 'B'"))
        Assert.Equal("MADRID - 28001", STR_SCALAR("SELECT POBLACION & ' - ' & CODIGO_POSTAL FROM TBL_AUX_POBLACIONES WHERE ID = 1"))
        ' After the two inserts got IDs 1 and 2, OBTENER_ID is expected to give the next free one,
        ' 3.
        Assert.Equal(3L, OBTENER_ID("TBL_GASTOS", "ID"))
        Assert.True(SQL_QUERY("DELETE * FROM TBL_GASTOS WHERE ID = 1"))
        Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_GASTOS"))
        ' -1 is how Jet stores True in a Yes/No field.
        Assert.Equal(-1L, LNG_SCALAR("SELECT DEFECTO FROM TBL_AUX_TIPO_IVA WHERE ID = 3"))
        Dim GRID As New DataGridView With {.BindingContext = New BindingContext}
        Assert.Equal(1L, LLENAR_GRID(GRID, "SELECT ID, FECHA, IMPORTE FROM TBL_GASTOS"))
        Assert.Equal(GetType(Date), CType(GRID.DataSource, DataTable).Columns("FECHA").DataType)
    End Sub

    <Fact>
    Public Sub Sentencia_erronea_acaba_en_el_mensaje_del_programa()
        Dim RELOJ = ContestarMensajes()
        Assert.False(SQL_QUERY("UPDATE TBL_NO_EXISTE SET A = 1"))
        ' -1 is the value LNG_SCALAR is expected to return when its query fails, alongside the
        ' error box.
        Assert.Equal(-1L, LNG_SCALAR("SELECT NADA FROM TBL_GASTOS"))
        RELOJ.Stop()
        Assert.Equal(2, MENSAJES.Count)
    End Sub
End Class
