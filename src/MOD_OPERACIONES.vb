Module MOD_OPERACIONES

    '***********************************************************************
    '* Module:   MOD_OPERACIONES
    '* Type:     Module
    '* Purpose:  Formatea los valores de las pantallas para las consultas SQL y para mostrarlos,
    '*           y comprueba DNI y EMAIL
    '***********************************************************************

    Private Const LETRAS_DNI As String = "TRWAGMYFPDXBNJZSQVHLCKE"

    ''' <summary>
    ''' Valor escrito en pantalla (coma decimal, moneda, %, puntos de miles) como Double; vacío o no numérico da 0.
    ''' </summary>
    Private Function NUMERO(ByVal VALOR As Object) As Double
        Dim STR_VALOR As String = STR_FILTRO(VALOR)
        Dim STR_LIMPIO As String = ""
        For Each C As Char In STR_VALOR
            If Char.IsDigit(C) Or C = "-"c Or C = ","c Or C = "."c Then STR_LIMPIO &= C
        Next
        Dim DBL_VALOR As Double
        If Double.TryParse(STR_LIMPIO, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, DBL_VALOR) Then Return DBL_VALOR
        Return 0
    End Function

    ''' <summary>
    ''' Literal SQL (Jet) del valor según INT_FORMATOS. Fechas y horas no válidas o vacías dan NULL,
    ''' números vacíos dan 0 y el texto se entrecomilla doblando sus comillas.
    ''' </summary>
    Public Function SQL_FORMATO(ByVal VALOR As Object, ByVal TIPO As INT_FORMATOS) As String
        Dim STR_VALOR As String = STR_FILTRO(VALOR)
        Select Case TIPO
            Case INT_FORMATOS.FECHA_CORTA
                If Not IsDate(STR_VALOR) Then Return "NULL"
                Return "#" & CDate(STR_VALOR).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "#"
            Case INT_FORMATOS.HORA
                If Not IsDate(STR_VALOR) Then Return "NULL"
                Return "#" & CDate(STR_VALOR).ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#"
            Case INT_FORMATOS.FECHA_SQL
                If Not IsDate(STR_VALOR) Then Return "NULL"
                Return "'" & CDate(STR_VALOR).ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture) & "'"
            Case INT_FORMATOS.NUMERO, INT_FORMATOS.MONEDA, INT_FORMATOS.PORCENTAJE
                Return NUMERO(STR_VALOR).ToString(Globalization.CultureInfo.InvariantCulture)
            Case INT_FORMATOS.ENTERO, INT_FORMATOS.UNIDADES
                Return CLng(NUMERO(STR_VALOR)).ToString(Globalization.CultureInfo.InvariantCulture)
            Case Else
                Return "'" & STR_VALOR.Replace("'", "''") & "'"
        End Select
    End Function

    ''' <summary>
    ''' Valor para mostrar en pantalla (DESTINO 2) según INT_FORMATOS.
    ''' </summary>
    Public Function STR_FORMATO(ByVal VALOR As Object, ByVal TIPO As INT_FORMATOS, ByVal DESTINO As Integer) As String
        Dim STR_VALOR As String = STR_FILTRO(VALOR)
        Select Case TIPO
            Case INT_FORMATOS.FECHA_CORTA, INT_FORMATOS.FECHA_SQL
                If Not IsDate(STR_VALOR) Then Return ""
                Return CDate(STR_VALOR).ToShortDateString
            Case INT_FORMATOS.HORA
                If Not IsDate(STR_VALOR) Then Return ""
                ' With seconds, as a time DateTimePicker takes it as its Text (Mono parses that text
                ' with the long time pattern only); the diary's hour labels are written the same way.
                Return CDate(STR_VALOR).ToString("HH:mm:ss")
            Case INT_FORMATOS.NUMERO
                Return NUMERO(STR_VALOR).ToString("0.00")
            Case INT_FORMATOS.MONEDA
                Return NUMERO(STR_VALOR).ToString("C2")
            Case INT_FORMATOS.PORCENTAJE
                Return NUMERO(STR_VALOR).ToString("0.00") & " %"
            Case INT_FORMATOS.ENTERO, INT_FORMATOS.UNIDADES
                Return CLng(NUMERO(STR_VALOR)).ToString
            Case Else
                Return STR_VALOR
        End Select
    End Function

    ''' <summary>
    ''' Valor seleccionado del combo; 0 si no hay ninguno.
    ''' </summary>
    Public Function COMBO_FORMATO(ByVal COMBO As ComboBox) As Long
        If COMBO.SelectedValue Is Nothing OrElse Not IsNumeric(COMBO.SelectedValue) Then Return 0
        Return CLng(COMBO.SelectedValue)
    End Function

    ''' <summary>
    ''' Literal de un campo Sí/No: -1 verdadero, 0 falso.
    ''' </summary>
    Public Function BOOL_FORMATO(ByVal VALOR As Boolean) As String
        Return If(VALOR, "-1", "0")
    End Function

    Public Function STR_FILTRO(ByVal VALOR As Object) As String
        If VALOR Is Nothing OrElse IsDBNull(VALOR) Then Return ""
        Return VALOR.ToString
    End Function

    Public Function DBL_FILTRO(ByVal VALOR As Object) As Double
        Return NUMERO(VALOR)
    End Function

    Public Function LNG_FILTRO(ByVal VALOR As Object) As Long
        Return CLng(NUMERO(VALOR))
    End Function

    Public Function COMPROBAR_MAIL(ByVal EMAIL As String) As Boolean
        Return Text.RegularExpressions.Regex.IsMatch(EMAIL, "^[A-Za-z0-9_.+-]+@[A-Za-z0-9-]+(\.[A-Za-z0-9-]+)*\.[A-Za-z]{2,}$")
    End Function

    ''' <summary>
    ''' DNI o NIE en mayúsculas, sin espacios ni guiones, con su letra de control calculada.
    ''' Lo que no es un DNI/NIE (un CIF, por ejemplo) se devuelve limpio y sin cambios.
    ''' </summary>
    Public Function TRATAR_DNI(ByVal DNI As String) As String
        Dim STR_DNI As String = Text.RegularExpressions.Regex.Replace(DNI.ToUpper, "[^0-9A-Z]", "")
        Dim PARTES = Text.RegularExpressions.Regex.Match(STR_DNI, "^([XYZ]?)([0-9]{1,8})[A-Z]?$")
        If Not PARTES.Success Then Return STR_DNI
        Dim STR_PREFIJO As String = PARTES.Groups(1).Value
        Dim STR_NUMERO As String = PARTES.Groups(2).Value.PadLeft(If(STR_PREFIJO = "", 8, 7), "0"c)
        Dim LNG_NUMERO As Long = CLng(If(STR_PREFIJO = "", "", CStr("XYZ".IndexOf(STR_PREFIJO))) & STR_NUMERO)
        Return STR_PREFIJO & STR_NUMERO & LETRAS_DNI.Chars(CInt(LNG_NUMERO Mod 23))
    End Function

    ''' <summary>
    ''' Número de esta instalación, calculado del nombre del equipo y del usuario (no se guarda).
    ''' </summary>
    Public Function OBTENER_SERIAL() As Long
        Dim LNG_SERIAL As Long = 17
        For Each C As Char In Environment.MachineName.ToUpper & "\" & Environment.UserName.ToUpper
            LNG_SERIAL = (LNG_SERIAL * 31 + AscW(C)) Mod 999999937
        Next
        Return LNG_SERIAL
    End Function

End Module
