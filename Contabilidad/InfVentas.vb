' Lets the user choose a date range and a RUC or timbrado option, then opens a Crystal report of
' sales filled with data from the Informes component. On load the form restyles its direct child
' controls, puts today's date in both date boxes and restores its window state and gradient
' colours from the XML settings file; on closing it writes the same keys back. Clicking Mostrar
' runs Validaciones, then ArmarCondicion, then InfInformeVentas, and that order matters because
' ArmarCondicion sets the option flags the report step checks and passes on. Errors and notices
' are shown through the WinPopup2 control via Mensaje.
Option Explicit On

Imports System.Data.OleDb
Imports System.Reflection
Imports System.Xml
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

Namespace Contabilidad
''' <summary>
''' Report screen that lists sales with a faulty RUC or timbrado in a date range. It remembers its
''' window state and gradient colours in ElriVo.xml.
''' </summary>
Public Class InfVentas
    Dim TalnoTec As New TalnoTec.Informes
    Dim sentFuncion As New Funcion.Funcion

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Last colour names reported by ColorChanged; Closing writes them into the settings file, and
    ''' nothing else in this class fills them.
    ''' </summary>
    Dim Color1 As String, Color2 As String
    ''' <summary>
    ''' Receives the date filter text that ArmarCondicion rebuilds on each Mostrar click.
    ''' </summary>
    Private condiciones As String = ""
    ''' <summary>
    ''' The four condition flags hold 0 or 1; Compra and Venta are forced to 0 and 1 in
    ''' InfInformeVentas, while Ruc and Timbrado come from the radio buttons.
    ''' </summary>
    Private condicionCompra As Integer
    Private condicionVenta As Integer
    Private condicionRuc As Integer
    Private condicionTimbrado As Integer
    Private tipoFecha As String
    Private canDecimales As Integer

    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        ' Repaints so the gradient in OnPaintBackground uses the new colour at once.
        Me.Refresh()
        ' Colour names are kept as text because Closing writes them back and Configuraciones reads
        ' them with ColorDesdeNombre, which also accepts the hex ARGB name of a custom colour.
        Color1 = Me.TopLeftColor.Color.Name.ToString
        Color2 = Me.BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Fills the client area with a diagonal gradient from the top-left colour to the bottom-right
    ''' colour instead of the plain back colour. When the client area has zero size, as when
    ''' minimized, the brush constructor throws; the empty Catch then leaves the background
    ''' unpainted, and Finally disposes any brush that was created.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim b As Brush
        Try
            b = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, Me.TopLeftColor.Color, Me.BottomRightColor.Color, System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(b, Me.ClientRectangle)
        Catch
        Finally
            If b IsNot Nothing Then
                b.Dispose()
            End If
        End Try
    End Sub

    Private Sub VentasContabilidad_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The gradient is stretched over ClientRectangle, so the whole form must be repainted when
        ' its size changes.
        Me.Refresh()
    End Sub

    Sub Configuraciones()
        'Leemos la configuración de la ventana que se guardo en el archivo XML
        Dim NombrePath As String = Assembly.GetExecutingAssembly.Location
        NombrePath = Path.GetDirectoryName(NombrePath)
        ' The settings file must exist beside the assembly, or Load below throws and the form does
        ' not finish loading.
        Dim fi As New FileInfo(NombrePath + "\ElriVo.xml")

        Dim xmlDocument As New XmlDocument
        Dim _node As XmlNode

        xmlDocument.Load(fi.FullName)

        ' Expects a configuration/Usuario element in ElriVo.xml beside the assembly. The file is
        ' read again on every load.
        For Each _node In xmlDocument("configuration")("Usuario")
            ' Only add elements are read; every add element must carry key and value attributes,
            ' because GetNamedItem returns Nothing for a missing attribute and .Value would then
            ' fail.
            If _node.Name = "add" Then
                'Leyendo el estado de la ventana y los colores de fondo
                If _node.Attributes.GetNamedItem("key").Value = "VentasContabilidad" Then
                    ' A stored value of "1" maximizes; any other value, including "0", gives a
                    ' normal window.
                    If _node.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If _node.Attributes.GetNamedItem("key").Value = "VentasContabilidadColor1" Then _
                    Me.TopLeftColor.Color = ColorDesdeNombre(_node.Attributes.GetNamedItem("value").Value.ToString)
                If _node.Attributes.GetNamedItem("key").Value = "VentasContabilidadColor2" Then _
                    Me.BottomRightColor.Color = ColorDesdeNombre(_node.Attributes.GetNamedItem("value").Value.ToString)
            End If
        Next
    End Sub

    Private Sub VentasContabilidad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Texto()
        Limpiar()
        ' Settings are applied after styling and after the dates are filled, so the stored window
        ' state and colours are what the user sees first.
        Configuraciones()
        Me.cmdMostrar.Focus()
    End Sub

    ''' <summary>
    ''' Loads the same file, overwrites the values of the matching add entries in place and saves;
    ''' keys that are not already in the file are not created. Both normal and minimized windows are
    ''' stored as "0".
    ''' </summary>
    Private Sub VentasContabilidad_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'Almacenando el estado de la ventana y los colores en el archivo XML
        Dim NombrePath As String = Assembly.GetExecutingAssembly.Location
        NombrePath = Path.GetDirectoryName(NombrePath)
        Dim fi As New FileInfo(NombrePath + "\ElriVo.xml")

        Dim xmlDocument As New XmlDocument
        Dim _node As XmlNode

        xmlDocument.Load(fi.FullName)

        For Each _node In xmlDocument("configuration")("Usuario")
            If _node.Name = "add" Then
                If _node.Attributes.GetNamedItem("key").Value = "VentasContabilidad" Then
                    If Me.WindowState = FormWindowState.Maximized Then
                        _node.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        _node.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If _node.Attributes.GetNamedItem("key").Value = "VentasContabilidadColor1" Then _
                    _node.Attributes.GetNamedItem("value").Value = Color1
                If _node.Attributes.GetNamedItem("key").Value = "VentasContabilidadColor2" Then _
                    _node.Attributes.GetNamedItem("value").Value = Color2
            End If
        Next
        ' Saving rewrites the whole file, keeping every other entry as it was loaded.
        xmlDocument.Save(fi.FullName)
    End Sub

    ''' <summary>
    ''' Only the direct children of elControl are visited, so controls placed inside a GroupBox or
    ''' panel keep their designer font and colour and get no Escape handler. Types are matched by
    ''' exact type name, so a subclass with a different name is not styled.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)
        Dim Ctrl As Control
        Dim aFuncion As New Funcion.Funcion

        Dim tam1, tam2, tam3, tam4 As Single
        ' Each configured size gains a quarter point; for example, a TAMANO1 of 8 gives 8.25 pt
        ' text boxes.
        tam1 = CType(TAMANO1, Double) + 0.25
        tam2 = CType(TAMANO2, Double) + 0.25
        tam3 = CType(TAMANO3, Double) + 0.25
        tam4 = CType(TAMANO4, Double) + 0.25
        'asigna el evento  Salir a todos los controles
        For Each Ctrl In elControl.Controls
            AddHandler Ctrl.KeyPress, AddressOf Salir
            If (Ctrl.GetType.Name = "TextBox") Or (Ctrl.GetType.Name = "RadioButton") Or (Ctrl.GetType.Name = "TxtConta") Or (Ctrl.GetType.Name = "FlatComboBox") Or (Ctrl.GetType.Name = "CheckedListBox") Or (Ctrl.GetType.Name = "TxtMoneda") Then
                Ctrl.Font = New Font("Microsoft Sans Serif", tam1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ' Each colour component of CONCOLOR1 is converted to Byte, so it must lie between
                ' 0 and 255 or CType throws an overflow error.
                Ctrl.ForeColor = Color.FromArgb(CType(aFuncion.ColorRed(CONCOLOR1), Byte), CType(aFuncion.ColorGreen(CONCOLOR1), Byte), CType(aFuncion.ColorBlue(CONCOLOR1), Byte))
            End If
            ' Labels and group boxes use the second size and colour, check boxes the first size
            ' with the fourth colour, and buttons the third size and colour.
            If (Ctrl.GetType.Name = "Label") Or (Ctrl.GetType.Name = "GroupBox") Then
                Ctrl.Font = New Font("Microsoft Sans Serif", tam2, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Ctrl.ForeColor = Color.FromArgb(CType(aFuncion.ColorRed(CONCOLOR2), Byte), CType(aFuncion.ColorGreen(CONCOLOR2), Byte), CType(aFuncion.ColorBlue(CONCOLOR2), Byte))
            End If
            If Ctrl.GetType.Name = "CheckBox" Then
                Ctrl.Font = New Font("Microsoft Sans Serif", tam1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Ctrl.ForeColor = Color.FromArgb(CType(aFuncion.ColorRed(CONCOLOR4), Byte), CType(aFuncion.ColorGreen(CONCOLOR4), Byte), CType(aFuncion.ColorBlue(CONCOLOR4), Byte))
            End If
            If Ctrl.GetType.Name = "Button" Then
                Ctrl.Font = New Font("Microsoft Sans Serif", tam3, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Ctrl.ForeColor = Color.FromArgb(CType(aFuncion.ColorRed(CONCOLOR3), Byte), CType(aFuncion.ColorGreen(CONCOLOR3), Byte), CType(aFuncion.ColorBlue(CONCOLOR3), Byte))
            End If
        Next
    End Sub

    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Evento que se dispara al presionaer una tecla
        ' si presiona <ESC> se cierra la ventana
        Dim asciiRecibido As Short

        asciiRecibido = CType(Asc(e.KeyChar), Short)
        ' Character code 27 is Escape; any other key passes through unchanged.
        If asciiRecibido = 27 Then Me.Close()
    End Sub

    ''' <summary>
    ''' The text "0" stands for no message and shows nothing; any other text sets up the popup with
    ''' that text, the ElriVo title and auto-hide.
    ''' </summary>
    Sub Mensaje(ByVal mensaje_desplegar As String)
        ' Procedimiento que despliega un mensaje
        If mensaje_desplegar <> "0" Then
            WinPopup2.WinPopupTitulo = "ElriVo"
            WinPopup2.WinPopupMensaje = mensaje_desplegar
            WinPopup2.WinPopupAutoHide = True
            WinPopup2.WinPopupGosthSpeed = 25
            WinPopup2.WinPopupAutoShow = True
            WinPopup2.WinPopupGosth = True
        End If
    End Sub

    Private Sub Texto()
        'Procedimiento que coloca el texto de las etiquetas y de los tool tips
        Me.Label1.Text = "Desde Fecha" '0193
        Me.Label2.Text = "Hasta Fecha" '0194

        ToolTip1.SetToolTip(cmdMostrar, "Muestra el Informe") ' Mensaje del ToolTip
        ToolTip1.SetToolTip(cmdLimpiar, "Limpia todos los criterios de seleccion")
    End Sub

    Private Sub Limpiar()
        'funcion que limpia los controles de la ventana
        ' Datos
        Me.TextBox1.Text = funFecha()
        Me.TextBox2.Text = funFecha()
    End Sub

    Private Function funFecha() As String
        'Funcion que arma una fecha del día
        Dim fecha As String

        ' Builds a day/month/year text with two-digit day and month and a four-digit year; for
        ' example, day 5 of month 3 gives 05/03/ followed by the year.
        fecha = Format(Now, "dd")             'Agrega la fecha del día
        fecha = fecha & "/" & Format(Now, "MM") 'Agrega el mes
        fecha = fecha & "/" & Format(Now, "yyyy") 'agrega el año
        Return (fecha)
    End Function

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim asciiRecibido As Short
        Dim a As Object
        asciiRecibido = CType(Asc(e.KeyChar), Short)
        ' Only digits, slash, backspace, Enter, space and asterisk are accepted; any other key
        ' sets asciiRecibido to 0 and is swallowed at the end. Enter moves to the Hasta box, and
        ' an asterisk replaces the text with today's date and is itself swallowed so it is not
        ' typed.
        a = "0123456789/" & Chr(8) & Chr(13) & " " & "*" ' Caracteres Validos ' permitir el borrar y el ENTER
        If InStr(a, Chr(asciiRecibido)) = 0 Then 'Busca los caracteres validos
            asciiRecibido = 0
        Else
            If asciiRecibido = 13 Then
                Me.TextBox2.Focus()
            End If
            If asciiRecibido = Asc("*") Then
                Me.TextBox1.Text = funFecha()       'primer caracter la fecha del dia
                Mensaje("Fecha de hoy cargada como fecha Desde") '0[525]
                e.Handled = True
            End If
        End If
        If asciiRecibido = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim asciiRecibido As Short
        Dim a As Object
        asciiRecibido = CType(Asc(e.KeyChar), Short)
        ' Same filter as the Desde box, but Enter moves focus on to the Mostrar button.
        a = "0123456789/" & Chr(8) & Chr(13) & " " & "*" ' Caracteres Validos ' permitir el borrar y el ENTER
        If InStr(a, Chr(asciiRecibido)) = 0 Then 'Busca los caracteres validos
            asciiRecibido = 0
        Else
            If asciiRecibido = 13 Then
                Me.cmdMostrar.Focus()
            End If
            If asciiRecibido = Asc("*") Then
                Me.TextBox2.Text = funFecha()       'primer caracter la fecha del dia
                Mensaje("Fecha de hoy cargada como fecha Hasta") '0[525]
                e.Handled = True
            End If
        End If
        If asciiRecibido = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' With only two date boxes, Up and Down both move focus to the other box.
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Me.TextBox2.Focus()

            Case System.Windows.Forms.Keys.Down
                Me.TextBox2.Focus()

        End Select
    End Sub
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Me.TextBox1.Focus()

            Case System.Windows.Forms.Keys.Down
                Me.TextBox1.Focus()

        End Select
    End Sub


    ''' <summary>
    ''' Runs once focus has left the box; an empty box is accepted, while text that IsDate rejects
    ''' under the current culture is cleared and focus is sent back.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        If Me.TextBox1.Text.Trim() <> "" Then
            If Not IsDate(Me.TextBox1.Text) Then
                Mensaje("La fecha está mal escrita") '0[524]
                TextBox1.Text = ""
                TextBox1.Focus()
            End If
        End If
    End Sub

    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        If Me.TextBox2.Text.Trim() <> "" Then
            If Not IsDate(Me.TextBox2.Text) Then
                Mensaje("La fecha está mal escrita") '0[524]
                TextBox2.Text = ""
                TextBox2.Focus()
            End If
        End If
    End Sub

    Private Sub cmdLimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        'Limpiando controles e iniciliazando el formulario
        Limpiar() 'Llamando al procemiento Limpiar()
    End Sub

    Private Sub cmdMostrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        'Evento Click que muestra el informe general
        If Validaciones() Then
            ArmarCondicion()
            InfInformeVentas()
        End If
    End Sub

    Private Function Validaciones() As Boolean
        ' At least one date is required. An empty date is allowed and skips the order check
        ' below.
        If TextBox1.Text.Trim = "" And TextBox2.Text.Trim = "" Then
            Mensaje("Ingrese una fecha") '0[518]
            TextBox2.Focus()
            Return False
        Else
            If Not (TextBox1.Text.Trim.Length = 0) Or Not (TextBox2.Text.Trim.Length = 0) Then

                If Not TextBox1.Text.Trim.Length = 0 Then
                    Try
                        ' Converting and assigning back rewrites the text in the culture's short
                        ' date form, so the text later passed to the report and condition matches
                        ' that form.
                        TextBox1.Text = CDate(TextBox1.Text)
                    Catch ex As Exception
                        Mensaje("La Fecha Desde esta mal escrita")
                        TextBox1.Text = ""
                        TextBox1.Focus()
                        Return False
                    Finally

                    End Try
                End If

                If Not TextBox2.Text.Trim.Length = 0 Then
                    Try
                        TextBox2.Text = CDate(TextBox2.Text)
                    Catch ex As Exception
                        Mensaje("La Fecha Hasta esta mal escrita")
                        TextBox2.Text = ""
                        TextBox2.Focus()
                        Return False
                    End Try
                End If
            End If

            ' The order check runs only when both boxes hold dates; equal dates pass, and a Desde
            ' date later than the Hasta date is rejected.
            If IsDate(Me.TextBox1.Text.Trim) And IsDate(Me.TextBox2.Text.Trim) Then
                If CDate(Me.TextBox2.Text) < CDate(Me.TextBox1.Text) Then
                    Mensaje("La fecha desde debe ser Menor")
                    TextBox1.Focus()
                    Return False
                End If
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Expects ArmarCondicion to have run first so the Ruc and Timbrado flags reflect the radio
    ''' buttons.
    ''' </summary>
    Private Sub InfInformeVentas()

        '-------------------------------------------------------------------------------
        ' Declarar las variables 
        '-------------------------------------------------------------------------------
        Dim reporte As String
        Dim visor As VerInformes
        Dim visor2 As VerInformes
        Dim InfInformes As inIc
        Dim informesVentas As TalnoTec.Informes
        Dim afuncion As New Funcion.Sistema
        informesVentas = New TalnoTec.Informes

        visor2 = New VerInformes

        '-------------------------------------------------------------------------------
        ' Determinamos cual es el DIR_INTERNO
        ' Tomamos el Path de trabajo
        '-------------------------------------------------------------------------------
        reporte = afuncion.AppPath(False)

        ' With neither option chosen the report is not built and the user is asked to pick one.
        If condicionRuc = 0 And condicionTimbrado = 0 Then
            Mensaje("Elija una opción Ruc o Timbrado")
            Exit Sub
        End If
        '-------------------------------------------------------------------------------
        'Definir la condición como venta
        condicionVenta = 1
        condicionCompra = 0

        Try
            ' When the application path ends in bin, the last four characters (the separator and
            ' bin) are removed so the schema is taken from the parent folder.
            Dim DIR_INTERNO As String = reporte.Substring(reporte.Length - 3, 3)
            If DIR_INTERNO = "bin" Then
                reporte = reporte.Substring(0, reporte.Length - 4)
            End If
        Finally
        End Try
        ' The full schema path is the first argument later given to InfIc.
        reporte = reporte & "\DsBalance.xsd"

        '-------------------------------------------------------------------------------
        ' Rellenando el DataSet con los datos consultados 
        '-------------------------------------------------------------------------------
        visor = New VerInformes
        InfInformes = New inIc

        With visor.CrystalReportViewer1
            .DisplayGroupTree = .DisplayGroupTree
        End With

        ' Pasando los datos al Diseno del reporte *****
        InfInformes.SetDataSource(informesVentas.InfIc(reporte, EmpCodigo, EmpDescripcion, condicionRuc, condicionTimbrado, condicionCompra, condicionVenta, Me.TextBox1.Text, Me.TextBox2.Text))

        ' The report object receives the data returned by InfIc, built from the schema path,
        ' company code and description, the four flags and the raw date texts, and becomes the
        ' viewer's source. Show opens the viewer without blocking, so this form stays usable while
        ' the report is open.
        visor.CrystalReportViewer1.ReportSource = InfInformes
        visor.WindowState = FormWindowState.Maximized
        visor.Show()
        visor.TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Both flags and the filter text are reset first so a previous click leaves nothing behind.
    ''' With both dates the filter uses BETWEEN, with only Desde it uses &gt;=, with only Hasta it
    ''' uses &lt;=, and with neither it stays empty; the texts are inserted as typed inside CAST AS
    ''' DATETIME.
    ''' </summary>
    Sub ArmarCondicion()
        'Toma los criterios de Fecha y de opción y arma las condiciones
        condiciones = ""
        condicionRuc = 0
        condicionTimbrado = 0
        If Not (Me.TextBox1.Text.Trim.Length = 0) And Not (Me.TextBox2.Text.Trim.Length = 0) Then
            condiciones = condiciones & "AND C.FECHACOMPRA" & _
                   " BETWEEN CAST('" & Me.TextBox1.Text.Trim & _
                   "' AS DATETIME) AND CAST('" & Me.TextBox2.Text.Trim & _
                   "' AS DATETIME) "
        End If

        If Not (Me.TextBox1.Text.Trim.Length = 0) And Me.TextBox2.Text.Trim.Length = 0 Then
            condiciones = condiciones & "AND C.FECHACOMPRA >= " & _
                "CAST('" & Me.TextBox1.Text.Trim & "' AS DATETIME) "
        End If

        If Me.TextBox1.Text.Trim.Length = 0 And Not (Me.TextBox2.Text.Trim.Length = 0) Then
            condiciones = condiciones & "AND C.FECHACOMPRA <= " & _
                "CAST('" & Me.TextBox2.Text.Trim & "' AS DATETIME) "
        End If

        ' The first radio button selects the RUC check and the second the timbrado check; with
        ' neither checked both flags stay 0 and InfInformeVentas stops with a message.
        If Me.FlatRadioButton1.Checked = True Then
            condicionRuc = 1
        End If

        If Me.FlatRadioButton2.Checked = True Then
            condicionTimbrado = 1
        End If

    End Sub
End Class
End Namespace
