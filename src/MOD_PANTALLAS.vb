Option Explicit On 

Imports System.Runtime.InteropServices
Imports System

Module MOD_PANTALLAS

    '***********************************************************************
    '* Module:   MOD_PANTALLAS
    '* Type:     Module
    '* Purpose:  Gestiona el formato y let-get de las pantallas dentro de la aplicación
    '***********************************************************************

    Public Structure DEVMODE
        ''' <summary>
        ''' DEVMODE is passed ByRef to the ANSI ("A") display functions, so field order, field types
        ''' and the 32-character fixed strings must match the native ANSI layout. Resizing or
        ''' reordering any field shifts every field after it.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, _
           SizeConst:=32), VBFixedString(32)> Public dmDeviceName As String
        Dim dmSpecVersion As Short
        Dim dmDriverVersion As Short
        Dim dmSize As Short
        Dim dmDriverExtra As Short
        Dim dmFields As Int32
        Dim dmOrientation As Short
        Dim dmPaperSize As Short
        Dim dmPaperLength As Short
        Dim dmPaperWidth As Short
        Dim dmScale As Short
        Dim dmCopies As Short
        Dim dmDefaultSource As Short
        Dim dmPrintQuality As Short
        Dim dmColor As Short
        Dim dmDuplex As Short
        Dim dmYResolution As Short
        Dim dmTTOption As Short
        Dim dmCollate As Short
        <MarshalAs(UnmanagedType.ByValTStr, _
          SizeConst:=32), VBFixedString(32)> Public dmFormName As String
        Dim dmUnusedPadding As Short
        Dim dmBitsPerPel As Short
        Dim dmPelsWidth As Int32
        Dim dmPelsHeight As Int32
        Dim dmDisplayFlags As Int32
        Dim dmDisplayFrequency As Int32
    End Structure

    Private Const EWX_FORCE As Short = 4
    Private Const CCDEVICENAME As Short = 32
    Private Const CCFORMNAME As Short = 32
    Private Const DM_BITSPERPEL As Int32 = &H40000
    Private Const DM_PELSWIDTH As Int32 = &H80000
    Private Const DM_PELSHEIGHT As Int32 = &H100000
    Private Const CDS_UPDATEREGISTRY As Short = &H1
    Private Const CDS_TEST As Short = &H2
    Private Const CDS_FULLSCREEN As Short = &H4
    Private Const DISP_CHANGE_SUCCESSFUL As Short = 0
    Private Const DISP_CHANGE_RESTART As Short = 1
    Private Const HWND_BROADCAST As Int32 = &HFFFF&
    Private Const WM_DISPLAYCHANGE As Int32 = &H7E
    Private Const SPI_SETNONCLIENTMETRICS As Short = 42
    Public KEYCODE As Integer = 0

    Public Declare Function EnumDisplaySettings Lib "user32" _
            Alias "EnumDisplaySettingsA" _
        (ByVal lpszDeviceName As Integer, ByVal iModeNum As Integer, _
         ByRef lpDevMode As DEVMODE) As Integer

    Public Declare Function ChangeDisplaySettings Lib "user32" _
        Alias "ChangeDisplaySettingsA" _
        (ByRef lpDevMode As DEVMODE, ByVal dwFlags As Integer) As Integer


    Public Function CHANGERES(ByVal width As Integer, ByVal height As Integer) As Integer

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Function
        '* Purpose:  Cambia la resolución en la configuración del sistema operativo
        '***********************************************************************
        Dim DevM As DEVMODE
        Dim temp As Long

        temp = EnumDisplaySettings(Nothing, Nothing, DevM)
        ' Only the fields flagged in dmFields are applied, so the width and height set below are
        ' the only values taken from DevM.
        DevM.dmFields = (DM_PELSWIDTH Or DM_PELSHEIGHT)
        ' Si esta en modo grafico, hay que cambiar esto a (DM_PELSWIDTH Or
        ' DM_PELSHEIGHT Or DM_DISPLAYFLAGS)

        DevM.dmPelsWidth = width
        DevM.dmPelsHeight = height
        ' Esto es para cambiar solo el ancho y el alto.  Si tambien se especifica 
        ' DM_DISPLAYFLAGS en DevM.dmFields, entonces tambien hay que cambiar
        ' DevM.dmDisplayFlags

        temp = ChangeDisplaySettings(DevM, CDS_FULLSCREEN)
        ' CDS_FULLSCREEN applies the mode for this session only. Only when it succeeds is the same
        ' mode applied again with CDS_UPDATEREGISTRY so that it persists. Any other result,
        ' including a restart request, shows the message and leaves the registry unchanged.
        Select Case temp
            Case DISP_CHANGE_SUCCESSFUL
                ChangeDisplaySettings(DevM, _
                                      CDS_UPDATEREGISTRY)
            Case Else
                MsgBox("Mode not supported", _
                       MsgBoxStyle.SystemModal, "Error")
        End Select

    End Function

    ''' <summary>
    ''' Exits the application. CREAR_BACKUP defaults to 1, which converts to True, so a caller must
    ''' pass False to skip the backup.
    ''' </summary>
    Public Sub SALIR_APLICACION(Optional ByVal CREAR_BACKUP As Boolean = 1)

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Interface
        '* Purpose:  En esta función, además de salir de la aplicación, se modifica la resolución dependiendo de cómo lo tuviera el PC antes de arracan al aplicación
        '***********************************************************************

        Dim RESOLUCIONH As Integer
        Dim RESOLUCIONV As Integer
        Dim NOMBRE_ARCHIVO As String
        Dim ARCHIVOS() As String
        Dim ARCHIVO As String

        'Si se ha seleccionado copia de seguridad automática, antes de salir del programa, hacemos copia de seguridad y borramos copias de seguridad de más de 15 días de antigüedad
        If MOD_VARIABLES.RUTA_BACKUP <> "" And MOD_ACCESO_DATOS.CONEXION(MOD_VARIABLES.STR_DBASE) And CREAR_BACKUP Then
            ' The enclosing condition uses And, which evaluates every operand. CONEXION therefore
            ' runs even when no backup path is set or CREAR_BACKUP is False.
            If System.IO.Directory.Exists(MOD_VARIABLES.RUTA_BACKUP) Then
                ' The backup is named BDyyyyMMdd_HHmm.mdb inside RUTA_BACKUP, with each part
                ' zero-padded. For example, month 3, day 7 at 9:05 ends in 0307_0905.mdb.
                NOMBRE_ARCHIVO = MOD_VARIABLES.RUTA_BACKUP & "\BD" & Now.Year.ToString.PadLeft(4, CChar(CStr(0))) & Now.Month.ToString.PadLeft(2, CChar(CStr(0))) & Now.Day.ToString.PadLeft(2, CChar(CStr(0))) & "_" & Now.Hour.ToString.PadLeft(2, CChar(CStr(0))) & Now.Minute.ToString.PadLeft(2, CChar(CStr(0))) & ".mdb"
                ' Overwrite is True, so two exits within the same minute replace that minute's
                ' backup instead of failing.
                System.IO.File.Copy(MOD_VARIABLES.STR_DBASE, NOMBRE_ARCHIVO, True)
                ' Every file in the folder is checked, not only the files this code created, so
                ' any old .mdb placed there is also removed.
                ARCHIVOS = System.IO.Directory.GetFiles(MOD_VARIABLES.RUTA_BACKUP)
                For Each ARCHIVO In ARCHIVOS
                    ' DateDiff by day counts calendar-day boundaries crossed, not full 24-hour
                    ' periods. A file written late on the day 15 days back qualifies just after
                    ' midnight. Files whose names do not end in .mdb are always kept.
                    If DateDiff(DateInterval.Day, System.IO.File.GetLastWriteTime(ARCHIVO), Now) >= 15 And Right(ARCHIVO, 4) = ".mdb" Then
                        ' Files are deleted permanently, bypassing the Recycle Bin. Only errors
                        ' show a dialog, and a cancel in that dialog is ignored instead of raising
                        ' an exception.
                        My.Computer.FileSystem.DeleteFile(ARCHIVO, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                    End If
                Next
            End If

        End If

        'Si los datos de pantalla almacenados en el registro son diferentes
        'de los actuales, restauramos la resolución anterior
        RESOLUCIONH = CInt(GetSetting("ERP_OPTICAS", "DISPLAY", "RESOLUCIONH", ""))
        RESOLUCIONV = CInt(GetSetting("ERP_OPTICAS", "DISPLAY", "RESOLUCIONV", ""))
        ' The display is changed only when the primary screen differs from the values stored under
        ' ERP_OPTICAS\DISPLAY.
        If Screen.PrimaryScreen.Bounds.Height <> RESOLUCIONH Or Screen.PrimaryScreen.Bounds.Width <> RESOLUCIONV Then
            CHANGERES(RESOLUCIONV, RESOLUCIONH)
        End If

        ' Application.Exit closes the forms and ends the message loop, but it does not stop the
        ' calling code. Statements after a call to this sub still run.
        Application.Exit()

    End Sub

    ''' <summary>
    ''' Shows FRM maximized as an MDI child of FRM_MAIN after disposing every other open form.
    ''' TOP_MOST defaults to 0, which is False.
    ''' </summary>
    Public Sub CARGAR_PANTALLA(ByVal FRM As Form, Optional ByVal TOP_MOST As Boolean = 0)

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Interface
        '* Purpose:  Se encarga de cargar el formulario recibido en la ampliación
        '***********************************************************************

        Dim I As Integer

        ' A non-empty STR_ERROR hides the main window, shows the error and runs the exit path,
        ' including the backup.
        If STR_ERROR <> "" Then
            Dim STR_MENSAJE = STR_ERROR & vbCrLf & "Póngase en contacto con Soporte Técnico. " & vbCrLf & "Teléfonos: 600000000 / 900000000 Email:soporte@empresa.example"
            FRM_MAIN.Hide()
            MsgBox(STR_MENSAJE, MsgBoxStyle.SystemModal + MsgBoxStyle.Critical, ".Net Framework Error")
            SALIR_APLICACION()
        End If

        ' The loop walks backwards because Dispose removes the form from OpenForms and shifts the
        ' later indexes. Counting down keeps the indexes not yet visited valid. Forms are matched
        ' by Name, so any form that shares FRM's name also survives.
        For I = My.Application.OpenForms.Count - 1 To 0 Step -1
            If My.Application.OpenForms.Item(I).Name <> "FRM_PRINCIPAL" And _
                My.Application.OpenForms.Item(I).Name <> "FRM_MAIN" And _
                My.Application.OpenForms.Item(I).Name <> FRM.Name Then
                My.Application.OpenForms.Item(I).Dispose()
            End If
        Next

        Try

            ' A form that is already a child only needs maximizing. Otherwise it is attached to
            ' FRM_MAIN and kept off the taskbar before it is shown.
            If FRM.IsMdiChild Then
                FRM.WindowState = FormWindowState.Maximized
            Else
                FRM.MdiParent = FRM_MAIN
                FRM.ShowInTaskbar = 0
                FRM.WindowState = FormWindowState.Maximized
            End If

            FRM.TopMost = TOP_MOST
            FRM.Show()

            FRM.Select()

        Catch ex As Exception
            ' Errors from attaching or showing the form are reported, not rethrown, so the caller
            ' carries on.
            MsgBox("ERROR CARGANDO LA PANTALLA " & FRM.Name & ":" & ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Each focus handler casts sender to a single control type, so attaching it to any other type
    ''' throws when the event fires.
    ''' </summary>
    Public Sub ENTRA_TEXTBOX(ByVal sender As Object, ByVal e As System.EventArgs)

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Interface
        '* Purpose:  Sub que controla la entrada de datos en TextBox
        '***********************************************************************

        Dim TXT_BOX = CType(sender, TextBox)
        TXT_BOX.BackColor = Color.GreenYellow

    End Sub

    Public Sub SALE_TEXTBOX(ByVal sender As Object, ByVal e As System.EventArgs)

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Interface
        '* Purpose:  Sub que controla la salida de datos en TextBox
        '***********************************************************************

        Dim TXT_BOX = CType(sender, TextBox)
        TXT_BOX.BackColor = Color.White

    End Sub

    Public Sub ENTRA_MASKEDTEXTBOX(ByVal sender As Object, ByVal e As System.EventArgs)

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Interface
        '* Purpose:  Sub que controla la entrada de datos en MaskedTextBox
        '***********************************************************************

        Dim MASKED_BOX = CType(sender, MaskedTextBox)
        MASKED_BOX.BackColor = Color.GreenYellow

    End Sub

    Public Sub SALE_MASKEDTEXTBOX(ByVal sender As Object, ByVal e As System.EventArgs)

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Interface
        '* Purpose:  Sub que controla la salida de datos en MaskedTextBox
        '***********************************************************************

        Dim MASKED_BOX = CType(sender, MaskedTextBox)
        MASKED_BOX.BackColor = Color.White

    End Sub

    Public Sub ENTRA_COMBOBOX(ByVal sender As Object, ByVal e As System.EventArgs)

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Interface
        '* Purpose:  Sub que controla la entrada de datos en COMBOBOX
        '***********************************************************************

        Dim COMBO_BOX = CType(sender, ComboBox)
        COMBO_BOX.BackColor = Color.GreenYellow

    End Sub

    Public Sub SALE_COMBOBOX(ByVal sender As Object, ByVal e As System.EventArgs)

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Interface
        '* Purpose:  Sub que controla la salida de datos en COMBOBOX
        '***********************************************************************

        Dim COMBO_BOX = CType(sender, ComboBox)
        ' Combo boxes return to the system Window colour, while text boxes and masked boxes return
        ' to plain White.
        COMBO_BOX.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)

    End Sub

    ''' <summary>
    ''' KeyDown fires before KeyPress for the same key, so this handler leaves the current key code
    ''' in the shared KEYCODE for TEXTBOX_MAYUSCULAS to read. One KEYCODE serves every box.
    ''' </summary>
    Public Sub TEXTBOX_KEYDOWN(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Interface
        '* Purpose:  Sub que controla el proceso de pulsación en teclado para saber cuándo se pide un decimal (punto)
        '***********************************************************************

        'Me guardo la pulsación de la tecla para poder detectar el '.' 
        'que en teclado numérico se traduce como ','
        KEYCODE = CInt(e.KeyCode)

    End Sub

    Public Sub TEXTBOX_MAYUSCULAS(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Interface
        '* Purpose:  Sub que controla el proceso de entrada de datos x teclado en TextBox
        '* Comments: Hace que todas los caracteres alfabéticos se transformen en mayúsculas
        '***********************************************************************

        e.KeyChar = Char.ToUpper(e.KeyChar)

        ' 110 is Keys.Decimal, the numeric keypad decimal key. Its character becomes a comma after
        ' uppercasing. Replace returns a String, which is converted back to its first Char.
        If KEYCODE = 110 Then
            e.KeyChar = Replace(e.KeyChar, ".", ",")
        End If

    End Sub

    Public Sub MASKEDTEXTBOX_MAYUSCULAS(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Interface
        '* Purpose:  Sub que controla el proceso de entrada de datos x teclado en TextBox
        '* Comments: Hace que todas los caracteres alfabéticos se transformen en mayúsculas
        '***********************************************************************

        Dim MASKED_BOX = CType(sender, MaskedTextBox)

        ' Si estábamos en la introducción de una clave, no le convertimos
        ' a mayúsculas
        If Asc(MASKED_BOX.PasswordChar) = 63 Or Asc(MASKED_BOX.PasswordChar) = 42 Then Exit Sub
        ' Only the two PasswordChar codes tested above skip uppercasing. Any other value,
        ' including no password character, is uppercased.
        e.KeyChar = Char.ToUpper(e.KeyChar)

    End Sub

    Public Sub COMBOBOX_MAYUSCULAS(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Interface
        '* Purpose:  Sub que controla el proceso de entrada de datos x teclado en TextBox
        '* Comments: Hace que todas los caracteres alfabéticos se transformen en mayúsculas
        '***********************************************************************

        e.KeyChar = Char.ToUpper(e.KeyChar)

    End Sub

    ''' <summary>
    ''' Attaches highlight and uppercase handlers to every TextBox, MaskedTextBox and ComboBox whose
    ''' background is White or Window, and descends into nested Panels and TabControls. Controls
    ''' with any other background are left untouched. AddHandler does not check for existing
    ''' handlers, so calling this twice on the same container attaches every handler twice.
    ''' </summary>
    Public Sub ASIGNAR_COLOR_PANEL(ByVal PANEL As Panel)

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Interface
        '* Purpose:  Función que asigna colores en los controles del panel pasado
        '***********************************************************************

        Dim TXT_BOX As TextBox
        Dim MASKED_BOX As MaskedTextBox
        Dim COMBO_BOX As ComboBox

        For Each Control As Control In PANEL.Controls
            If Control.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window) _
            Or Control.BackColor = Color.White Then
                If TypeOf Control Is TextBox Then
                    TXT_BOX = Control
                    AddHandler TXT_BOX.GotFocus, AddressOf ENTRA_TEXTBOX
                    AddHandler TXT_BOX.LostFocus, AddressOf SALE_TEXTBOX
                    AddHandler TXT_BOX.KeyPress, AddressOf TEXTBOX_MAYUSCULAS
                    ' Only a TextBox gets the KeyDown handler, so the keypad decimal conversion
                    ' applies to TextBox input only.
                    AddHandler TXT_BOX.KeyDown, AddressOf TEXTBOX_KEYDOWN
                ElseIf TypeOf Control Is MaskedTextBox Then
                    MASKED_BOX = Control
                    AddHandler MASKED_BOX.GotFocus, AddressOf ENTRA_MASKEDTEXTBOX
                    AddHandler MASKED_BOX.LostFocus, AddressOf SALE_MASKEDTEXTBOX
                    AddHandler MASKED_BOX.KeyPress, AddressOf MASKEDTEXTBOX_MAYUSCULAS
                ElseIf TypeOf Control Is ComboBox Then
                    COMBO_BOX = Control
                    AddHandler COMBO_BOX.GotFocus, AddressOf ENTRA_COMBOBOX
                    AddHandler COMBO_BOX.LostFocus, AddressOf SALE_COMBOBOX
                    AddHandler COMBO_BOX.KeyPress, AddressOf COMBOBOX_MAYUSCULAS
                End If
            End If
            ' TabPage derives from Panel, so the pages of a TabControl are reached through the
            ' Panel branch of the recursive call. Only TabControl and Panel children are descended
            ' into.
            If TypeOf Control Is TabControl Then
                ASIGNAR_COLOR_TAB(CType(Control, TabControl))
            End If
            If TypeOf Control Is Panel Then
                ASIGNAR_COLOR_PANEL(CType(Control, Panel))
            End If
        Next Control

    End Sub

    ''' <summary>
    ''' Applies the same rules as ASIGNAR_COLOR_PANEL to the controls of a TabControl, which are its
    ''' TabPages.
    ''' </summary>
    Public Sub ASIGNAR_COLOR_TAB(ByVal PESTAÑA As TabControl)

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Interface
        '* Purpose:  Función que asigna colores en los controles del tab control pasado
        '***********************************************************************

        Dim TXT_BOX As TextBox
        Dim MASKED_BOX As MaskedTextBox
        Dim COMBO_BOX As ComboBox

        For Each Control As Control In PESTAÑA.Controls
            If Control.BackColor = Color.White _
            Or Control.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window) Then
                If TypeOf Control Is TextBox Then
                    TXT_BOX = Control
                    AddHandler TXT_BOX.GotFocus, AddressOf ENTRA_TEXTBOX
                    AddHandler TXT_BOX.LostFocus, AddressOf SALE_TEXTBOX
                    AddHandler TXT_BOX.KeyPress, AddressOf TEXTBOX_MAYUSCULAS
                    AddHandler TXT_BOX.KeyDown, AddressOf TEXTBOX_KEYDOWN
                ElseIf TypeOf Control Is MaskedTextBox Then
                    MASKED_BOX = Control
                    AddHandler MASKED_BOX.GotFocus, AddressOf ENTRA_MASKEDTEXTBOX
                    AddHandler MASKED_BOX.LostFocus, AddressOf SALE_MASKEDTEXTBOX
                    AddHandler MASKED_BOX.KeyPress, AddressOf MASKEDTEXTBOX_MAYUSCULAS
                ElseIf TypeOf Control Is ComboBox Then
                    COMBO_BOX = Control
                    AddHandler COMBO_BOX.GotFocus, AddressOf ENTRA_COMBOBOX
                    AddHandler COMBO_BOX.LostFocus, AddressOf SALE_COMBOBOX
                    AddHandler COMBO_BOX.KeyPress, AddressOf COMBOBOX_MAYUSCULAS
                End If
            End If

            If TypeOf Control Is TabControl Then
                ASIGNAR_COLOR_TAB(CType(Control, TabControl))
            End If
            If TypeOf Control Is Panel Then
                ASIGNAR_COLOR_PANEL(CType(Control, Panel))
            End If
        Next Control

    End Sub

    ''' <summary>
    ''' Entry point for a whole form, using the same rules as ASIGNAR_COLOR_PANEL.
    ''' </summary>
    Public Sub ASIGNAR_COLOR_FORM(ByVal FORMULARIO As Form)

        '***********************************************************************
        '* Module:   MOD_PANTALLAS
        '* Type:     Interface
        '* Purpose:  Función que asigna colores en los controles del formulario pasado
        '***********************************************************************

        Dim TXT_BOX As TextBox
        Dim MASKED_BOX As MaskedTextBox
        Dim COMBO_BOX As ComboBox

        For Each Control As Control In FORMULARIO.Controls
            If Control.BackColor = Color.White _
            Or Control.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window) Then
                If TypeOf Control Is TextBox Then
                    TXT_BOX = Control
                    AddHandler TXT_BOX.GotFocus, AddressOf ENTRA_TEXTBOX
                    AddHandler TXT_BOX.LostFocus, AddressOf SALE_TEXTBOX
                    AddHandler TXT_BOX.KeyPress, AddressOf TEXTBOX_MAYUSCULAS
                    AddHandler TXT_BOX.KeyDown, AddressOf TEXTBOX_KEYDOWN
                ElseIf TypeOf Control Is MaskedTextBox Then
                    MASKED_BOX = Control
                    AddHandler MASKED_BOX.GotFocus, AddressOf ENTRA_MASKEDTEXTBOX
                    AddHandler MASKED_BOX.LostFocus, AddressOf SALE_MASKEDTEXTBOX
                    AddHandler MASKED_BOX.KeyPress, AddressOf MASKEDTEXTBOX_MAYUSCULAS
                ElseIf TypeOf Control Is ComboBox Then
                    COMBO_BOX = Control
                    AddHandler COMBO_BOX.GotFocus, AddressOf ENTRA_COMBOBOX
                    AddHandler COMBO_BOX.LostFocus, AddressOf SALE_COMBOBOX
                    AddHandler COMBO_BOX.KeyPress, AddressOf COMBOBOX_MAYUSCULAS
                End If
            End If
            If TypeOf Control Is TabControl Then
                ASIGNAR_COLOR_TAB(CType(Control, TabControl))
            End If
            If TypeOf Control Is Panel Then
                ASIGNAR_COLOR_PANEL(CType(Control, Panel))
            End If
        Next Control

    End Sub
End Module
