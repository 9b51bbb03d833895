' Shows a purchases report for a date range, chosen by RUC or by timbrado, inside a form with a
' diagonal gradient background. On load the form styles its controls, fills both date boxes with
' today's date and reads the window state and the two gradient colours from ElriVo.xml next to the
' executing assembly; on closing it writes them back to that file. The Mostrar button runs the
' checks in Validaciones, then ArmarCondicion sets the RUC and timbrado flags that
' InfInformeCompras sends to the report data source. Input in the date boxes is filtered by key
' handlers and checked again on validation.
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports System.Data.OleDb
Imports System.Xml
Imports System.Security.Cryptography
Imports TalnoTec.Informes
Namespace Contabilidad
Public Class InfCompras

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Dim TalnoTec As New TalnoTec.Informes
    Dim sentFuncion As New Funcion.Funcion

#Region "VARIABLES DECLARADAS"
    ''' <summary>
    ''' Colour names saved into ElriVo.xml on closing; they are set only in ColorChanged.
    ''' </summary>
    Dim Color1 As String
    Dim Color2 As String
    ''' <summary>
    ''' Rebuilt from empty on each ArmarCondicion call.
    ''' </summary>
    Dim condiciones As String = "" 'Variable que contiene los valores ingresados por el usuario en los distintos controles

    ''' <summary>
    ''' Report flags sent to InfIc as 0 or 1. Compra and Venta are fixed by InfInformeCompras; Ruc
    ''' and Timbrado are reset and set by ArmarCondicion from the two radio buttons.
    ''' </summary>
    Dim condicionCompra As Integer
    Dim condicionVenta As Integer
    Dim condicionRuc As Integer
    Dim condicionTimbrado As Integer
    Dim tipoFecha As String
    Dim canDecimales As Integer
#End Region

#Region "COLOR"
    ''' <summary>
    ''' Refresh repaints the gradient with the new colour. Color.Name gives a known colour's name,
    ''' or the ARGB value in hex for any other colour, and that text is what gets persisted.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        Me.Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Replaces the default background with a top-left to bottom-right gradient over the whole
    ''' client area. The empty Catch lets painting skip quietly when the brush cannot be built, for
    ''' example when the client area has zero width or height. The Finally block still disposes the
    ''' brush.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim oBrush As Brush = Nothing
        Try
            oBrush = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(oBrush, Me.ClientRectangle)
        Catch
        Finally
            If Not oBrush Is Nothing Then oBrush.Dispose()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The gradient is stretched to ClientRectangle, so the whole form must be redrawn when its
    ''' size changes.
    ''' </summary>
    Private Sub VentasContabilidad_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        'CODIGO PARA REPINTAR FORMULARIO
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Walks the add elements under configuration/Usuario and applies three keys.
    ''' VentasContabilidad with value "1" maximizes the window, and any other value restores it. The
    ''' two Color keys set the gradient end colours through ColorDesdeNombre. Other keys and non-add
    ''' nodes are ignored. The file must exist and contain both the configuration and Usuario
    ''' elements, or Load throws.
    ''' </summary>
    Public Sub Configuraciones()
        Dim config As system.Reflection.Assembly
        Dim xmlFileInfo As FileInfo
        Dim elementoxml As XmlNode
        Dim codigoAplicacion As String
        Dim pathAplicacion As String

        'LEE EL ARCHIVO DE CONFIGURACION "ElriVo.xml"
        config = system.Reflection.Assembly.GetExecutingAssembly 'Localiza la configuracion
        codigoAplicacion = config.Location      'Obtiene el nombre y la ruta del asembly 
        pathAplicacion = codigoAplicacion
        pathAplicacion = Path.GetDirectoryName(codigoAplicacion) 'Optiene solo la ruta del asembly
        xmlFileInfo = New FileInfo(pathAplicacion & "\ElriVo.xml")  'Optiene el nombre del archivo 
        Dim xmlDocumento As XmlDocument = New XmlDocument
        xmlDocumento.Load(xmlFileInfo.FullName)
        For Each elementoxml In xmlDocumento("configuration")("Usuario")
            If elementoxml.Name = "add" Then

                'VERIFICA QUE HAYA EN EL ARCHIVO DATOS COMPLETOS
                '   CASO CONTRARIO NO LEE
                If elementoxml.Attributes.GetNamedItem("key").Value = "VentasContabilidad" Then
                    If elementoxml.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If


                'VERIFICA QUE HAYA EN EL ARCHIVO DATOS COMPLETOS
                '   CASO CONTRARIO NO LEE
                If elementoxml.Attributes.GetNamedItem("key").Value = "VentasContabilidadColor1" Then
                    Me.TopLeftColor.Color = ColorDesdeNombre(elementoxml.Attributes.GetNamedItem("value").Value.ToString)

                End If


                'VERIFICA QUE HAYA EN EL ARCHIVO DATOS COMPLETOS
                '   CASO CONTRARIO NO LEE
                If elementoxml.Attributes.GetNamedItem("key").Value = "VentasContabilidadColor2" Then
                    Me.BottomRightColor.Color = ColorDesdeNombre(elementoxml.Attributes.GetNamedItem("value").Value.ToString)

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The order matters. Styling and texts come first, Limpiar fills both dates with today's date,
    ''' and only then does Configuraciones apply the saved window state and colours.
    ''' </summary>
    Private Sub VentasContabilidad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)

        Call Texto()
        Call Limpiar()

        Call Configuraciones()


        Me.cmdMostrar.Focus()
    End Sub

    ''' <summary>
    ''' Mirrors Configuraciones. The same three keys are overwritten in place and the whole document
    ''' is saved back to the same file, so keys the form does not use are preserved. Window state is
    ''' written as "1" when maximized and "0" otherwise, which matches what Configuraciones reads.
    ''' </summary>
    Private Sub VentasContabilidad_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim config As system.Reflection.Assembly
        Dim xmlFileInfo As FileInfo
        Dim elementoxml As XmlNode
        Dim codigoAplicacion As String
        Dim pathAplicacion As String

        'LEE EL ARCHIVO DE CONFIGURACION "ElriVo.xml"
        config = system.Reflection.Assembly.GetExecutingAssembly 'Localiza la configuracion
        codigoAplicacion = config.Location      'Obtiene el nombre y la ruta del asembly 
        pathAplicacion = codigoAplicacion
        pathAplicacion = Path.GetDirectoryName(codigoAplicacion) 'Optiene solo la ruta del asembly
        xmlFileInfo = New FileInfo(pathAplicacion & "\ElriVo.xml")  'Optiene el nombre del archivo 
        Dim xmlDocumento As XmlDocument = New XmlDocument
        xmlDocumento.Load(xmlFileInfo.FullName)
        For Each elementoxml In xmlDocumento("configuration")("Usuario")

            If elementoxml.Name = "add" Then

                'VERIFICA QUE HAYA EN EL ARCHIVO DATOS COMPLETOS
                '   CASO CONTRARIO NO LEE
                If elementoxml.Attributes.GetNamedItem("key").Value = "VentasContabilidad" Then

                    If Me.WindowState = FormWindowState.Maximized Then
                        elementoxml.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        elementoxml.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If

                'VERIFICA QUE HAYA EN EL ARCHIVO DATOS COMPLETOS
                '   CASO CONTRARIO NO LEE
                If elementoxml.Attributes.GetNamedItem("key").Value = "VentasContabilidadColor1" Then
                    elementoxml.Attributes.GetNamedItem("value").Value = Color1

                End If


                'VERIFICA QUE HAYA EN EL ARCHIVO DATOS COMPLETOS
                '   CASO CONTRARIO NO LEE
                If elementoxml.Attributes.GetNamedItem("key").Value = "VentasContabilidadColor2" Then
                    elementoxml.Attributes.GetNamedItem("value").Value = Color2

                End If
            End If

        Next
        xmlDocumento.Save(xmlFileInfo.FullName)
    End Sub

#Region "Pasar entre fichas"
    ''' <summary>
    ''' Visits only the direct children of the given control, so controls inside a GroupBox or panel
    ''' get neither the Escape handler nor the styling. Controls are matched by their exact runtime
    ''' type name, so a subclass with another name is skipped. Each group gets its own size and
    ''' colour from the global settings.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)
        Dim Cont As Control
        Dim sentFuncion As New Funcion.Funcion
        Dim tam1 As Single
        Dim tam2 As Single
        Dim tam3 As Single
        Dim tam4 As Single
        ' Each size gets a quarter point added. For example, a TAMANO1 of 8 gives an 8.25 pt font.
        tam1 = CDbl(TAMANO1) + 0.25
        tam2 = CDbl(TAMANO2) + 0.25
        tam3 = CDbl(TAMANO3) + 0.25
        tam4 = CDbl(TAMANO4) + 0.25
        For Each Cont In elControl.Controls()
            '******************************************************** ESTE CODIGO PERMITE VOLVERNOS A SASAR A CONTABILIDAD Y SALIR
            AddHandler Cont.KeyPress, AddressOf Salir
            If Cont.GetType.Name = "TextBox" Or Cont.GetType.Name = "RadioButton" Or Cont.GetType.Name = "TxtConta" Or Cont.GetType.Name = "FlatComboBox" Or Cont.GetType.Name = "CheckedListBox" Or Cont.GetType.Name = "TxtMoneda" Then
                Cont.Font = New Font("Microsoft Sans Serif", tam1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Cont.ForeColor = Color.FromArgb(sentFuncion.ColorRed(CONCOLOR1), sentFuncion.ColorGreen(CONCOLOR1), sentFuncion.ColorBlue(CONCOLOR1))
            End If
            If Cont.GetType.Name = "Label" Or Cont.GetType.Name = "GroupBox" Then
                Cont.Font = New Font("Microsoft Sans Serif", tam2, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Cont.ForeColor = Color.FromArgb(sentFuncion.ColorRed(CONCOLOR2), sentFuncion.ColorGreen(CONCOLOR2), sentFuncion.ColorBlue(CONCOLOR2))
            End If
            If Cont.GetType.Name = "CheckBox" Then
                Cont.Font = New Font("Microsoft Sans Serif", tam1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Cont.ForeColor = Color.FromArgb(sentFuncion.ColorRed(CONCOLOR4), sentFuncion.ColorGreen(CONCOLOR4), sentFuncion.ColorBlue(CONCOLOR4))
            End If
            If Cont.GetType.Name = "Button" Then
                Cont.Font = New Font("Microsoft Sans Serif", tam3, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Cont.ForeColor = Color.FromArgb(sentFuncion.ColorRed(CONCOLOR3), sentFuncion.ColorGreen(CONCOLOR3), sentFuncion.ColorBlue(CONCOLOR3))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Attached to each direct child by AsignarEventos, so pressing Escape (ASCII 27) while any of
    ''' them has focus closes the form.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 27 Then
            Me.Close()
        End If
    End Sub
#End Region

#Region "Mensajes"
    ''' <summary>
    ''' The text "0" is treated as "no message" and shows nothing. Any other text is shown in the
    ''' WinPopup2 popup, which appears and hides automatically.
    ''' </summary>
    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If mensaje_desplegar <> "0" Then
            WinPopup2.WinPopupTitulo = "ElriVo"
            WinPopup2.WinPopupMensaje = mensaje_desplegar
            WinPopup2.WinPopupAutoHide = True
            WinPopup2.WinPopupGosthSpeed = 25
            WinPopup2.WinPopupAutoShow = True
            WinPopup2.WinPopupGosth = True

        End If
    End Sub
#End Region

#Region "Textos"
    Private Sub Texto()
        Me.Label1.Text = "Desde Fecha"
        Me.Label2.Text = "Hasta Fecha"
        Me.ToolTip1.SetToolTip(Me.cmdMostrar, "Muestra el Informe")
        Me.ToolTip1.SetToolTip(Me.cmdLimpiar, "Limpia todos los criterios de seleccion")

    End Sub
#End Region

#Region "LIMPIAR"
    Private Sub Limpiar()
        Me.TextBox1.Text = funFecha()
        Me.TextBox2.Text = funFecha()

    End Sub
#End Region

#Region "FECHA"
    ''' <summary>
    ''' Builds today's date as dd/MM/yyyy with zero-padded day and month. Day 7 of month 9 gives
    ''' "07/09/" followed by the four-digit year.
    ''' </summary>
    Private Function funFecha() As String
        Dim fecha As String
        fecha = VB.Format(Now, "dd")
        fecha = fecha & "/" & VB.Format(Now, "MM")
        fecha = fecha & "/" & VB.Format(Now, "yyyy")
        Return (fecha)
    End Function

#End Region

#Region "DATOS"
    ''' <summary>
    ''' Only digits, "/", backspace, Enter, space and "*" get through; any other key gets KeyAscii =
    ''' 0 and is swallowed. Enter moves on to TextBox2. "*" loads today's date and is marked handled
    ''' so the asterisk itself is not typed.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Valido As Object
        Valido = "0123456789/" & vbBack & Chr(13) & " " & "*"

        If InStr(Valido, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                Me.TextBox2.Focus()
            End If
            If KeyAscii = 42 Then
                Me.TextBox1.Text = funFecha()
                Mensaje("Fecha de hoy cargada como fecha Desde")
                e.Handled = True
            End If
        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same filter as TextBox1, but Enter jumps to the Mostrar button and "*" fills the Hasta date.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Valido As Object
        Valido = "0123456789/" & vbBack & Chr(13) & " " & "*"

        If InStr(Valido, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                Me.cmdMostrar.Focus()
            End If
            If KeyAscii = 42 Then
                Me.TextBox2.Text = funFecha()
                Mensaje("Fecha de hoy cargada como fecha Hasta")
                e.Handled = True
            End If
        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub


    ''' <summary>
    ''' With only two date fields, both up and down arrows move to the other one.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Select Case e.KeyCode
            Case 38 'arriba
                Me.TextBox2.Focus()
            Case 40 'abajo
                Me.TextBox2.Focus()
        End Select
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Select Case e.KeyCode
            Case 38 'arriba
                Me.TextBox1.Focus()
            Case 40 'abajo
                Me.TextBox1.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' An empty box is allowed, since Validaciones accepts an open-ended range. Text IsDate rejects
    ''' is cleared and focus is returned so the user retypes it.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        If Me.TextBox1.Text.Trim = "" Then Exit Sub
        If IsDate(Me.TextBox1.Text) = False Then
            Mensaje("La fecha está mal escrita")
            Me.TextBox1.Text = ""
            Me.TextBox1.Focus()
            Exit Sub
        End If
    End Sub


    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        If Me.TextBox2.Text.Trim = "" Then Exit Sub
        If IsDate(Me.TextBox2.Text) = False Then
            Mensaje("La fecha está mal escrita")
            Me.TextBox2.Text = ""
            Me.TextBox2.Focus()
            Exit Sub
        End If
    End Sub

#End Region

#Region "BOTONES"
    Private Sub cmdLimpiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        Call Limpiar()
    End Sub


    ''' <summary>
    ''' Nothing is built unless validation passes. ArmarCondicion must run before InfInformeCompras,
    ''' because it sets the RUC and timbrado flags that the report reads.
    ''' </summary>
    Private Sub cmdMostrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        If Validaciones() = True Then
            Call ArmarCondicion()
            Call InfInformeCompras()
        End If
    End Sub
#End Region

#Region "Validaciones"
    ''' <summary>
    ''' Accepts the range when at least one date is filled, each filled date parses, and From is not
    ''' after To when both are present. It returns False on the first failure and puts focus on the
    ''' offending box.
    ''' </summary>
    Private Function Validaciones() As Boolean

        'QUE POR LO MENOS HAYA CARGADA UNA FECHA:
        If Me.TextBox1.Text.Trim = "" And Me.TextBox2.Text.Trim = "" Then
            Mensaje("Ingrese una fecha")
            Me.TextBox2.Focus()
            Return False
        End If

        'QUE LAS FECHAS ESTEN BIEN COLOCADAS
        '------------------------------------
        If Not Me.TextBox1.Text.Trim.Length = 0 Or Not Me.TextBox2.Text.Trim.Length = 0 Then
            If Not Me.TextBox1.Text.Trim.Length = 0 Then
                Try
                    ' Assigning the parsed Date back to Text rewrites the box in the current
                    ' culture's short date format, so the later comparison and the report both get
                    ' normalized text.
                    Me.TextBox1.Text = CDate(TextBox1.Text)
                Catch ex As Exception
                    Mensaje("La Fecha Desde esta mal escrita")
                    Me.TextBox1.Text = ""
                    Me.TextBox1.Focus()
                    Return False
                End Try
            End If
            'SI SALE PARA EL TRY ES POR QUE LA TEXTBOX2 TIENE UNA FECHA MAL ESCRITA
            If Not Me.TextBox2.Text.Trim.Length = 0 Then
                Try
                    Me.TextBox2.Text = CDate(TextBox2.Text)
                Catch ex As Exception
                    Mensaje("La Fecha Hasta esta mal escrita")
                    Me.TextBox2.Text = ""
                    Me.TextBox2.Focus()
                    Return False
                End Try
            End If
        End If

        'SI LA FECHA DESDE SE INGRESO:
        'VALIDAR QUE LA FECHA DESDE SEA MENOR A LA FECHA HASTA
        If IsDate(Me.TextBox1.Text.Trim) And IsDate(Me.TextBox2.Text.Trim) = True Then
            ' Equal dates pass. Only a To date earlier than the From date is refused.
            If CDate(Me.TextBox2.Text) < CDate(Me.TextBox1.Text) Then
                Mensaje("La fecha desde debe ser Menor")
                Me.TextBox1.Focus()
                Return False
            End If
        End If

        Return True
    End Function

#End Region

#Region "Informe"

    ''' <summary>
    ''' Builds the chart-of-accounts report (inCoa) for the two dates, using the same schema path as
    ''' InfInformeCompras.
    ''' </summary>
    Private Sub infVentasContabilidad()

        Dim nombre As String
        Dim sentSistema As New Funcion.Sistema
        Dim sentInforme As New TalnoTec.Informes

        Dim visualizador As New VerInformes

        nombre = sentSistema.AppPath(False)
        Try
            Dim cadena As String
            ' If the application path ends in "bin", the last four characters ("\bin") are dropped
            ' so the schema is looked for in the parent folder. For example, "X\bin" becomes "X".
            cadena = nombre.Substring(nombre.Length - 3, 3)
            If cadena = "bin" Then
                nombre = nombre.Substring(0, nombre.Length - 4)
            End If
        Finally
        End Try
        nombre = nombre + "\DsBalance.xsd"

        Dim visor As New VerInformes
        Dim informe As New inCoa

        visor.CrystalReportViewer1.DisplayGroupTree = visor.CrystalReportViewer1.DisplayGroupTree

        informe.SetDataSource(sentInforme.InfCoa(nombre, EmpCodigo, EmpDescripcion, Me.TextBox1.Text, Me.TextBox2.Text))

        visor.CrystalReportViewer1.ReportSource = informe

        visor.WindowState = FormWindowState.Maximized
        visor.Show()
        visor.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Refuses to run when neither radio button is checked, since both flags are then 0. Otherwise
    ''' it fixes the flags to purchases (Compra 1, Venta 0) and finds DsBalance.xsd the same way
    ''' infVentasContabilidad does. It then fills an inIc report from InfIc with the company, the
    ''' flags and the raw date texts, and shows it maximized in a new VerInformes window.
    ''' </summary>
    Private Sub InfInformeCompras()

        Dim nombre As String
        Dim sentSistema As New Funcion.Sistema
        Dim sentInforme As New TalnoTec.Informes

        Dim visualizador As New VerInformes

        nombre = sentSistema.AppPath(False)
        If Me.condicionRuc = 0 And Me.condicionTimbrado = 0 Then
            Mensaje("Elija una opción Ruc o Timbrado")
            Exit Sub
        End If
        Me.condicionCompra = 1
        Me.condicionVenta = 0
        Try
            Dim cadena As String
            cadena = nombre.Substring(nombre.Length - 3, 3)
            If cadena = "bin" Then
                nombre = nombre.Substring(0, nombre.Length - 4)
            End If
        Finally
        End Try
        nombre = nombre + "\DsBalance.xsd"

        Dim visor As New VerInformes
        Dim informe As New inIc

        visor.CrystalReportViewer1.DisplayGroupTree = visor.CrystalReportViewer1.DisplayGroupTree
        ' Either date text may be empty here, because Validaciones accepts a range with only one
        ' end filled.
        informe.SetDataSource(sentInforme.InfIc(nombre, EmpCodigo, EmpDescripcion, Me.condicionRuc, Me.condicionTimbrado, Me.condicionCompra, Me.condicionVenta, Me.TextBox1.Text, Me.TextBox2.Text))

        visor.CrystalReportViewer1.ReportSource = informe
        visor.WindowState = FormWindowState.Maximized
        visor.Show()
        visor.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Resets condiciones and both flags before each run, so a previous selection never carries
    ''' over.
    ''' </summary>
    Public Sub ArmarCondicion()

        condiciones = ""

        Me.condicionRuc = 0
        Me.condicionTimbrado = 0

        'condiciones para crear un array de datos según las condiciones ingresadas por el usuario
        If Not Me.TextBox1.Text.Trim.Length = 0 And Not Me.TextBox2.Text.Trim.Length = 0 Then
            condiciones = condiciones & "AND C.FECHACOMPRA BETWEEN CAST('" & Me.TextBox1.Text.Trim & "' AS DATETIME) AND CAST('" & Me.TextBox2.Text.Trim & "' AS DATETIME) "
        End If

        If Not Me.TextBox1.Text.Trim.Length = 0 And Me.TextBox2.Text.Trim.Length = 0 Then
            condiciones = condiciones & "AND C.FECHACOMPRA >= CAST('" & Me.TextBox1.Text.Trim & "' AS DATETIME) "
        End If

        If Me.TextBox1.Text.Trim.Length = 0 And Not Me.TextBox2.Text.Trim.Length = 0 Then
            condiciones = condiciones & "AND C.FECHACOMPRA <= CAST('" & Me.TextBox2.Text.Trim & "' AS DATETIME) "
        End If

        ' The two radio buttons are read only here, when the report is requested.
        If Me.FlatRadioButton1.Checked = True Then
            Me.condicionRuc = 1
        End If


        If Me.FlatRadioButton2.Checked = True Then
            Me.condicionTimbrado = 1
        End If

    End Sub

#End Region

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    ''' <summary>
    ''' Does nothing; the radio choice is read only when ArmarCondicion runs.
    ''' </summary>
    Private Sub FlatRadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlatRadioButton1.CheckedChanged

    End Sub

    Private Sub FlatRadioButton1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlatRadioButton1.Validated

    End Sub
End Class
End Namespace
