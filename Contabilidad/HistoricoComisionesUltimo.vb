' Edits a history of commission percentages for suppliers: a supplier code, a validity range
' ("desde" and optional "hasta") and a percentage are inserted or updated through
' SentHistoricoComisiones, and the rows already stored for the current supplier appear in a
' read-only grid. A supplier is chosen through the search dialog (the search button, or '*' in the
' code box) or by clicking a grid row; either way the edit fields are filled, estado becomes 2 and
' the edit buttons are enabled. The estado field decides what GrabarDetPc does: 0 means insert and
' 2 means modify. The window state and the two gradient colours are read from an XML settings file
' next to the executable on load, and written back to it on closing.
Imports System.Drawing.Drawing2D
Imports System.Xml
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Data
Imports System.IO
Imports System.Reflection

Namespace Contabilidad
''' <summary>
''' Keeps each supplier's commission percentage with its validity dates. Entries are picked from a
''' search or the grid, and the window size and gradient colours are kept in ElriVo.xml.
''' </summary>
Public Class HistoricoComisionesUltimo
    Inherits System.Windows.Forms.Form

    Dim SentRangoComprobante As New SentRangoComprobante.RangoComprobante
    Dim SentRangoComprobanteDetalle As New SentRangoComprobanteDetalle.SentRangoComprobanteDetalle
    Dim SentHistoricoComisiones As New SentHistoricoComisiones.HistoricoComisiones
    ''' <summary>
    ''' True until the first VerificarDatos call has loaded dtCodigo; it is then set to False, so
    ''' Anterior, Siguiente and Ultimo reuse the loaded table instead of querying again on every
    ''' move.
    ''' </summary>
    Dim CargarDatos As Boolean = True
    ''' <summary>
    ''' color1 and color2 hold the colour names that _Closing writes to the settings file; only
    ''' ColorChanged assigns them.
    ''' </summary>
    Dim color1 As String
    Dim color2 As String
    Dim dtCodigo As DataTable
    Dim dtDescripcion As DataTable

    Dim condicion_guardar As Boolean
    ''' <summary>
    ''' DGStyle maps its table style to a table named "Resultado", so the style only applies while
    ''' the grid's table has that name; CargarGrilla replaces this table with whatever the detail
    ''' query returns.
    ''' </summary>
    Dim dt As New DataTable("Resultado")
    ''' <summary>
    ''' Save mode read by GrabarDetPc: 0 inserts and 2 modifies, and any other value makes a save do
    ''' nothing; NuevoDetPc and Limpiar reset it to 0, while Buscar and a grid click set it to 2.
    ''' </summary>
    Dim estado As Long = 0

    Dim activo As Long
    ''' <summary>
    ''' Filled from column 12 of the clicked grid row in dGCotizacion_MouseUp.
    ''' </summary>
    Dim CODRANGO As Long
    Dim DESDENUMERO As String
    Dim HASTANUMERO As String
    Dim NUMTIMBRADO As String

    Dim DESDENUMERO_TEMP As String
    Dim HASTANUMERO_TEMP As String
    Dim NUMTIMBRADO_TEMP As String

    Dim ESTADO_CHEK As Boolean
    Dim ACTIVO_RANGO As Long
    Dim PUNTOEXPEDICION As Long
    Dim CODPROVEEDOR As String
    Dim cadenaAuxiliar1 As String
    Dim cadenaAuxiliar2 As String

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Repaints at once so OnPaintBackground redraws the gradient with the new colour, then keeps
    ''' both names for saving; for a custom colour Color.Name is its hex ARGB text rather than a
    ''' known colour name.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles BottomRightColor.ColorChanged, TopLeftColor.ColorChanged
        'El objeto que ha lanzado el evento es el ColorPicker
        'que se ha utilizado para cambiar el fondo del sombreado
        'en modo "degradado".

        Refresh()

        'Se guardan los valores en: color1 y color2
        color1 = TopLeftColor.Color.Name.ToString
        color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Paints the whole client area with a diagonal gradient running from TopLeftColor in the upper
    ''' left to BottomRightColor in the lower right.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        'Si se cambia el mode de relleno no es necesario redefinir el método
        'porque ya calculara el tamaño y realizaar el sombreado en modo normal.
        Dim relleno As Brush

        ' LinearGradientBrush throws when the rectangle has zero width or height (as when the
        ' window is minimised); the empty Catch skips painting in that case.
        Try

            'Se crea un objeto para el relleno del formulario 
            relleno = New LinearGradientBrush(Me.ClientRectangle, _
            TopLeftColor.Color, BottomRightColor.Color, _
            LinearGradientMode.ForwardDiagonal)

            'Se rellena el fondo
            e.Graphics.FillRectangle(relleno, Me.ClientRectangle)

        Catch
        Finally
            ' relleno is still Nothing when the brush constructor threw, so only a brush that was
            ' actually created gets disposed.
            If Not (relleno Is Nothing) Then
                relleno.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The gradient depends on the client size, so every resize must repaint; DGStyle errors are
    ''' swallowed so that Refresh still runs.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            DGStyle()
        Catch ex As Exception
        End Try
        Refresh()
    End Sub


    ''' <summary>
    ''' Reads the settings file from the folder of the running assembly; Doc.Load throws if the file
    ''' is missing or malformed, and nothing here catches it, so the form's Load handler would fail.
    ''' </summary>
    Private Sub Configuraciones()

        'FUNCION PARA LEER DEL XML
        '*************************************************************************
        Dim thisExe As System.Reflection.Assembly
        thisExe = System.Reflection.Assembly.GetExecutingAssembly()
        Dim file As String = thisExe.Location
        Dim Path As String = file
        Path = System.IO.Path.GetDirectoryName(file)
        Dim fi As New IO.FileInfo(Path + "\" + "ElriVo.xml")
        Dim Doc As XmlDocument = New XmlDocument
        Doc.Load(fi.FullName)

        'COLOR DE FORMULARIO
        '*************************************************************************
        Dim nodo As XmlNode
        ' Each "add" child of configuration/Usuario must carry both "key" and "value" attributes,
        ' since GetNamedItem returns Nothing for a missing one. For a form whose Name is X, the
        ' keys X, XColor1 and XColor2 hold the window state and the two colours.
        For Each nodo In Doc("configuration")("Usuario")
            If (nodo.Name = "add") Then
                If (nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString) Then
                    ' Only the text "1" maximises; any other value, including "0", leaves the
                    ' window in normal state.
                    If (nodo.Attributes.GetNamedItem("value").Value = "1") Then
                        WindowState = FormWindowState.Maximized
                    Else
                        WindowState = FormWindowState.Normal
                    End If
                End If
                ' Color.FromName does not fail on an unknown name. It returns a colour whose
                ' components are all zero; ColorDesdeNombre also reads the hex name of a custom colour.
                If (nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString + "Color1") Then
                    TopLeftColor.Color = ColorDesdeNombre(nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If

                If (nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString + "Color2") Then
                    BottomRightColor.Color = ColorDesdeNombre(nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If

            End If
        Next
        '*************************************************************************
    End Sub

    ''' <summary>
    ''' Reloads the settings file and overwrites only the values of keys that already exist; when a
    ''' key for this form is absent, nothing is added, so that setting is not kept.
    ''' </summary>
    Private Sub _Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'Funcion para escribir en el archivo xml
        '******************************************************************
        Dim objdoc As System.Xml.XmlDocument
        Dim objnodo As System.Xml.XmlNode
        Dim objsubnodo As System.Xml.XmlNode
        Dim objelem As System.Xml.XmlElement
        Dim objatrib As System.Xml.XmlAttribute
        Dim thisExe As System.Reflection.Assembly
        thisExe = System.Reflection.Assembly.GetExecutingAssembly()
        Dim file As String = thisExe.Location
        Dim Path As String = file
        Path = System.IO.Path.GetDirectoryName(file)
        Dim fi As New IO.FileInfo(Path + "\" + "ElriVo.xml")
        Dim Doc As XmlDocument = New XmlDocument
        Doc.Load(fi.FullName)
        'COLOR DE FORMULARIO
        '*************************************************************************
        Dim nodo As XmlNode
        For Each nodo In Doc("configuration")("Usuario")
            If (nodo.Name = "add") Then
                If (nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString) Then
                    ' Stored as "1" for maximised and "0" for anything else, which matches how
                    ' Configuraciones reads it back.
                    If (WindowState = FormWindowState.Maximized) Then
                        'Si es maximizado
                        nodo.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        'Si es normal
                        nodo.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If (nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString + "Color1") Then
                    nodo.Attributes.GetNamedItem("value").Value = color1
                End If

                If (nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString + "Color2") Then
                    nodo.Attributes.GetNamedItem("value").Value = color2
                End If

            End If
        Next
        ' Saves over the same file, so the next Configuraciones call reads these values.
        Doc.Save(fi.FullName)
        '*************************************************************************
    End Sub

    ''' <summary>
    ''' Attached to the form's KeyPress in texto; character code 27 is Escape and closes the form.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim tecla As Short
        tecla = Asc(e.KeyChar)
        If tecla = 27 Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Idle state: only New and Search stay enabled, so Save, Cancel and Delete need a new entry or
    ''' a chosen supplier first.
    ''' </summary>
    Public Sub HabilitarBotones()

        cmdNuevoCoti.Enabled = True
        cmdGrabarCoti.Enabled = False
        cmdCancelar.Enabled = False
        cmdEliminarCoti.Enabled = False
        cmdBuscar.Enabled = True
    End Sub

    ''' <summary>
    ''' Editing state, used after New, Search or a grid click: every action button is enabled.
    ''' </summary>
    Public Sub DeshabilitarBotones()

        cmdNuevoCoti.Enabled = True
        cmdGrabarCoti.Enabled = True
        cmdCancelar.Enabled = True
        cmdEliminarCoti.Enabled = True
        cmdBuscar.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads the supplier-code table only on the first call, so navigation avoids a query per move;
    ''' the rows of the old table are cleared before the reference is replaced.
    ''' </summary>
    Public Sub VerificarDatos()
        If CargarDatos = True Then
            dtCodigo.Rows.Clear()
            dtCodigo = SentRangoComprobante.DsRecorrerCodigoPROVEEDORTIMBRADO(EmpCodigo)
            AsignarDataBinds()
            CargarDatos = False
        End If
    End Sub
    ''' <summary>
    ''' Unlike VerificarDatos, this reloads the table on every call and binds through CODHISTORICO
    ''' instead of CODPROVEEDOR.
    ''' </summary>
    Public Sub VerificarDatosRANGOS()
        dtCodigo.Rows.Clear()
        dtCodigo = SentRangoComprobante.recorrer_PROVEEDORTIMBRADO(EmpCodigo)
        AsignarDataBindsBOTONES()
    End Sub

    ''' <summary>
    ''' Unlike LimpiarDetPc, this also detaches the grid's data and puts estado back to insert mode.
    ''' </summary>
    Public Sub Limpiar()
        TextBox1.Text = ""
        Label5.Text = ""
        Fecha1.Text = ""
        Fecha2.Text = ""
        TxtMoneda3.Text = ""
        dGCotizacion.DataSource = Nothing
        estado = 0
    End Sub
    ''' <summary>
    ''' Creates dtCodigo and dtDescripcion, so it has to run before VerificarDatos, which calls
    ''' Rows.Clear on dtCodigo.
    ''' </summary>
    Public Sub texto()
        dtCodigo = New DataTable("CODIGO")
        dtDescripcion = New DataTable("DESCRIPCION")
        Label1.Text = "Codigo"
        Label3.Text = "Vigencia Desde"
        Label4.Text = "Vigencia Hasta"
        Tool.SetToolTip(Me.cmdBuscar, "Busca estado de Comprobantes")
        dGCotizacion.CaptionText = "Proveedores"

        AddHandler Me.KeyPress, AddressOf Salir
    End Sub

    ''' <summary>
    ''' The order matters: texto creates the tables before VerificarDatos uses them, and
    ''' Configuraciones sets the colours and window state before the first paint.
    ''' </summary>
    Private Sub ProveedorTimbrado_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AsignarEventos(Me)
        Limpiar()
        texto()
        Configuraciones()
        HabilitarBotones()
        VerificarDatos()
        cmdNuevoCoti.Focus()
        estado = 0


    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Nuevo()
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificar()
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Grabar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Cancelar()
    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Eliminar()
    End Sub

    Private Sub cmdPrimero_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Primero()
    End Sub

    Private Sub cmdAnterior_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Anterior()
    End Sub

    Private Sub cmdSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Siguiente()
    End Sub

    Private Sub cmdUltimo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Ultimo()
    End Sub

    Private Sub cmdbuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Buscar()
    End Sub

    Public Sub Nuevo()
    End Sub

    Public Sub Modificar()
    End Sub

    Public Sub Grabar()
    End Sub

    Public Sub Eliminar()
    End Sub
    Public Sub Primero()
        VerificarDatosRANGOS()
        ' Reloads the code table, moves to the first row, then refreshes the fields from that
        ' row's CODHISTORICO.
        BindingContext(dtCodigo).Position = 0
        AsignarDataBindsBOTONES()
    End Sub

    Public Sub Anterior()
        'con esto evito cargar las grillas mientras paso de registro en registro
        VerificarDatos()
        ' The currency manager clamps Position to the valid range, so stepping back from the first
        ' row stays on row 0, and stepping forward from the last row stays on the last.
        BindingContext(dtCodigo).Position -= 1
        AsignarDataBinds()
    End Sub

    Public Sub Siguiente()
        'con esto evito cargar las grillas mientras paso de registro en registro
        VerificarDatos()
        BindingContext(dtCodigo).Position += 1
        AsignarDataBinds()
    End Sub

    Public Sub Ultimo()
        'con esto evito cargar las grillas mientras paso de registro en registro
        VerificarDatos()
        ' Count - 1 is the index of the last row; with 5 rows the position becomes 4.
        BindingContext(dtCodigo).Position = BindingContext(dtCodigo).Count - 1
        AsignarDataBinds()
    End Sub

    ''' <summary>
    ''' The search routine receives the join of PROVEEDORTIMBRADO and PROVEEDOR, the description and
    ''' key fields, a filter on the company code and extra displayed columns; the choice comes back
    ''' through the Campo_clave_tablas and Campo_numero_tablas values.
    ''' </summary>
    Public Sub Buscar() 'Seleccione_tablas
        'Este tipo de buscardor (sin interface grafica) espera estos parámetros
        'NombreDatabase.dbo.NombreTabla : Aqui indicamos el nombre de la tabla de donde se quieren obtener los datos
        'Campo1 : Aqui indicamos el nombre del campo que hara de nombre o Desripcion y se utilizara para establecer el criterio de busqueda
        'Campo2 : El campo que hara de clave o identificador
        'Titulo: El nombre que queremos que aparesca en la barra de titulo de la ventana del buscador
        'CampoWhere: Campo por el que quiero filtrar los datos
        'ValorCampoWhere: Valor del campo en el que filtro los datos


        MdBuscador.Buscar_Tabla("PROVEEDORTIMBRADO PT INNER JOIN PROVEEDOR P ON PT.CODPROVEEDOR = P.CODPROVEEDOR", _
        "P.APELLIDO", " PT.CODPROVEEDOR ", "RTRIM(P.NUMPROVEEDOR)", _
        "Estado de Proveedores", "PT.CODEMPRESA =", "", "", "(CASE PT.ESTADOTIMBRADO WHEN 1 THEN 'ACTIVO' ELSE 'INACTIVO' END )", "Estado", "PT.FECHAVALIDEZ", "Fecha", "PT.NUMTIMBRADO", "Timbrado", "", "", "")

        ' Zero means nothing was chosen, and the fields are left as they were; estado still
        ' becomes 2 and the buttons are enabled in either case.
        If Not Campo_clave_tablas = 0 Then
            TextBox1.Text = Campo_clave_tablas
            ' Tag holds the number AsignarDataBindsBuscar and CargarGrilla_BUSCAR use as the key
            ' for their queries.
            TextBox1.Tag = Campo_numero_tablas
            AsignarDataBindsBuscar(Campo_clave_tablas, Campo_numero_tablas)
        End If
        estado = 2
        DeshabilitarBotones()
    End Sub
    ''' <summary>
    ''' Binds the code box to the current dtCodigo row's CODPROVEEDOR, loads the description table
    ''' for that code, refreshes the grid from TextBox1.Tag, and finally clears the edit fields with
    ''' LimpiarDetPc.
    ''' </summary>
    Private Sub AsignarDataBinds()

        TextBox1.DataBindings.Clear()
        Label5.DataBindings.Clear()

        TextBox1.DataBindings.Add(New Binding("Text", dtCodigo, "CODPROVEEDOR"))
        dtDescripcion.Rows.Clear()

        dtDescripcion = SentRangoComprobante.DsRecorrerDescripcionPROVEEDORTIMBRADO(TextBox1.Text, EmpCodigo)

        CargarGrilla()
        LimpiarDetPc()

    End Sub
    ''' <summary>
    ''' Binds the code box's Tag to CODHISTORICO, loads the matching rows and copies the last one
    ''' into the fields; when PANTALLA_RANGOS returns no rows, Rows(-1) throws.
    ''' </summary>
    Private Sub AsignarDataBindsBOTONES()

        TextBox1.DataBindings.Clear()
        Label5.DataBindings.Clear()

        TextBox1.DataBindings.Add(New Binding("Tag", dtCodigo, "CODHISTORICO"))
        dtDescripcion.Rows.Clear()

        dtDescripcion = SentRangoComprobante.PANTALLA_RANGOS(TextBox1.Tag, EmpCodigo)

        Dim myRow As DataRow
        myRow = dtDescripcion.Rows(dtDescripcion.Rows.Count - 1)

        TextBox1.Text = myRow("NUMPROVEEDOR")
        Label5.Text = myRow("APELLIDO")
        Fecha1.Text = myRow("FECHAVIGENCIADESDE")
        Fecha2.Text = myRow("FECHAVIGENCIAHASTA")

        CargarGrilla()
    End Sub

    ''' <summary>
    ''' The query key is taken from TextBox1.Tag, which Buscar sets just before the call; the
    ''' binding to the code box is removed again right after being added, before the grid is loaded.
    ''' </summary>
    Private Sub AsignarDataBindsBuscar(ByVal sucursal As Long, ByVal ip As String)
        TextBox1.DataBindings.Clear()
        Label5.DataBindings.Clear()
        dtDescripcion.Rows.Clear()

        dtDescripcion = SentRangoComprobante.DsRecorrerDescripcionPROVEEDORTIMBRADO_BUSCAR(TextBox1.Tag, EmpCodigo)

        TextBox1.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMPROVEEDOR"))
        Label5.DataBindings.Add(New Binding("Text", dtDescripcion, "APELLIDO"))

        TextBox1.DataBindings.Clear()

        'CARGA LA GRILLA COMO BUSCAR
        CargarGrilla_BUSCAR()
    End Sub

    'CARGA LOS DATOS AL DATA GRID 
    Private Sub CargarGrilla()
        '#################################################################################
        ' Para cargar la grilla
        '#################################################################################
        dt = SentRangoComprobanteDetalle.CargarDetPcPROVEEDORTIMBRADO(EmpCodigo, TextBox1.Tag)

        ' When the grid is hidden (see Grilla), it is not refreshed at all, so it can show an
        ' earlier supplier's rows until it is shown and reloaded.
        If dGCotizacion.Visible Then
            If (dt.Rows.Count <> 0) Then
                DGStyle()
                dGCotizacion.DataSource = dt
                ' Puts the cursor on the newest row: with 3 rows it selects cell (2, 0).
                Dim row As Integer = dt.Rows.Count - 1
                Dim position As New DataGridCell(row, 0)
                dGCotizacion.CurrentCell = position
            Else
                dGCotizacion.TableStyles.Clear()
                dGCotizacion.DataSource = Nothing
            End If
        End If
    End Sub
    'CARGA LOS DATOS AL DATA GRID 
    Private Sub CargarGrilla_BUSCAR()
        '#################################################################################
        ' Para cargar la grilla
        '#################################################################################
        dt = SentRangoComprobanteDetalle.CargarDetPcPROVEEDORTIMBRADO_BUSCAR(EmpCodigo, TextBox1.Tag)

        If dGCotizacion.Visible Then
            If (dt.Rows.Count <> 0) Then
                DGStyle()
                dGCotizacion.DataSource = dt
                Dim row As Integer = dt.Rows.Count - 1
                Dim position As New DataGridCell(row, 0)
                dGCotizacion.CurrentCell = position

                'CARGA EL ULTIMO REGISTRO
                Dim myRow As DataRow
                ' The last row of the result is treated as the current commission; its dates and
                ' percentage fill the edit fields so they can be changed and saved as a
                ' modification.
                myRow = dt.Rows(dt.Rows.Count - 1)
                Fecha1.Text = myRow("FECHAVIGENCIADESDE")
                Fecha2.Text = myRow("FECHAVIGENCIAHASTA")
                TxtMoneda3.Text = myRow("PORCENTAJECOMISION")
            Else
                dGCotizacion.TableStyles.Clear()
                dGCotizacion.DataSource = Nothing
            End If
        End If
        TextBox1.Focus()
    End Sub

    'MUESTRA EL DATA GRID
    Public Sub Grilla()
        ' Toggles visibility; CargarGrilla and CargarGrilla_BUSCAR only fill the grid while it is
        ' visible.
        If dGCotizacion.Visible = True Then
            dGCotizacion.Visible = False
        Else
            dGCotizacion.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Builds the grid layout each time it is called and replaces any existing style, so calling it
    ''' repeatedly (as on every resize) does not pile up styles.
    ''' </summary>
    Private Sub DGStyle()
        '#################################################################################
        ' Estilo del grid
        '#################################################################################
        Dim estiloTabla As DataGridTableStyle = New DataGridTableStyle
        estiloTabla.MappingName = "Resultado"
        estiloTabla.AlternatingBackColor = Color.LightGray


        Dim dtspd As DataGridTextBoxColumn = New DataGridTextBoxColumn
        dtspd.MappingName = "CODPROVEEDOR"
        dtspd.HeaderText = "CodProveedor"
        ' Width 0 keeps CODPROVEEDOR in the style's column order while hiding it from view.
        dtspd.Width = 0
        estiloTabla.GridColumnStyles.Add(dtspd)

        dtspd = New DataGridTextBoxColumn
        dtspd.MappingName = "DESDENUMERO"
        dtspd.HeaderText = "Desde Nro."
        dtspd.Width = 80
        estiloTabla.GridColumnStyles.Add(dtspd)

        dtspd = New DataGridTextBoxColumn
        dtspd.MappingName = "HASTANUMERO"
        dtspd.HeaderText = "Hasta Nro."
        dtspd.Width = 80
        estiloTabla.GridColumnStyles.Add(dtspd)

        dtspd = New DataGridTextBoxColumn
        dtspd.MappingName = "PUNTOEXPEDICION"
        dtspd.HeaderText = "Punto Exp."
        dtspd.Width = 60
        estiloTabla.GridColumnStyles.Add(dtspd)

        dtspd = New DataGridTextBoxColumn
        dtspd.MappingName = "NUMTIMBRADO"
        dtspd.HeaderText = "Timbrado"
        dtspd.Width = 70
        estiloTabla.GridColumnStyles.Add(dtspd)

        dtspd = New DataGridTextBoxColumn
        dtspd.MappingName = "FECHAVALIDEZ"
        dtspd.HeaderText = "Validez"
        dtspd.Width = 80
        estiloTabla.GridColumnStyles.Add(dtspd)

        dtspd = New DataGridTextBoxColumn
        dtspd.MappingName = "ESTADOTIMBRADO"
        dtspd.HeaderText = "Activo"
        dtspd.Width = 35
        estiloTabla.GridColumnStyles.Add(dtspd)

        dtspd = New DataGridTextBoxColumn
        dtspd.MappingName = "APELLIDO"
        dtspd.HeaderText = "Proveedor"
        dtspd.Width = 300
        estiloTabla.GridColumnStyles.Add(dtspd)

        dtspd = New DataGridTextBoxColumn
        dtspd.MappingName = "NUMPROVEEDOR"
        dtspd.HeaderText = "Num. Proveedor"
        dtspd.Width = 90
        estiloTabla.GridColumnStyles.Add(dtspd)


        estiloTabla.SelectionBackColor = Color.PaleGreen
        dGCotizacion.TableStyles.Clear()
        dGCotizacion.TableStyles.Add(estiloTabla)
        dGCotizacion.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Turns a click into a selection: HitTest finds the row under the pointer, and that row's
    ''' cells fill the code, date and percentage fields. Clicks outside a data row give row -1, and
    ''' any resulting read error is swallowed by the empty Catch; estado still becomes 2 afterwards,
    ''' so the next save modifies.
    ''' </summary>
    Private Sub dGCotizacion_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dGCotizacion.MouseUp
        Try
            Dim my_grid As DataGrid = CType(sender, DataGrid)
            Dim my_Hit_Test_Info As DataGrid.HitTestInfo = my_grid.HitTest(e.X, e.Y)
            TextBox1.Text = dGCotizacion.Item(my_Hit_Test_Info.Row, 1)

            Fecha1.Text = dGCotizacion.Item(my_Hit_Test_Info.Row, 5)
            Fecha2.Text = dGCotizacion.Item(my_Hit_Test_Info.Row, 6)
            TxtMoneda3.Text = dGCotizacion.Item(my_Hit_Test_Info.Row, 7)
            dGCotizacion.Select(my_Hit_Test_Info.Row)

            CODRANGO = dGCotizacion.Item(my_Hit_Test_Info.Row, 12)

            TextBox1.Focus()
        Catch
        Finally
        End Try
        estado = 2

        DeshabilitarBotones()
    End Sub

    ''' <summary>
    ''' Checks run in order and each failure stops the save: code, start date, end date not before
    ''' start date (only when both are present), then percentage. The end date is optional.
    ''' </summary>
    Public Sub GrabarDetPc()

        If TextBox1.Text.Trim = "" Then
            Mensaje("Ingrese un Codigo")
            TextBox1.Focus()
            Exit Sub
        End If
        If Fecha1.FechaCadena = "" Then
            Mensaje("Ingrese una Fecha de Vigencia")
            Fecha1.Focus()
            Exit Sub
        End If
        If (Not Fecha1.FechaCadena = "" And Not Fecha2.FechaCadena = "") Then

            If (Fecha2.FechaDate < Fecha1.FechaDate) Then
                Mensaje("La fecha debe ser mayor")
                Fecha2.Focus()
                Exit Sub
            End If

        End If
        If TxtMoneda3.Text = "" Then
            Mensaje("Ingrese un Porcentaje")
            TxtMoneda3.Focus()
            Exit Sub
        End If
        ' A date in DD/MM/AAAA form has 10 characters; the mask text "  /  /    " means nothing
        ' was typed, and anything shorter than 10 is incomplete.
        If estado = 0 Then
            Dim fec As String = Fecha1.Text
            Dim largo As Integer = fec.Length
            If fec = "  /  /    " Or largo < 10 Then
                Mensaje("Ingrese la fecha (DD/MM/AAAA)")
                Fecha1.Focus()
                Exit Sub
            End If

            ' Val reads the leading number of the code text: "12" gives 12, and text with no
            ' leading digits gives 0.
            If SentHistoricoComisiones.Insertar(Val(TextBox1.Text), UsuCodigo, EmpCodigo, Fecha1.FechaCadena, Fecha2.FechaCadena, TxtMoneda3.Text) Then
                Mensaje("Registro guardado correctamente")
                CargarGrilla()
                ' After a successful insert the grid is reloaded and the form is cleared;
                ' NuevoDetPc also sets estado back to 0.
                NuevoDetPc()
            Else
                Mensaje("El registro no se ha guardado")
                Exit Sub
            End If

        End If

        If estado = 2 Then
            Dim fec As String = Fecha1.Text
            Dim largo As Integer = fec.Length
            If fec = "  /  /    " Or largo < 10 Then
                Mensaje("Ingrese la fecha (DD/MM/AAAA)")
                Fecha1.Focus()
                Exit Sub
            End If

            If SentHistoricoComisiones.Modificar(Val(TextBox1.Text), UsuCodigo, EmpCodigo, Fecha1.FechaCadena, Fecha2.FechaCadena, TxtMoneda3.Text) Then
                Mensaje("Registro Modificado")
                CargarGrilla()
                NuevoDetPc()
            Else
                Mensaje("Registro No se Modifico")
                Exit Sub
            End If
            ' After a failed update estado stays 2 because of the Exit Sub above, so the user can
            ' correct the fields and try again.
            estado = 0
        End If
    End Sub

    ''' <summary>
    ''' Clears only the edit fields; the grid, TextBox1.Tag and estado are left as they were.
    ''' </summary>
    Public Sub LimpiarDetPc()

        TextBox1.Text = ""
        Label5.Text = ""
        Fecha1.Text = ""
        Fecha2.Text = ""
        TxtMoneda3.Text = ""
    End Sub

    Public Sub NuevoDetPc()

        LimpiarDetPc()

        TextBox1.Focus()
        estado = 0
    End Sub

    ''' <summary>
    ''' Asks for confirmation in a modal dialog naming the supplier from Label5; only a Yes answer
    ''' calls Eliminar, using the numeric values of Fecha1.Tag and TextBox1.Tag together with the
    ''' current dates.
    ''' </summary>
    Public Sub EliminarDetPc()

        If TextBox1.Text = "" Then
            Mensaje("No ha elegido un proveedor a eliminar")
            Exit Sub
        End If

        Dim f As New frmMensaje
        f.lblMensaje.Text = "Desea eliminar el proveedor " & Label5.Text & " ?"
        f.ShowDialog()
        If f.DialogResult = Windows.Forms.DialogResult.Yes Then
            If TextBox1.Text = "" Then
                Mensaje("No ha elegido un proveedor a eliminar")
                Exit Sub
            End If
            If SentHistoricoComisiones.Eliminar(Val(Fecha1.Tag), Val(TextBox1.Tag), Fecha1.FechaCadena, Fecha2.FechaCadena, UsuCodigo, EmpCodigo) Then
                CargarGrilla()
                LimpiarDetPc()
                Mensaje("Registro Eliminado")
                estado = 0
            Else
                Mensaje("Registro no fue Eliminado")
            End If
        End If
        ' The dialog is disposed on every path that reaches here, whether the answer was Yes or
        ' not; the early Exit Sub inside the Yes branch skips it.
        f.Dispose()
    End Sub

    Private Sub cmdGrilla_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Grilla()
    End Sub

    Private Sub cmdNuevoCoti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoCoti.Click
        NuevoDetPc()
        DeshabilitarBotones()
    End Sub

    Private Sub cmdGrabarCoti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabarCoti.Click
        GrabarDetPc()
    End Sub

    Private Sub cmdEliminarCoti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminarCoti.Click
        ' The buttons go back to the idle state whether the deletion succeeded, failed or was
        ' declined.
        EliminarDetPc()
        HabilitarBotones()
    End Sub

    Private Function validacion_numero_recibo() As Boolean

    End Function

    ''' <summary>
    ''' Returns "0" when the range is acceptable or cannot be checked (an empty or non-numeric box),
    ''' and returns a message otherwise; for example, desde "100" and hasta "50" gives the message
    ''' and clears the hasta box.
    ''' </summary>
    Function validacion_numerorecibo(ByRef textbox_desde As Control, ByRef textbox_hasta As Control) As String
        Dim retorna As String = "0"
        If textbox_desde.Text.Trim.Length <> 0 And textbox_hasta.Text.Trim.Length <> 0 Then
            If IsNumeric(textbox_desde.Text) And IsNumeric(textbox_hasta.Text) Then
                If Val(textbox_hasta.Text.Trim) < Val(textbox_desde.Text.Trim) Then
                    retorna = "El hasta no puede ser menor que el [DESDE]. Favor Verifique...."
                    textbox_hasta.Text = ""
                    textbox_hasta.Focus()
                End If
            End If
        End If
        Return retorna
    End Function


    Private Sub cmdCancelar_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelar()
    End Sub
    ''' <summary>
    ''' Limpiar leaves TextBox1.Tag as it was, so the CargarGrilla that follows reloads the grid for
    ''' the last supplier whose key was loaded.
    ''' </summary>
    Public Sub Cancelar()
        Limpiar()
        CargarGrilla()
        HabilitarBotones()
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Only characters found in StringCadena are accepted and every other key is swallowed; Enter
    ''' moves to the save button only if StringCadena contains it, since that check sits in the
    ''' accepted branch.
    ''' </summary>
    Private Sub TxtMoneda3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda3.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Select Case InStr(StringCadena, Chr(KeyAscii))
            Case 0
                KeyAscii = 0
            Case Else
                If KeyAscii = 13 Then cmdGrabarCoti.Focus()
        End Select
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Up and Down arrows move focus through the fields in order: code, start date, end date,
    ''' percentage.
    ''' </summary>
    Private Sub Fecha1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox1.Focus()
                e.Handled = True
            Case Keys.Down
                Fecha2.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub Fecha2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Fecha1.Focus()
                e.Handled = True
            Case Keys.Down
                TxtMoneda3.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Shows the date control's Mensaje once the field has been left; the same is done for the end
    ''' date below.
    ''' </summary>
    Private Sub Fecha1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha1.Validated
        Mensaje(Fecha1.Mensaje)
    End Sub
    Private Sub Fecha2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha2.Validated
        Mensaje(Fecha2.Mensaje)
    End Sub


    Private Sub Fecha1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        Dim tecla As Short
        tecla = Asc(e.KeyChar)
        If tecla = 13 Then
        End If
        If tecla = 42 Then

        End If
    End Sub
    Private Sub Fecha2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha2.KeyPress
        Dim tecla As Short
        tecla = Asc(e.KeyChar)
        If tecla = 13 Then
        End If
        If tecla = 42 Then
        End If
    End Sub

    ''' <summary>
    ''' Up and Down are marked handled here, so unlike the date fields the code box does not move
    ''' focus on them.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                e.Handled = True
            Case Keys.Down
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' As in the percentage box, only characters in StringCadena get through; among those, Enter
    ''' moves to the start date and '*' (code 42) opens the search and is itself swallowed.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Select Case InStr(StringCadena, Chr(KeyAscii))
            Case 0
                KeyAscii = 0
            Case Else
                If KeyAscii = 13 Then Fecha1.Focus()
                If KeyAscii = 42 Then
                    Buscar()
                    KeyAscii = 0
                End If
        End Select
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Uses the same checks as GrabarDetPc, but chooses between insert and modify by the code value
    ''' instead of estado: a code whose Val is 0 inserts, and any other modifies.
    ''' </summary>
    Private Sub AgregarSalarios()

        If TextBox1.Text.Trim = "" Then
            Mensaje("Ingrese un Codigo")
            TextBox1.Focus()
            Exit Sub
        End If

        If Fecha1.FechaCadena = "" Then
            Mensaje("Ingrese una Fecha de Vigencia")
            Fecha1.Focus()
            Exit Sub
        End If
        If (Not Fecha1.FechaCadena = "" And Not Fecha2.FechaCadena = "") Then

            If (Fecha2.FechaDate < Fecha1.FechaDate) Then
                Mensaje("La fecha debe ser mayor")
                Fecha2.Focus()
                Exit Sub
            End If

        End If
        If TxtMoneda3.Text = "" Then
            Mensaje("Ingrese un Porcentaje")
            TxtMoneda3.Focus()
            Exit Sub

        End If
        If Val(TextBox1.Text) = 0 Then

            If SentHistoricoComisiones.Insertar(Val(TextBox1.Text), UsuCodigo, EmpCodigo, Fecha1.FechaCadena, Fecha2.FechaCadena, TxtMoneda3.Text) Then
                Mensaje("Registro guardado correctamente")
            Else
                Mensaje("El registro no se ha guardado")
                Exit Sub
            End If
        Else
            If SentHistoricoComisiones.Modificar(Val(TextBox1.Text), UsuCodigo, EmpCodigo, Fecha1.FechaCadena, Fecha2.FechaCadena, TxtMoneda3.Text) Then
                Mensaje("Registro Modificado")
            Else
                Mensaje("Registro No se Modifico")
                Exit Sub
            End If
        End If
        AgregarNuevosSalarios()

        Fecha1.Focus()
    End Sub

    ''' <summary>
    ''' Clears the dates, code and percentage and puts the cursor back on the start date; Label5 and
    ''' the grid are not touched.
    ''' </summary>
    Private Sub AgregarNuevosSalarios()
        Fecha1.ResetText()
        Fecha2.ResetText()
        TextBox1.Text = ""
        TxtMoneda3.Text = ""
        Fecha1.Focus()
    End Sub

    Private Sub TxtMoneda3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMoneda3.TextChanged

    End Sub
End Class
End Namespace
