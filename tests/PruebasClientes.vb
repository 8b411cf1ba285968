Imports ERP_OPTICAS

''' <summary>Clientes (FRM_CLIENTES_DETALLE) y la pantalla de inicio que los muestra.</summary>
Public Class PruebasClientes
    Inherits Programa

    <Fact>
    Public Sub Guardar_cliente_lo_muestra_en_FRM_PRINCIPAL()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        AlAbrir(Of FRM_CLIENTES_DETALLE)(Sub(D)
                                             D.TXT_NOMBRE.Text = "ANA"
                                             D.TXT_APELLIDOS.Text = "GARCÍA D'ORS"
                                             D.TXT_DNI.Text = TRATAR_DNI("12345678")
                                             D.TXT_EMAIL.Text = "ana@correo.example"
                                             Pulsar(D.CMD_GUARDAR)
                                         End Sub)
        F.FRM_CLIENTES_DETALLE.Ficha(2, 0)
        Assert.Equal("12345678Z", STR_SCALAR("SELECT DNI FROM TBL_CLIENTES WHERE NOMBRE = 'ANA'"))
        Assert.Equal("00001", STR_SCALAR("SELECT CODIGO FROM TBL_CLIENTES WHERE NOMBRE = 'ANA'"))
        Dim NOMBRES = F.FRM_PRINCIPAL.GRID_CLIENTES.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells("NOMBRE").Value)).ToList
        Assert.Contains("ANA GARCÍA D'ORS", NOMBRES)
    End Sub

    <Fact>
    Public Sub Cliente_sin_nombre_o_con_email_mal_no_se_guarda()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        Dim RELOJ = ContestarMensajes()
        AlAbrir(Of FRM_CLIENTES_DETALLE)(Sub(D)
                                             Pulsar(D.CMD_GUARDAR)
                                             D.TXT_NOMBRE.Text = "LUIS"
                                             D.TXT_EMAIL.Text = "luis@correo"
                                             Pulsar(D.CMD_GUARDAR)
                                             Pulsar(D.CMD_SALIR)
                                         End Sub)
        F.FRM_CLIENTES_DETALLE.Ficha(2, 0)
        RELOJ.Stop()
        Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_CLIENTES"))
        Assert.Contains("EL CAMPO NOMBRE DE CLIENTE NO PUEDE ESTAR VACÍO ... ", MENSAJES)
        Assert.Contains("EL CAMPO EMAIL ES INCORRECTO", MENSAJES)
    End Sub
End Class
