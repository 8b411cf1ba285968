Imports ERP_OPTICAS

''' <summary>Reglas de MOD_OPERACIONES tal como las usan los formularios (entrada en español).</summary>
Public Class PruebasOperaciones

    ''' <summary>
    ''' Switches the thread to Spanish (Spain) culture, so day-first dates, comma decimals and dot
    ''' thousands separators in the inputs are read as the forms would read them; xUnit builds a new
    ''' instance for each test, so every test starts in this culture.
    ''' </summary>
    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
    End Sub

    <Fact>
    Public Sub SQL_FORMATO_texto_fechas_numeros_y_vacios()
        ' The second argument selects the kind of value: 6 quotes text and doubles inner
        ' apostrophes, 1 turns a day-first date into a month-first #...# literal, and 9 writes the
        ' same date as a quoted yyyyMMdd string.
        Assert.Equal("'D''ARTAGNAN'", SQL_FORMATO("D'ARTAGNAN", 6))
        Assert.Equal("#03/07/2026#", SQL_FORMATO("07/03/2026", 1))
        ' An empty input gives NULL for a date (kind 1) but 0 for kinds 2 and 7, so numeric
        ' columns never receive NULL.
        Assert.Equal("NULL", SQL_FORMATO("", 1))
        Assert.Equal("#09:05:00#", SQL_FORMATO("09:05", 5))
        ' Under es-ES, "1.234,50 €" reads as 1234,5; the result uses a dot and drops the trailing
        ' zero, giving 1234.5.
        Assert.Equal("1234.5", SQL_FORMATO("1.234,50 €", 2))
        Assert.Equal("0", SQL_FORMATO("", 2))
        Assert.Equal("0", SQL_FORMATO("", 7))
        Assert.Equal("'20260307'", SQL_FORMATO("07/03/2026", 9))
    End Sub

    <Fact>
    Public Sub STR_FORMATO_para_mostrar_y_comparar()
        ' For display, kind 1 drops the midnight time and kind 5 drops the 1899 base date that a
        ' time-only value carries.
        Assert.Equal("07/03/2026", STR_FORMATO("07/03/2026 0:00:00", 1, 2))
        Assert.Equal("09:05:00", STR_FORMATO("30/12/1899 9:05:00", 5, 2))
        Assert.Equal(12.5, CDbl(STR_FORMATO("12,50 €", 2, 2)))
        Assert.Equal(0, CDbl(STR_FORMATO("", 2, 2)))
        Assert.Equal(10, DBL_FILTRO(STR_FORMATO("10", 4, 2)))
        ' DBNull becomes 0 for numbers and an empty string for text, so grid and query values can
        ' be used without null checks.
        Assert.Equal(0, DBL_FILTRO(DBNull.Value))
        Assert.Equal("", STR_FILTRO(DBNull.Value))
    End Sub

    <Fact>
    Public Sub COMBO_FORMATO_sin_seleccion_da_cero()
        ' The combo has no form, so it gets its own BindingContext; without one the bound list
        ' stays empty. With nothing selected the result is 0, and once the item is selected it is
        ' its ValueMember, 7.
        Dim COMBO As New ComboBox
        Assert.Equal(0L, COMBO_FORMATO(COMBO))
        COMBO.DataSource = New List(Of KeyValuePair(Of String, Long)) From {New KeyValuePair(Of String, Long)("A", 7)}
        COMBO.DisplayMember = "Key" : COMBO.ValueMember = "Value"
        COMBO.BindingContext = New BindingContext
        COMBO.SelectedIndex = 0
        Assert.Equal(7L, COMBO_FORMATO(COMBO))
    End Sub

    <Fact>
    Public Sub DNI_y_EMAIL()
        ' Dots and hyphens are stripped and letters upper-cased. A bare eight-digit number gets
        ' its control letter (12345678 gives Z), an X-prefixed number gets one too (X1234567 gives
        ' L), and any control letter already given is replaced by the computed one.
        Assert.Equal("12345678Z", TRATAR_DNI("12.345.678"))
        Assert.Equal("12345678Z", TRATAR_DNI("12345678-a"))
        Assert.Equal("X1234567L", TRATAR_DNI("x1234567"))
        ' With another leading letter, only hyphens and case are changed.
        Assert.Equal("B12345678", TRATAR_DNI("b-12345678"))
        Assert.True(COMPROBAR_MAIL("cliente.uno@correo.example"))
        ' An address is rejected without a dot in the domain or without an @.
        Assert.False(COMPROBAR_MAIL("cliente@correo"))
        Assert.False(COMPROBAR_MAIL("cliente correo.example"))
        ' True is written as "-1", which is the true value stored in the table flags that these
        ' tests read, such as ENVIAR and ENVIADO.
        Assert.Equal("-1", BOOL_FORMATO(True))
        Assert.Equal("0", BOOL_FORMATO(False))
    End Sub
End Class
