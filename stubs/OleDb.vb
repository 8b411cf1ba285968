' STAND-IN for the Jet OLE DB provider (System.Data.OleDb with Microsoft.Jet.OLEDB.4.0), which is
' Windows-only. These classes keep the names and the members that the program calls, open the file
' named by "Data Source=" in the Jet connection string as a SQLite database (Mono.Data.Sqlite),
' turn the Jet SQL that the program sends into SQLite's, and raise OleDbException where Jet would.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbException
        Inherits Exception

        Public Sub New(ByVal MENSAJE As String, ByVal INTERNA As Exception)
            MyBase.New(MENSAJE, INTERNA)
        End Sub
    End Class

    Public Class OleDbConnection
        Implements IDisposable

        Friend SQLITE As SqliteConnection
        Private ReadOnly ARCHIVO As String

        Shared Sub New()
            For Each FUNCION As Type In GetType(JetFunciones).GetNestedTypes()
                SqliteFunction.RegisterFunction(FUNCION)
            Next
        End Sub

        Public Sub New(ByVal CADENA As String)
            Dim M As Match = Regex.Match(CADENA, "Data Source\s*=\s*""?([^;""]*)", RegexOptions.IgnoreCase)
            ARCHIVO = M.Groups(1).Value.Trim.Replace("\", "/")
        End Sub

        Public Sub Open()
            Dim RUTA As String = RUTA_REAL(ARCHIVO)
            If ARCHIVO = "" OrElse Not IO.File.Exists(RUTA) Then
                Throw New OleDbException("No se encuentra el archivo '" & ARCHIVO & "'.", Nothing)
            End If
            SQLITE = New SqliteConnection("Data Source=" & RUTA & ";Version=3;Default Timeout=30")
            SQLITE.Open()
        End Sub

        ''' <summary>The path as it is on disk: Jet, on Windows, finds a file whatever the case of its path.</summary>
        Private Shared Function RUTA_REAL(ByVal RUTA As String) As String
            Dim REAL As String = If(RUTA.StartsWith("/"), "/", "")
            For Each PARTE As String In RUTA.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim CARPETA As String = If(REAL = "", ".", REAL)
                Dim SIGUIENTE As String = IO.Path.Combine(CARPETA, PARTE)
                If IO.Directory.Exists(CARPETA) Then
                    SIGUIENTE = If(IO.Directory.GetFileSystemEntries(CARPETA).FirstOrDefault(Function(E) String.Equals(IO.Path.GetFileName(E), PARTE, StringComparison.OrdinalIgnoreCase)), SIGUIENTE)
                End If
                REAL = SIGUIENTE
            Next
            Return REAL
        End Function

        Public Sub Close()
            If SQLITE IsNot Nothing Then SQLITE.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If SQLITE IsNot Nothing Then SQLITE.Dispose()
            SQLITE = Nothing
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly VALORES As New List(Of Object)

        ''' <summary>
        ''' The name is ignored and values bind in the order they are added, as OleDb does for "?"
        ''' placeholders. Unlike OleDb, nothing is returned, so no parameter type or size can be
        ''' set.
        ''' </summary>
        Public Sub AddWithValue(ByVal NOMBRE As String, ByVal VALOR As Object)
            VALORES.Add(VALOR)
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly SQL As String
        Friend ReadOnly CONEXION As OleDbConnection
        Public CommandTimeout As Integer = 30
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New(ByVal TEXTO As String, ByVal CN As OleDbConnection)
            SQL = TEXTO
            CONEXION = CN
        End Sub

        ''' <summary>The SQLite command for this Jet statement, with its "?" values bound in order.</summary>
        Friend Function COMANDO() As SqliteCommand
            If CONEXION Is Nothing OrElse CONEXION.SQLITE Is Nothing Then Throw New OleDbException("La conexión no está abierta.", Nothing)
            Dim CM As New SqliteCommand(JetSql.TRADUCIR(SQL), CONEXION.SQLITE)
            For Each VALOR As Object In Parameters.VALORES
                If TypeOf VALOR Is Date Then VALOR = JetSql.FECHA(CDate(VALOR))
                If TypeOf VALOR Is Boolean Then VALOR = If(CBool(VALOR), -1, 0)
                CM.Parameters.Add(New SqliteParameter With {.Value = VALOR})
            Next
            Return CM
        End Function

        Public Function ExecuteNonQuery() As Integer
            Try
                Return COMANDO.ExecuteNonQuery()
            Catch EX As SqliteException
                Throw New OleDbException(EX.Message, EX)
            End Try
        End Function

        Public Function ExecuteScalar() As Object
            Try
                Return COMANDO.ExecuteScalar()
            Catch EX As SqliteException
                Throw New OleDbException(EX.Message, EX)
            End Try
        End Function

        ' Jet lets the code write while it reads: the rows are read at once, so no lock is held.
        Public Function ExecuteReader() As OleDbDataReader
            Try
                Dim TABLA As New DataTable
                Call New SqliteDataAdapter(COMANDO).Fill(TABLA)
                Return New OleDbDataReader(TABLA.CreateDataReader())
            Catch EX As SqliteException
                Throw New OleDbException(EX.Message, EX)
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly LECTOR As DataTableReader

        Friend Sub New(ByVal DR As DataTableReader)
            LECTOR = DR
        End Sub

        ''' <summary>
        ''' Columns are reached only by name here. OleDbDataReader also takes an ordinal and has
        ''' typed getters such as GetString.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal CAMPO As String) As Object
            Get
                Return LECTOR(CAMPO)
            End Get
        End Property

        Public ReadOnly Property HasRows As Boolean
            Get
                Return LECTOR.HasRows
            End Get
        End Property

        ''' <summary>Jet gives -1 for a SELECT.</summary>
        Public ReadOnly Property RecordsAffected As Integer
            Get
                Return -1
            End Get
        End Property

        Public Function Read() As Boolean
            Return LECTOR.Read()
        End Function

        Public Sub Close()
            LECTOR.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            LECTOR.Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly COMANDO As OleDbCommand

        Public Sub New(ByVal CM As OleDbCommand)
            COMANDO = CM
        End Sub

        Public Sub New(ByVal SQL As String, ByVal CN As OleDbConnection)
            COMANDO = New OleDbCommand(SQL, CN)
        End Sub

        ' As in ADO.NET, a closed connection is opened for the fill and closed again.
        Public Function Fill(ByVal DS As DataSet, Optional ByVal TABLA As String = "Table") As Integer
            Dim ABRIR As Boolean = COMANDO.CONEXION.SQLITE Is Nothing
            Try
                If ABRIR Then COMANDO.CONEXION.Open()
                Return New SqliteDataAdapter(COMANDO.COMANDO).Fill(DS, TABLA)
            Catch EX As SqliteException
                Throw New OleDbException(EX.Message, EX)
            Finally
                If ABRIR Then COMANDO.CONEXION.Dispose()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>Jet SQL turned into SQLite's.</summary>
    Friend Module JetSql

        Friend Function FECHA(ByVal D As Date) As String
            Return D.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        End Function

        Friend Function TRADUCIR(ByVal SQL As String) As String
            ' Only the text outside the quoted literals is rewritten.
            Dim PARTES() As String = Regex.Split(SQL, "('(?:[^']|'')*')")
            Dim TOP As String = ""
            For I As Integer = 0 To PARTES.Length - 1 Step 2
                Dim P As String = PARTES(I)
                P = Regex.Replace(P, "#([^#]+)#", Function(M) "'" & FECHA(If(M.Groups(1).Value.Contains("/"), Date.Parse(M.Groups(1).Value, Globalization.CultureInfo.InvariantCulture), Date.Parse("1899-12-30 " & M.Groups(1).Value, Globalization.CultureInfo.InvariantCulture))) & "'")
                P = Regex.Replace(P, "\bSELECT\s+(DISTINCT\s+)?TOP\s+(\d+)\s", Function(M)
                                                                                    TOP = " LIMIT " & M.Groups(2).Value
                                                                                    Return "SELECT " & M.Groups(1).Value
                                                                                End Function, RegexOptions.IgnoreCase)
                P = Regex.Replace(P, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
                P = Regex.Replace(P, "\bTRUNCATE\s+TABLE\b", "DELETE FROM", RegexOptions.IgnoreCase)
                P = Regex.Replace(P, "\bDATE\(\s*\)", "JET_DATE()", RegexOptions.IgnoreCase)
                P = Regex.Replace(P, "\bNOW\b(\s*\(\s*\))?", "JET_NOW()", RegexOptions.IgnoreCase)
                P = Regex.Replace(P, "\bRIGHT\s*\(", "JET_RIGHT(", RegexOptions.IgnoreCase)
                P = Regex.Replace(P, "\bDBO\.", "", RegexOptions.IgnoreCase)
                P = P.Replace("&", "||")
                P = Regex.Replace(P, "\)\s*\+\s*TRIM\(", ") || TRIM(", RegexOptions.IgnoreCase)
                PARTES(I) = P
            Next
            Dim RESULTADO As String = String.Join("", PARTES)
            ' Jet compares a year, month or day with a quoted number as numbers.
            RESULTADO = Regex.Replace(RESULTADO, "\b((?:YEAR|MONTH|DAY)\([^()]*\)\s*(?:BETWEEN|>=|<=|<>|=|>|<)\s*)'(\d+)'(\s+AND\s+)?(?:'(\d+)')?", "$1$2$3$4", RegexOptions.IgnoreCase)
            Return RESULTADO & TOP
        End Function
    End Module

    ''' <summary>Jet's functions that SQLite lacks, registered on every connection.</summary>
    Public Class JetFunciones

        Private Shared Function FECHA(ByVal VALOR As Object) As Object
            If VALOR Is Nothing OrElse IsDBNull(VALOR) Then Return Nothing
            If TypeOf VALOR Is Date Then Return VALOR
            Dim D As Date
            If Date.TryParse(VALOR.ToString, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, D) Then Return D
            Return Nothing
        End Function

        ''' <summary>One part of a date value; NULL when the value is no date.</summary>
        Private Shared Function PARTE(ByVal VALOR As Object, ByVal SELECTOR As Func(Of Date, Integer)) As Object
            Dim D = FECHA(VALOR)
            Return If(D Is Nothing, DBNull.Value, CObj(SELECTOR(CDate(D))))
        End Function

        <SqliteFunction(Name:="YEAR", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Public Class JetYear
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal A() As Object) As Object
                Return PARTE(A(0), Function(D) D.Year)
            End Function
        End Class

        <SqliteFunction(Name:="MONTH", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Public Class JetMonth
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal A() As Object) As Object
                Return PARTE(A(0), Function(D) D.Month)
            End Function
        End Class

        <SqliteFunction(Name:="DAY", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Public Class JetDay
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal A() As Object) As Object
                Return PARTE(A(0), Function(D) D.Day)
            End Function
        End Class

        <SqliteFunction(Name:="JET_DATE", Arguments:=0, FuncType:=FunctionType.Scalar)>
        Public Class JetDate
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal A() As Object) As Object
                Return JetSql.FECHA(Date.Today)
            End Function
        End Class

        <SqliteFunction(Name:="JET_NOW", Arguments:=0, FuncType:=FunctionType.Scalar)>
        Public Class JetNow
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal A() As Object) As Object
                Return JetSql.FECHA(Date.Now)
            End Function
        End Class

        <SqliteFunction(Name:="UCASE", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Public Class JetUcase
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal A() As Object) As Object
                If A(0) Is Nothing OrElse IsDBNull(A(0)) Then Return DBNull.Value
                Return A(0).ToString.ToUpper
            End Function
        End Class

        <SqliteFunction(Name:="JET_RIGHT", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Public Class JetRight
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal A() As Object) As Object
                If A(0) Is Nothing OrElse IsDBNull(A(0)) Then Return DBNull.Value
                Return Microsoft.VisualBasic.Right(A(0).ToString, CInt(A(1)))
            End Function
        End Class

        ''' <summary>-1 when the value is a number, 0 otherwise.</summary>
        <SqliteFunction(Name:="ISNUMERIC", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Public Class JetIsNumeric
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal A() As Object) As Object
                Dim N As Double
                Return If(A(0) IsNot Nothing AndAlso Not IsDBNull(A(0)) AndAlso Double.TryParse(A(0).ToString, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, N), -1, 0)
            End Function
        End Class

        ''' <summary>Calendar days from the second argument to the third (the interval 'D').</summary>
        <SqliteFunction(Name:="DATEDIFF", Arguments:=3, FuncType:=FunctionType.Scalar)>
        Public Class JetDateDiff
            Inherits SqliteFunction
            ''' <summary>
            ''' The first argument, the interval, is never read, so every call counts whole calendar
            ''' days. Jet's DateDiff counts in the unit that interval names, such as "yyyy" or "m".
            ''' </summary>
            Public Overrides Function Invoke(ByVal A() As Object) As Object
                Dim DESDE = FECHA(A(1)), HASTA = FECHA(A(2))
                If DESDE Is Nothing Or HASTA Is Nothing Then Return DBNull.Value
                Return CLng((CDate(HASTA).Date - CDate(DESDE).Date).TotalDays)
            End Function
        End Class
    End Class

End Namespace
