' Provides a form for browsing, creating, editing and deleting module records of the current
' company, each linked to a system record. The list of module codes for Principal.EmpCodigo is
' loaded lazily into ds by VerificarDatos. The navigation methods move the BindingContext position
' over that list. AsignarDataBinds then fetches the detail row for the current code into DsMover
' and copies its fields into the controls. The buttons switch between a browse state and an edit
' state, and the caption of cmdGrabar records whether Grabar inserts or modifies. Window state and
' background gradient colours are read from an XML settings file on load and written back on
' close.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.IO
Namespace Contabilidad
Public Class Modulos
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Data access object for module records; every load, insert, update and delete on this form
    ''' goes through it.
    ''' </summary>
    Private sentModulos As New SentModulos.Modulos
    Private sentFuncion As New Funcion.Funcion
    Private ann As New Funcion.Sistema
    ''' <summary>
    ''' When True, the next VerificarDatos call reloads ds. It starts True so the first call at load
    ''' fills the list, and each save, cancel or delete sets it again.
    ''' </summary>
    Private CargarDatos As Boolean = True
    ''' <summary>
    ''' List of module codes for the company. Navigation positions are kept per DataSet object in
    ''' BindingContext, so replacing ds starts the position again at the first row.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' Detail of the single module being shown, with its description and system columns, refetched
    ''' on every move.
    ''' </summary>
    Private DsMover As New DataSet
    Private Color1 As String, Color2 As String

    ''' <summary>
    ''' Color1 and Color2 keep colour names for Modulos_Closing to write back, and Configuraciones
    ''' reads the same names with ColorDesdeNombre.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BottomRightColor.ColorChanged, TopLeftColor.ColorChanged
        Me.Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Paints a diagonal gradient from TopLeftColor to BottomRightColor over the whole client area.
    ''' Resize and colour changes call Refresh so this is redrawn for the new size or colours.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim lgBrush As Brush
        ' An exception here skips the painting, for example one raised when a zero-size client
        ' area reaches the brush constructor. lgBrush is then still Nothing, which the Finally
        ' check allows for.
        Try
            lgBrush = New LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(lgBrush, Me.ClientRectangle)
        Catch
            ' Avoid error when at design-time
        Finally
            If Not lgBrush Is Nothing Then
                lgBrush.Dispose()
            End If
        End Try
    End Sub

#Region "Windows Form Designer generated code "

    ''' <summary>
    ''' Without this refresh the gradient would only be repainted in newly exposed areas, leaving
    ''' visible seams after a resize.
    ''' </summary>
    Private Sub Modulos_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
    End Sub
#End Region

    ''' <summary>
    ''' Reads ElriVo.xml beside the executing assembly. Every "add" child of configuration/Usuario
    ''' must carry key and value attributes, or GetNamedItem returns Nothing and the read throws. A
    ''' missing file makes Load throw.
    ''' </summary>
    Public Sub Configuraciones()

        Dim xmldoc As Xml.XmlDocument
        Dim xmlnode As Xml.XmlNode
        Dim nodeList As Xml.XmlNodeList
        Dim Ruta As String = System.Reflection.Assembly.GetExecutingAssembly().Location
        Dim APPRutaCompleta As String = Ruta
        APPRutaCompleta = System.IO.Path.GetDirectoryName(Ruta)
        Dim Archivo As New System.IO.FileInfo(APPRutaCompleta & "\ElriVo.xml")

        xmldoc = New Xml.XmlDocument
        xmldoc.XmlResolver = Nothing

        xmldoc.Load(Archivo.FullName)

        ' Only direct children of configuration/Usuario are scanned, and entries with other names
        ' are ignored.
        nodeList = xmldoc.SelectSingleNode("configuration")("Usuario").ChildNodes
        For Each xmlnode In nodeList
            If xmlnode.Name = "add" Then
                If xmlnode.Attributes.GetNamedItem("key").Value = "Modulos" Then
                    ' Any value other than "1" gives a normal window.
                    If xmlnode.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If xmlnode.Attributes.GetNamedItem("key").Value = "AccesoColor1" Then
                    Me.TopLeftColor.Color = ColorDesdeNombre(xmlnode.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If xmlnode.Attributes.GetNamedItem("key").Value = "AccesoColor2" Then
                    Me.BottomRightColor.Color = ColorDesdeNombre(xmlnode.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes the current window state and colours back into the same settings file that
    ''' Configuraciones reads, so they are restored on the next load. The file is loaded, edited in
    ''' place and saved whole.
    ''' </summary>
    Private Sub Modulos_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Dim xmldoc As Xml.XmlDocument
        Dim xmlnode As Xml.XmlNode
        Dim nodeList As Xml.XmlNodeList
        Dim Ruta As String = System.Reflection.Assembly.GetExecutingAssembly().Location
        Dim APPRutaCompleta As String = Ruta
        APPRutaCompleta = System.IO.Path.GetDirectoryName(Ruta)
        Dim Archivo As New System.IO.FileInfo(APPRutaCompleta & "\ElriVo.xml")

        xmldoc = New Xml.XmlDocument
        xmldoc.XmlResolver = Nothing

        xmldoc.Load(Archivo.FullName)

        nodeList = xmldoc.SelectSingleNode("configuration")("Usuario").ChildNodes
        For Each xmlnode In nodeList
            If xmlnode.Name = "add" Then
                If xmlnode.Attributes.GetNamedItem("key").Value = "Modulos" Then
                    ' Any state other than maximized, minimized included, is stored as "0".
                    If Me.WindowState = FormWindowState.Maximized Then
                        xmlnode.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        xmlnode.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If xmlnode.Attributes.GetNamedItem("key").Value = "AccesoColor1" Then
                    xmlnode.Attributes.GetNamedItem("value").Value = Color1
                End If
                If xmlnode.Attributes.GetNamedItem("key").Value = "AccesoColor2" Then
                    xmlnode.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next
        xmldoc.Save(Archivo.FullName)

    End Sub

    ''' <summary>
    ''' Applies fonts and fore colours from Principal settings to the direct children of elControl.
    ''' Controls nested inside containers such as a GroupBox are not visited. Each size gets 0.25
    ''' added, so a TAMANO1 of 8 gives an 8.25 point font.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)

        Dim ctl As Control
        Dim FuncionLocal As New Funcion.Funcion
        Dim TamanoMayor As Single = CDbl(Principal.TAMANO1) + 0.25
        Dim TamanoIntermedio As Single = CDbl(Principal.TAMANO2) + 0.25
        Dim TamanoBoton As Single = CDbl(Principal.TAMANO3) + 0.25
        Dim TamanoMenor As Single = CDbl(Principal.TAMANO4) + 0.25

        For Each ctl In elControl.Controls
            ' TypeName gives the runtime class name without its namespace, so a class derived from
            ' TextBox carries its own name and is not matched here.
            If TypeName(ctl).ToString = "TextBox" Or TypeName(ctl).ToString = "RadioButton" Or TypeName(ctl).ToString = "TxtConta" Or TypeName(ctl).ToString = "ComboBox" Then
                ctl.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoMayor, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                ' Each colour component passes through CByte, so a component outside 0 to 255
                ' raises an OverflowException.
                ctl.ForeColor = System.Drawing.Color.FromArgb(CByte(FuncionLocal.ColorRed(Principal.CONCOLOR1)), CByte(FuncionLocal.ColorGreen(Principal.CONCOLOR1)), CByte(FuncionLocal.ColorBlue(Principal.CONCOLOR1)))
            End If
            If TypeName(ctl).ToString = "Label" Or TypeName(ctl).ToString = "GroupBox" Then
                ctl.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoIntermedio, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                ctl.ForeColor = System.Drawing.Color.FromArgb(CByte(FuncionLocal.ColorRed(Principal.CONCOLOR2)), CByte(FuncionLocal.ColorGreen(Principal.CONCOLOR2)), CByte(FuncionLocal.ColorBlue(Principal.CONCOLOR2)))
            End If
            If TypeName(ctl).ToString = "CheckBox" Then
                ctl.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoMayor, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                ctl.ForeColor = System.Drawing.Color.FromArgb(CByte(FuncionLocal.ColorRed(Principal.CONCOLOR4)), CByte(FuncionLocal.ColorGreen(Principal.CONCOLOR4)), CByte(FuncionLocal.ColorBlue(Principal.CONCOLOR4)))
            End If
            If TypeName(ctl).ToString = "Button" Then
                ctl.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoBoton, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                ctl.ForeColor = System.Drawing.Color.FromArgb(CByte(FuncionLocal.ColorRed(Principal.CONCOLOR3)), CByte(FuncionLocal.ColorGreen(Principal.CONCOLOR3)), CByte(FuncionLocal.ColorBlue(Principal.CONCOLOR3)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Browse state: navigation, search, report and the edit entry points are on, and save and
    ''' cancel are off. DeshabilitarBotones is its exact inverse.
    ''' </summary>
    Public Sub HabilitarBotones()
        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdGrabar.Enabled = False
        cmdCancelar.Enabled = False
        cmdEliminar.Enabled = True
        cmdBuscar.Enabled = True
        cmdPrimero.Enabled = True
        cmdAnterior.Enabled = True
        cmdSiguiente.Enabled = True
        cmdUltimo.Enabled = True
        cmdReporte.Enabled = True
    End Sub

    Public Sub DeshabilitarBotones()
        cmdNuevo.Enabled = False
        cmdModificar.Enabled = False
        cmdGrabar.Enabled = True
        cmdCancelar.Enabled = True
        cmdEliminar.Enabled = False
        cmdBuscar.Enabled = False
        cmdPrimero.Enabled = False
        cmdAnterior.Enabled = False
        cmdSiguiente.Enabled = False
        cmdUltimo.Enabled = False
        cmdReporte.Enabled = False
    End Sub

	''' <summary>
	''' A message of "0" shows nothing. TextBox3_Validated relies on this by passing the validation
	''' result straight through.
	''' </summary>
	Public Sub Mensaje(ByVal mensaje_desplegar As String)
		'POPUP
		If mensaje_desplegar <> "0" Then
			With Me.WinPopup1
				.WinPopupTitulo = "ElriVo"
				.WinPopupMensaje = mensaje_desplegar
				.WinPopupAutoHide = True
				.WinPopupGosthSpeed = 25
				.WinPopupAutoShow = True
				.WinPopupGosth = True
			End With
		End If
	End Sub

	''' <summary>
	''' Reloads the list only when CargarDatos is set, so repeated navigation reuses ds. Callers
	''' that need fresh data must set CargarDatos to True before calling.
	''' </summary>
	Public Sub VerificarDatos()
		If CargarDatos Then
			ds.Clear()
            ds = sentModulos.DsRecorrerCodigo(Principal.EmpCodigo)
            AsignarDataBinds(ds)
            CargarDatos = False
        End If
	End Sub

	Public Sub Limpiar()
		Me.TextBox1.Text = ""
		Me.TextBox2.Text = ""
		Me.TextBox3.Text = ""
		Me.Label3.Text = ""
		' A Tag of 0 on TextBox1 and TextBox3 marks no module and no system chosen.
		Me.TextBox1.Tag = 0
		Me.TextBox3.Tag = 0
	End Sub

	''' <summary>
	''' The caption "&amp;Grabar" set here is also the insert-mode marker tested in Grabar, so
	''' changing this text must be matched there.
	''' </summary>
	Public Sub texto()
		Me.Label1.Text = "Descripción"
		Me.Label2.Text = "Sistema"
		Me.Label4.Text = "Código"
		Me.cmdNuevo.Text = "&Nuevo"
		Me.cmdModificar.Text = "&Modificar"
		Me.cmdGrabar.Text = "&Grabar"
		Me.cmdCancelar.Text = "&Cancelar"
		Me.cmdEliminar.Text = "&Eliminar"
		Me.cmdBuscar.Text = "&Buscar"
		Me.cmdPrimero.Text = "&Primero"
		Me.cmdAnterior.Text = "&Anterior"
		Me.cmdSiguiente.Text = "&Siguiente"
		Me.cmdUltimo.Text = "&Ultimo"
		Me.Tool.SetToolTip(Me.cmdNuevo, "Crea un registro nuevo")
		Me.Tool.SetToolTip(Me.cmdModificar, "Modifica un registro")
		Me.Tool.SetToolTip(Me.cmdGrabar, "Graba los datos introducidos")
		Me.Tool.SetToolTip(Me.cmdCancelar, "Cancela la acción actual")
		Me.Tool.SetToolTip(Me.cmdEliminar, "Elimina un registro")
		Me.Tool.SetToolTip(Me.cmdPrimero, "Se ubica en el primer registro")
		Me.Tool.SetToolTip(Me.cmdAnterior, "Se ubica en el registro anterior al actual")
		Me.Tool.SetToolTip(Me.cmdSiguiente, "Se ubica en el siguiente registro al actual")
		Me.Tool.SetToolTip(Me.cmdUltimo, "Se ubica en el último registro")
		Me.Tool.SetToolTip(Me.cmdBuscar, "Busca registros")
	End Sub

	''' <summary>
	''' Styling runs before Configuraciones so the settings can still change the window state.
	''' VerificarDatos runs last, after the controls are cleared and the buttons are in browse
	''' state.
	''' </summary>
	Private Sub Modulos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AsignarEventos(Me)
        Me.Limpiar()
        Me.texto()
        Me.Configuraciones()
        Me.HabilitarBotones()
        VerificarDatos()
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Nuevo()
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
       Modificar()
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub

	Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelar()
	End Sub

	Private Sub cmdEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        Eliminar()
	End Sub

	Private Sub cmdPrimero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click
		Primero()
	End Sub

	Private Sub cmdAnterior_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        Anterior()
	End Sub

	Private Sub cmdSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
		Siguiente()
	End Sub

	Private Sub cmdUltimo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click
        Ultimo()
	End Sub

	Private Sub cmdBuscarCodigo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click

        Me.Buscar()

	End Sub

	Public Sub Nuevo()
		Try
			Me.DeshabilitarBotones()
			Me.Limpiar()
			Me.TextBox2.Focus()
		Catch ex As Exception
			Me.Mensaje("Ha ocurrido un error grave!!")
		End Try
	End Sub

	''' <summary>
	''' Enters edit mode for the record on screen. The "&amp;Grabar Mod." caption tells Grabar and
	''' Cancelar to update rather than insert, and the system field is made read-only until one of
	''' them runs.
	''' </summary>
	Public Sub Modificar()
		Try
			Me.TextBox3.ReadOnly = True
			Me.DeshabilitarBotones()
			Me.cmdGrabar.Text = "&Grabar Mod."
			Me.TextBox2.Focus()
		Catch
			Me.Mensaje("Ha ocurrido un error grave!!")
		Finally

		End Try
	End Sub

	''' <summary>
	''' Saves in one of two modes chosen by the caption of cmdGrabar. Insert sends TextBox2 and the
	''' system code held in TextBox3.Tag. Modify also sends the module code from TextBox1. Both
	''' return the form to browse state.
	''' </summary>
	Public Sub Grabar()

        ' Blank or space-only input stops the save and leaves the form in edit state.
        If Me.TextBox2.Text.Trim = "" Then
            Me.Mensaje("Debe cargar un Código")
            Me.TextBox2.Focus()
            Exit Sub
        End If

        If Me.TextBox3.Text.Trim = "" Then
            Me.Mensaje("Debe cargar una Descripción")
            Me.TextBox3.Focus()
            Exit Sub
        End If

        If Me.cmdGrabar.Text = "&Grabar" Then
            If Me.sentModulos.Insertar(Me.TextBox2.Text, CStr(Me.TextBox3.Tag), Principal.UsuCodigo, Principal.EmpCodigo) Then
                Me.Mensaje("Registro guardado correctamente")
            Else
                Me.Mensaje("El registro no se ha guardado")
                Me.Limpiar()
            End If
        End If

        ' A failed modify leaves the fields as typed. They are only replaced on the next move or
        ' cancel.
        If Me.cmdGrabar.Text = "&Grabar Mod." Then
            If Me.sentModulos.Modificar(CLng(Val(Me.TextBox1.Text)), Me.TextBox2.Text, CLng(Me.TextBox3.Tag), Principal.UsuCodigo) Then
                Me.Mensaje("Registro Modificado")
            Else
                Me.Mensaje("Registro No se Modifico")
            End If
        End If
        Me.TextBox3.ReadOnly = False
        Me.HabilitarBotones()
        Me.cmdNuevo.Focus()
        ' CargarDatos must be set before VerificarDatos below, or the reload would be skipped and
        ' the new record would not appear in ds.
        Me.CargarDatos = True
        If Me.cmdGrabar.Text = "&Grabar Mod." Then
            Me.cmdGrabar.Text = "&Grabar"
        Else
            ' After an insert, whether or not it succeeded, the list is reloaded and the last row
            ' is shown.
            Me.Limpiar()
            Me.VerificarDatos()
            Me.BindingContext(Me.ds, "Table").Position = Me.BindingContext(Me.ds, "Table").Count - 1
            AsignarDataBinds(ds)
        End If

	End Sub

	Public Sub Cancelar()
        Me.TextBox3.ReadOnly = False
        Me.HabilitarBotones()
        Me.cmdNuevo.Focus()
        Me.CargarDatos = True
        ' Cancelling a modification reloads the stored record shown. The list reload flagged by
        ' CargarDatos waits for the next navigation.
        If Me.cmdGrabar.Text = "&Grabar Mod." Then
            Me.cmdGrabar.Text = "&Grabar"
            Me.AsignarDataBindsBuscarCodigo(CLng(Val(Me.TextBox1.Text)))
        Else
            Me.Limpiar()
            Me.VerificarDatos()
        End If

	End Sub

	''' <summary>
	''' Does nothing when no record is on screen, which is when Val of TextBox1 gives 0. A yes
	''' answer deletes by that code, then clears the fields and reloads the list. The dialog is
	''' disposed on every path that reaches its creation.
	''' </summary>
	Public Sub Eliminar()

		If Val(Me.TextBox1.Text) = 0 Then Exit Sub
		Dim frm As New frmMensaje
		frm.lblMensaje.Text = "Esta seguro de eliminar el Sistema " & Me.TextBox3.Text & "?"
		frm.ShowDialog()
		If frm.DialogResult = Windows.Forms.DialogResult.Yes Then

            If Me.sentModulos.Eliminar(CLng(Me.TextBox1.Text)) Then
                Me.Limpiar()
                CargarDatos = True
                Me.VerificarDatos()
                Me.Mensaje("Registro Eliminado")
            Else
                Me.Mensaje("Registro no fue Eliminado")
            End If

		End If
		frm.Dispose()

	End Sub

	''' <summary>
	''' Each move first makes sure ds is loaded, then changes the position in the BindingContext for
	''' its Table, and then redisplays the record.
	''' </summary>
	Public Sub Primero()

		Me.VerificarDatos()
		Me.BindingContext(Me.ds, "Table").Position = 0
		AsignarDataBinds(ds)

	End Sub

	Public Sub Anterior()

		Me.VerificarDatos()
		' The CurrencyManager clamps Position to the valid range, so moving back from the first
		' row, or forward from the last in Siguiente, stays put.
		Me.BindingContext(Me.ds, "Table").Position -= 1
		AsignarDataBinds(ds)

	End Sub

	Public Sub Siguiente()

		Me.VerificarDatos()
		Me.BindingContext(Me.ds, "Table").Position += 1
		AsignarDataBinds(ds)

	End Sub

	Public Sub Ultimo()

		Me.VerificarDatos()
		Me.BindingContext(Me.ds, "Table").Position = Me.BindingContext(Me.ds, "Table").Count - 1
		AsignarDataBinds(ds)

	End Sub

	''' <summary>
	''' Opens a picker over the SISTEMAS table for the company. On OK it stores the chosen code in
	''' TextBox3.Tag and looks up the number and the description separately for TextBox3 and Label3.
	''' </summary>
	Public Sub BuscarCodigo_Sistemas()

		Dim BuscarCodigo As New BuscarCodigo
		BuscarCodigo.Text = "Modulos"
		BuscarCodigo.Cargar_Datos(sentFuncion.Buscar("CODSISTEMAS", "NUMSISTEMAS", "DESSISTEMAS", "SISTEMAS", CStr(Principal.EmpCodigo), 1))
		BuscarCodigo.ShowDialog()

		If BuscarCodigo.DialogResult = Windows.Forms.DialogResult.OK Then
			Dim Res As Parametros
			Res = BuscarCodigo.ResultadoBusqueda
			Me.TextBox3.Tag = Res.CodBuscar
            Me.TextBox3.Text = sentFuncion.Descripcion_Tabla("NUMSISTEMAS", "SISTEMAS", "CODSISTEMAS", CStr(Me.TextBox3.Tag), Principal.EmpCodigo)
            Me.Label3.Text = sentFuncion.Descripcion_Tabla("DESSISTEMAS", "SISTEMAS", "CODSISTEMAS", CStr(Me.TextBox3.Tag), Principal.EmpCodigo)
        End If

		BuscarCodigo.Dispose()

	End Sub

    ''' <summary>
    ''' MdBuscador keeps the chosen key in shared state after the search dialog. A key of 0 means
    ''' nothing was chosen and the form is left as it was.
    ''' </summary>
    Public Sub Buscar()

        MdBuscador.Buscar_Tabla("MODULOS", "DESMODULO", "CODMODULO", "CODMODULO", "Buscar Modulo", "", "", "", "", "", "", "", "", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> 0 Then
            Me.TextBox1.Text = MdBuscador.Campo_clave_tablas
            Me.AsignarDataBindsBuscarCodigo(CLng(MdBuscador.Campo_clave_tablas))
        End If

    End Sub

    ''' <summary>
    ''' Binds TextBox1 to CODMODULO of the current ds row so its text holds the current code. That
    ''' code, read through Val so an empty list gives 0, selects the detail row fetched into
    ''' DsMover.
    ''' </summary>
    Private Sub AsignarDataBinds(ByVal ds As DataSet)

        Me.TextBox1.DataBindings.Clear()
        Me.TextBox2.DataBindings.Clear()
        Me.TextBox3.DataBindings.Clear()
        Me.Label3.DataBindings.Clear()
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", ds, "Table.CODMODULO"))
        Me.DsMover.Dispose()
        Me.DsMover.Clear()
        Me.DsMover = Me.sentModulos.DsRecorrerDescripcion(CLng(Val(TextBox1.Text)), Principal.EmpCodigo)
        Me.TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESMODULO"))
        Me.TextBox3.DataBindings.Add(New System.Windows.Forms.Binding("Tag", DsMover, "table.CODSISTEMAS"))
        Me.TextBox3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "table.NUMSISTEMAS"))
        Me.Label3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "table.DESSISTEMAS"))
		' Clearing the bindings right after they are added leaves the values they wrote in the
		' controls but detaches them. Later edits therefore do not flow back into ds or DsMover.
		Me.TextBox1.DataBindings.Clear()
		Me.TextBox2.DataBindings.Clear()
		Me.TextBox3.DataBindings.Clear()
		Me.Label3.DataBindings.Clear()

	End Sub

	''' <summary>
	''' Works like AsignarDataBinds but takes the module code directly, so a record found by search
	''' or reloaded on cancel can be shown without moving the list position. TextBox1 is set by the
	''' caller, not bound here.
	''' </summary>
	Private Sub AsignarDataBindsBuscarCodigo(ByVal parametro_busqueda As Long)

		Me.TextBox1.DataBindings.Clear()
		Me.TextBox2.DataBindings.Clear()
		Me.TextBox3.DataBindings.Clear()
		Me.Label3.DataBindings.Clear()
		Me.DsMover.Dispose()
		Me.DsMover.Clear()
        Me.DsMover = Me.sentModulos.DsRecorrerDescripcion(parametro_busqueda, Principal.EmpCodigo)
        Me.TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESMODULO"))
        Me.TextBox3.DataBindings.Add(New System.Windows.Forms.Binding("Tag", DsMover, "table.CODSISTEMAS"))
        Me.TextBox3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "table.NUMSISTEMAS"))
        Me.Label3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "table.DESSISTEMAS"))

		Me.TextBox1.DataBindings.Clear()
		Me.TextBox2.DataBindings.Clear()
		Me.TextBox3.DataBindings.Clear()
		Me.Label3.DataBindings.Clear()

	End Sub

	Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress

		Dim acepta As Short
		Dim enunciado As Object
		' Only characters in the allowed set pass, checked with a case-sensitive binary compare.
		' Backspace, Enter and space are included, and anything else is swallowed through
		' e.Handled.
		acepta = Asc(e.KeyChar)
		enunciado = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " "
		If InStr(enunciado, Chr(acepta), 0) = 0 Then
			acepta = 0
		Else
			' Keys.Enter has the value 13, the same as the accepted carriage return, so Enter
			' moves focus to the system field and is not swallowed.
			If acepta = Keys.Enter Then Me.TextBox3.Focus()
		End If
		If acepta = 0 Then e.Handled = True

	End Sub

	Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress

		Dim acepta As Short
		Dim enunciado As Object
		acepta = Asc(e.KeyChar)
		enunciado = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " *"
		If InStr(enunciado, Chr(acepta), 0) = 0 Then acepta = 0
		If acepta = Keys.Enter Then Me.cmdGrabar.Focus()

		' Character 42 is the asterisk allowed in this set. It opens the system search instead of
		' being typed, and a chosen result fills the code, the number and the description label.
		If acepta = 42 Then
			MdBuscador.Buscar_Tabla("SISTEMAS", "DESSISTEMAS", "CODSISTEMAS", "NUMSISTEMAS", "Buscar Sistemas", "", "", "", "", "", "", "", "", "", "", "", "")
			If MdBuscador.Campo_clave_tablas <> 0 Then
				Me.TextBox3.Tag = MdBuscador.Campo_clave_tablas
                Me.TextBox3.Text = MdBuscador.Campo_numero_tablas
                Me.Label3.Text = MdBuscador.Campo_descripcion_tablas
            End If
			e.Handled = True
		End If
		If acepta = 0 Then e.Handled = True

	End Sub

	Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
		Dim acepta As Short
		Dim enunciado As Object
		acepta = Asc(e.KeyChar)
		enunciado = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " *"
		If InStr(enunciado, Chr(acepta), 0) = 0 Then acepta = 0
		If acepta = Keys.Enter Then
			If Me.cmdGrabar.Enabled = True Then
				Me.cmdGrabar.Focus()
			Else
				Me.cmdNuevo.Focus()
			End If
		End If
		If acepta = 0 Then e.Handled = True
	End Sub

	''' <summary>
	''' Up and Down both jump to the other field, so the two inputs form a two-step cycle.
	''' </summary>
	Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
		Select Case e.KeyCode
			Case Keys.Up
				Me.TextBox3.Focus()
			Case Keys.Down
				Me.TextBox3.Focus()
		End Select
	End Sub

	Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
		Select Case e.KeyCode
			Case Keys.Up
                Me.TextBox2.Focus()
			Case Keys.Down
                Me.TextBox2.Focus()
		End Select
	End Sub

	Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		Select Case e.KeyCode
			Case Keys.Up
                Me.TextBox3.Focus()
			Case Keys.Down
                Me.TextBox2.Focus()
		End Select
	End Sub

	''' <summary>
	''' Checks the typed system against the SISTEMAS table for the company when focus leaves the
	''' field. The button, text box and label are passed to the check, and its text result is shown
	''' through Mensaje.
	''' </summary>
	Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated
        Me.Mensaje(Me.sentFuncion.validacion_codigo_tabla_dependiente(Me.cmdGrabar, Me.TextBox3, Me.Label3, "CODSISTEMAS", "SISTEMAS", "DESSISTEMAS", "NUMSISTEMAS", CStr(Principal.EmpCodigo)))
    End Sub

    Private Sub cmdReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReporte.Click
        InformeModulos()
    End Sub

    Public Sub InformeModulos()
        Dim selects As String
        Dim informes As TalnoTec.Informes
        Dim ann As New Funcion.Sistema
        Dim VerInforme As VerInformes
        Dim path As String

        informes = New TalnoTec.Informes
        VerInforme = New VerInformes

        path = ann.AppPath(False)

        Try
            Dim x As String
            ' Strips a trailing "bin" folder and its separator from the application path, so a
            ' path ending in "\App\bin" becomes one ending in "\App". A path shorter than three
            ' characters makes Substring throw, and the Finally does not catch it.
            x = path.Substring(path.Length - 3, 3)
            If x = "bin" Then
                path = path.Substring(0, path.Length - 4)
            End If
        Finally

        End Try

    End Sub
End Class
End Namespace
