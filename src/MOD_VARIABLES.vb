''' <summary>
''' Shared application state read by other modules; MOD_PANTALLAS uses STR_DBASE, RUTA_BACKUP and
''' STR_ERROR when it loads screens and when the application exits.
''' </summary>
Module MOD_VARIABLES

    '***********************************************************************
    '* Module:   MOD_VARIABLES
    '* Type:     Module
    '* Purpose:  Declara todas las variables públicas y los enumerados que se utilizan en la aplicación
    '***********************************************************************

    Public STR_DBASE As String
    Public RUTA_REPORTS As String
    ''' <summary>
    ''' When empty, no backup is made on exit; otherwise a timestamped copy of STR_DBASE is written
    ''' here, and .mdb files in this folder 15 or more days old are deleted.
    ''' </summary>
    Public RUTA_BACKUP As String
    Public STR_CADENA_CONEXION As String
    Public STR_REMITENTE_SMS As String = ""
    Public STR_USUARIO_SMS As String = ""
    Public STR_PASSWORD_SMS As String = ""
    Public LNG_CREDITO As Long = 0
    ''' <summary>
    ''' Any non-empty value makes CARGAR_PANTALLA show it and quit the application.
    ''' </summary>
    Public STR_ERROR As String = ""
    Public STR_WEB As String = ""
    Public RAWKIND As Integer

    Public Enum INT_ACCIONES
        VER = 0
        MODIFICAR = 1
        AÑADIR = 2
    End Enum

    Public Enum INT_FORMATOS
        FECHA_CORTA = 1
        NUMERO = 2
        MONEDA = 3
        PORCENTAJE = 4
        HORA = 5
        TEXTO = 6
        ENTERO = 7
        UNIDADES = 8
        FECHA_SQL = 9
    End Enum

End Module
