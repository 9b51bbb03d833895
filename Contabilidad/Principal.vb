Namespace Contabilidad

''' <summary>
''' Datos globales de la sesion que usan los formularios: empresa, usuario, sucursal, modulo,
''' tamanos y colores de letra, monedas y caracteres permitidos. Los fija el inicio del programa
''' (MDIContabilidad) a partir de CONFIG.INI y de la sesion abierta; mientras tanto valen lo de abajo.
''' </summary>
Public Module Principal

    Public EmpCodigo As Long = 0
    Public EmpDescripcion As String = ""
    Public UsuCodigo As Long = 0
    Public SucCodigo As Long = 0
    Public SucDescripcion As String = ""

    ''' <summary>Modulo (DESMODULO) de la opcion de menu abierta, para el control de acceso.</summary>
    Public ModuloCodigo As String = ""
    ''' <summary>Numero del sistema (SISTEMAS.NUMSISTEMAS) de este programa.</summary>
    Public NumSistemas As Long = 0

    ''' <summary>Tamanos de letra de cajas, etiquetas, botones y titulos de informe.</summary>
    Public TAMANO1 As String = "8"
    Public TAMANO2 As String = "8"
    Public TAMANO3 As String = "8"
    Public TAMANO4 As String = "8"

    ''' <summary>Colores de letra (enteros RGB) de cajas, etiquetas, botones y casillas.</summary>
    Public CONCOLOR1 As Long = 0
    Public CONCOLOR2 As Long = 0
    Public CONCOLOR3 As Long = 0
    Public CONCOLOR4 As Long = 0

    ''' <summary>Decimales de los importes.</summary>
    Public CANDECIMALESIMPORTE As Integer = 0

    ''' <summary>NUMMONEDA de la moneda local y de la extranjera.</summary>
    Public MONEDA1 As String = ""
    Public MONEDA2 As String = ""

    ''' <summary>Forma de contar los registros de la cabecera del Hechauka 221 ("1" o "2").</summary>
    Public OPCIONHECHAUKA As String = "1"

    ''' <summary>Prefijo de la tabla del otro plan de cuentas ("" = el de esta base).</summary>
    Public SERVIDOR2 As String = ""

    ''' <summary>Caracteres que aceptan las cajas de texto (con Retroceso, Enter y "*").</summary>
    Public StringCadena As String = ",.-;:_+*!$%&/()=?'\|@#<>[]{}abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚüÜ0123456789 " & Chr(8) & Chr(13)

    ''' <summary>Funciones comunes (validaciones y lecturas de tablas).</summary>
    Public funcion As New Funcion.Funcion

    ''' <summary>Datos de la busqueda que BuscarCodigo hace cuando nadie le carga las filas.</summary>
    Public CodigoBus As String = ""
    Public DescripcionBus As String = ""
    Public NumCodigoBus As String = ""
    Public NombretablaBus As String = ""

    Private avisos As WinPopup.WinPopup

    ''' <summary>
    ''' Muestra un aviso en la esquina de la pantalla. El segundo argumento no cambia el aviso.
    ''' </summary>
    Public Sub Mensaje(ByVal mensaje_a_desplegar As String, Optional ByVal origen As Object = Nothing)
        If mensaje_a_desplegar Is Nothing OrElse mensaje_a_desplegar = "0" Then Exit Sub
        If avisos Is Nothing Then avisos = New WinPopup.WinPopup
        avisos.WinPopupTitulo = "ElriVo"
        avisos.WinPopupMensaje = mensaje_a_desplegar
        avisos.WinPopupAutoHide = True
        avisos.WinPopupGosthSpeed = 25
        avisos.WinPopupGosth = True
        avisos.WinPopupAutoShow = True
    End Sub

    ''' <summary>
    ''' Da a los controles de primer nivel del formulario la letra y el color de la configuracion
    ''' (cajas, etiquetas, casillas y botones) y hace que Esc cierre el formulario desde cualquiera.
    ''' </summary>
    Public Sub AsignarEventos(ByVal elControl As Control)
        Dim Ctrl As Control
        Dim TamanoBase As Single = CDbl(TAMANO1) + 0.25
        Dim TamanoLabels As Single = CDbl(TAMANO2) + 0.25
        Dim TamanoBotones As Single = CDbl(TAMANO3) + 0.25

        For Each Ctrl In elControl.Controls
            AddHandler Ctrl.KeyPress, AddressOf Salir
            Select Case Ctrl.GetType.Name
                Case "TextBox", "RadioButton", "TxtConta", "ComboBox", "TxtMoneda", "DataGrid"
                    Ctrl.Font = New Font("Microsoft Sans Serif", TamanoBase, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    Ctrl.ForeColor = Color.FromArgb(funcion.ColorRed(CONCOLOR1), funcion.ColorGreen(CONCOLOR1), funcion.ColorBlue(CONCOLOR1))
                Case "Label", "GroupBox"
                    Ctrl.Font = New Font("Microsoft Sans Serif", TamanoLabels, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    Ctrl.ForeColor = Color.FromArgb(funcion.ColorRed(CONCOLOR2), funcion.ColorGreen(CONCOLOR2), funcion.ColorBlue(CONCOLOR2))
                Case "CheckBox"
                    Ctrl.Font = New Font("Microsoft Sans Serif", TamanoBase, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    Ctrl.ForeColor = Color.FromArgb(funcion.ColorRed(CONCOLOR4), funcion.ColorGreen(CONCOLOR4), funcion.ColorBlue(CONCOLOR4))
                Case "Button"
                    Ctrl.Font = New Font("Microsoft Sans Serif", TamanoBotones, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    Ctrl.ForeColor = Color.FromArgb(funcion.ColorRed(CONCOLOR3), funcion.ColorGreen(CONCOLOR3), funcion.ColorBlue(CONCOLOR3))
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Color guardado en ElriVo.xml por su Color.Name: un nombre conocido, o el valor ARGB en
    ''' hexadecimal de un color elegido fuera de ellos, que Color.FromName no lee.
    ''' </summary>
    Public Function ColorDesdeNombre(ByVal nombre As String) As Color
        Dim c As Color = Color.FromName(nombre)
        Dim argb As Integer
        If Not c.IsKnownColor AndAlso Integer.TryParse(nombre, Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, argb) Then c = Color.FromArgb(argb)
        Return c
    End Function

    ' Esc (27) closes the form that holds the control.
    Private Sub Salir(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Asc(e.KeyChar) = 27 Then
            Dim formulario As Form = CType(sender, Control).FindForm()
            If formulario IsNot Nothing Then formulario.Close()
        End If
    End Sub

End Module

End Namespace
