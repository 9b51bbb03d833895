' Collects the filters for a sales-book report and then opens a Crystal Reports viewer built from
' data that talnoTec returns. The filters are a date range, a currency with an exchange factor,
' cost-centre and branch ranges, and several options. The constructor runs InitializeComponent and
' then Skin, which draws a borderless frame. Load sets the schema path Direccion, hides fields
' according to the caption, styles the child controls, fills the combos, reads the gradient
' colours from the XML settings file and sets up the default currency. Several handlers share
' state: TextBox10.Tag holds the chosen currency code for Informe and the factor check,
' campo_clave_tablas carries the search dialog's result into TextBox10_KeyPress, and color1/color2
' carry picker colours to the Closing handler.
Namespace Contabilidad
Public Class RangoLibroVentasNotaCredito

#Region "Declarando Controles"
    ''' <summary>
    ''' These chrome controls are typed Object, so every member access on them is late bound. Skin
    ''' configures all of them but adds only Linea1-3, lblNombre, ImagenEncabezado and btnCerrar to
    ''' the form's Controls.
    ''' </summary>
    Dim ImagenEncabezado As Object = New PictureBox, _
        btnMaximizar1 As Object = New PictureBox, _
        btnCerrar As Object = New PictureBox, _
        btnMinimizar As Object = New PictureBox, _
        btnMaximizar2 As Object = New PictureBox, _
        PanBtn As Object = New Panel, _
        lblNombre As Object = New Label, _
        PictureBox6 As Object = New PictureBox, _
        Linea1 As Object = New Label, _
        Linea2 As Object = New Label, _
        Linea3 As Object = New Label
#End Region
    ''' <summary>
    ''' Filled only by ColorChanged. The Closing handler writes these two names back to ElriVo.xml.
    ''' </summary>
    Private color1, color2 As String
    ''' <summary>
    ''' Builds the report data sets used by both Informe and cmdMatricial_Click.
    ''' </summary>
    Private talnoTec As New TalnoTec.Informes
    Private sentSistema As New Funcion.Sistema
    Private sentFuncion As New Funcion.Funcion
    ''' <summary>
    ''' Set in Load to the application folder plus the schema file name, and passed as the first
    ''' argument to both report builders.
    ''' </summary>
    Dim Direccion As String
    ''' <summary>
    ''' cmdMatricial_Click replaces this with a new viewer before each use.
    ''' </summary>
    Dim frm As New VerInformes
    Dim IncluirONo As Boolean = True
    ''' <summary>
    ''' Internal currency codes looked up in Load from MONEDA1 and MONEDA2. A currency equal to
    ''' either one may be reported with a factor of 0.
    ''' </summary>
    Dim Mon1, Mon2 As Integer
    Dim CantDecimales As Integer
    Dim CanDecimales As Integer
    ''' <summary>
    ''' Written by buscar_tabla only when the search dialog returns OK, so a cancelled search leaves
    ''' the previous key in place. TextBox10_KeyPress reads it right after the search.
    ''' </summary>
    Private campo_clave_tablas As String = ""

    ''' <summary>
    ''' Skin must run after InitializeComponent because it uses the designer controls TopLeftColor,
    ''' BottomRightColor and cmdCerrar and reads Me.Size as already set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Skin()
    End Sub

    ''' <summary>
    ''' Builds the borderless frame from the form's size at the moment Skin runs, and anchors keep
    ''' the pieces attached after a resize. With a width of 400, btnCerrar lands at x=380, Linea2 at
    ''' x=398 and BottomRightColor at x=387.
    ''' </summary>
    Sub Skin()
        ' The images come from the resource set of the Madre type, not of this class, so keys such
        ' as "ImagenEncabezado.Image" must exist there.
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Madre))

        ' Layout is suspended so the many property changes below do not each trigger a layout
        ' pass. ResumeLayout(False) at the end resumes without forcing an immediate pass.
        PanBtn.SuspendLayout()
        Me.SuspendLayout()


        '
        'ImagenEncabezado
        '
        ImagenEncabezado.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        ImagenEncabezado.Cursor = System.Windows.Forms.Cursors.Default
        ImagenEncabezado.Image = CType(resources.GetObject("ImagenEncabezado.Image"), System.Drawing.Image)
        ImagenEncabezado.Location = New System.Drawing.Point(0, 0)
        ImagenEncabezado.Name = "ImagenEncabezado"
        ' The header strip spans the full current width at 19 pixels high and stretches its image
        ' to fit.
        ImagenEncabezado.Size = New System.Drawing.Size(Me.Size.Width, 19)
        ImagenEncabezado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        ImagenEncabezado.TabIndex = 5
        ImagenEncabezado.TabStop = False
        '
        'btnMaximizar1
        '
        btnMaximizar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        btnMaximizar1.Cursor = System.Windows.Forms.Cursors.Default
        btnMaximizar1.Image = CType(resources.GetObject("btnMaximizar1.Image"), System.Drawing.Image)
        btnMaximizar1.Location = New System.Drawing.Point(18, 0)
        btnMaximizar1.Name = "btnMaximizar1"
        btnMaximizar1.Size = New System.Drawing.Size(19, 19)
        btnMaximizar1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        btnMaximizar1.TabIndex = 13
        btnMaximizar1.TabStop = False
        '
        'btnCerrar
        '
        btnCerrar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        btnCerrar.Cursor = System.Windows.Forms.Cursors.Default
        btnCerrar.Image = CType(resources.GetObject("btnCerrar.Image"), System.Drawing.Image)
        ' Placing the close picture at width-20 makes its 20-pixel width end exactly at the right
        ' edge.
        btnCerrar.Location = New System.Drawing.Point(Me.Size.Width - 20, 0)
        btnCerrar.Name = "btnCerrar"
        btnCerrar.Size = New System.Drawing.Size(20, 19)
        btnCerrar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        btnCerrar.TabIndex = 12
        btnCerrar.TabStop = False
        '
        'btnMinimizar
        '
        btnMinimizar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        btnMinimizar.Cursor = System.Windows.Forms.Cursors.Arrow
        btnMinimizar.Image = CType(resources.GetObject("btnMinimizar.Image"), System.Drawing.Image)
        btnMinimizar.Location = New System.Drawing.Point(0, 0)
        btnMinimizar.Name = "btnMinimizar"
        btnMinimizar.Size = New System.Drawing.Size(19, 19)
        btnMinimizar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        btnMinimizar.TabIndex = 10
        btnMinimizar.TabStop = False
        '
        'btnMaximizar2
        '
        btnMaximizar2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        btnMaximizar2.Cursor = System.Windows.Forms.Cursors.Default
        btnMaximizar2.Image = CType(resources.GetObject("btnMaximizar2.Image"), System.Drawing.Image)
        btnMaximizar2.Location = New System.Drawing.Point(18, 0)
        btnMaximizar2.Name = "btnMaximizar2"
        btnMaximizar2.Size = New System.Drawing.Size(19, 19)
        btnMaximizar2.TabIndex = 9
        btnMaximizar2.TabStop = False
        ' The second maximize picture starts hidden and is never added to the form here.
        btnMaximizar2.Visible = False
        '
        'PanBtn
        '
        PanBtn.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        PanBtn.Cursor = System.Windows.Forms.Cursors.Default
        PanBtn.Location = New System.Drawing.Point(Me.Size.Width - 19, 0)
        PanBtn.Name = "PanBtn"
        PanBtn.Size = New System.Drawing.Size(19, 19)
        PanBtn.TabIndex = 14
        '
        'lblNombre
        '
        lblNombre.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblNombre.ForeColor = System.Drawing.Color.White
        lblNombre.Image = CType(resources.GetObject("lblNombre.Image"), System.Drawing.Image)
        lblNombre.Location = New System.Drawing.Point(20, 1)
        lblNombre.Name = "lblNombre"
        lblNombre.Size = New System.Drawing.Size(180, 16)
        lblNombre.TabIndex = 16
        lblNombre.Text = "ElriVo Libro Ventas"
        '
        'PictureBox6
        '
        PictureBox6.BackColor = System.Drawing.Color.Transparent
        PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        PictureBox6.Cursor = System.Windows.Forms.Cursors.Default
        PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        PictureBox6.Location = New System.Drawing.Point(0, 0)
        PictureBox6.Name = "PictureBox6"
        PictureBox6.Size = New System.Drawing.Size(19, 19)
        PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        PictureBox6.TabIndex = 15
        PictureBox6.TabStop = False
        '
        'Linea1
        '
        Linea1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom
        ' All three edge lines share the same dark grey (64,64,64) and are 2 pixels thick.
        Linea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Linea1.Cursor = System.Windows.Forms.Cursors.Default
        Linea1.Location = New System.Drawing.Point(0, 0)
        Linea1.Name = "Linea1"
        ' Linea1 starts at the form's full height, and its top and bottom anchors make it stretch
        ' with the form.
        Linea1.Size = New System.Drawing.Size(2, Me.Size.Height)
        Linea1.TabIndex = 272
        '
        'Linea2
        '
        Linea2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Linea2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ' Only the cursor changes over the right and bottom lines; it signals horizontal and
        ' vertical sizing.
        Linea2.Cursor = System.Windows.Forms.Cursors.SizeWE
        Linea2.Location = New System.Drawing.Point(Me.Size.Width - 2, 0)
        Linea2.Name = "Linea2"
        Linea2.Size = New System.Drawing.Size(2, Me.Size.Height)
        Linea2.TabIndex = 273
        '
        'Linea3
        '
        Linea3.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Linea3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Linea3.Cursor = System.Windows.Forms.Cursors.SizeNS
        ' The bottom line sits 2 pixels above the lower edge and spans the full width.
        Linea3.Location = New System.Drawing.Point(0, Me.Size.Height - 2)
        Linea3.Name = "Linea3"
        Linea3.Size = New System.Drawing.Size(Me.Size.Width, 2)
        Linea3.TabIndex = 274
        '
        'TopLeftColor
        '
        Me.TopLeftColor.Color = System.Drawing.Color.SteelBlue
        Me.TopLeftColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TopLeftColor.ForeColor = System.Drawing.Color.Cyan
        Me.TopLeftColor.Location = New System.Drawing.Point(0, 19)
        Me.TopLeftColor.Name = "TopLeftColor"
        Me.TopLeftColor.Size = New System.Drawing.Size(12, 12)
        Me.TopLeftColor.TabIndex = 277
        Me.TopLeftColor.Text = "ColorPicker1"
        ' With TextDisplayed off, each picker shows only its 12x12 colour swatch in a corner.
        Me.TopLeftColor.TextDisplayed = False
        '
        'BottomRightColor
        '
        Me.BottomRightColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BottomRightColor.Color = System.Drawing.Color.PapayaWhip
        Me.BottomRightColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ' The swatch sits 1 pixel in from the bottom-right corner (width-13 plus a size of 12) and
        ' stays there through its bottom-right anchor.
        Me.BottomRightColor.Location = New System.Drawing.Point(Me.Size.Width - 13, Me.Size.Height - 13)
        Me.BottomRightColor.Name = "BottomRightColor"
        Me.BottomRightColor.Size = New System.Drawing.Size(12, 12)
        Me.BottomRightColor.TabIndex = 278
        Me.BottomRightColor.Text = "ColorPicker1"
        Me.BottomRightColor.TextDisplayed = False
        '
        'PanBtn
        '
        PanBtn.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        '
        'cmdCerrar
        '
        Me.cmdCerrar.BackColor = System.Drawing.Color.Transparent
        ' The designer's close control is placed over the same 20x19 spot as btnCerrar, and its
        ' Click handler closes the form.
        Me.cmdCerrar.Location = New System.Drawing.Point(Me.Size.Width - 20, 0)
        Me.cmdCerrar.Size = New System.Drawing.Size(20, 19)
        Me.cmdCerrar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.cmdCerrar.TabStop = False
        '
        'Madre
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        ' This flat grey is painted over by OnPaintBackground's gradient whenever the background
        ' is drawn.
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(Me.Size.Width, Me.Size.Height)
        ' Controls added first sit highest in the z-order, so the edge lines and colour pickers
        ' draw above the header image.
        Me.Controls.Add(Linea3)
        Me.Controls.Add(Linea2)
        Me.Controls.Add(Linea1)
        Me.Controls.Add(TopLeftColor)
        Me.Controls.Add(BottomRightColor)
        Me.Controls.Add(lblNombre)
        Me.Controls.Add(ImagenEncabezado)
        Me.Controls.Add(btnCerrar)
        ' The system border and title bar are removed, and the controls above stand in for them.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        ' The caption set here is "Libro Mayor". Load's checks on Me.Text only take effect if the
        ' caller changes Text after construction and before the form is shown.
        Me.Text = "Libro Mayor"
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' Shows a message by setting WinPopup1's title, text, auto-hide, fade speed and auto-show.
    ''' Callers usually follow it with Focus to send the user back to the offending field.
    ''' </summary>
    Sub Mensaje(ByVal mensaje_desplegar As String)
        WinPopup1.WinPopupTitulo = "ElriVo"
        WinPopup1.WinPopupMensaje = mensaje_desplegar
        WinPopup1.WinPopupAutoHide = True
        WinPopup1.WinPopupGosthSpeed = 25
        WinPopup1.WinPopupAutoShow = True
        WinPopup1.WinPopupGosth = True
    End Sub
    ''' <summary>
    ''' Builds today's date as dd/MM/yyyy from three Format calls. Day 5 of month 3 gives "05/03/"
    ''' followed by the four-digit year.
    ''' </summary>
    Private Function funFecha() As String
        funFecha = Format(Now, "dd")
        funFecha = funFecha & "/" & Format(Now, "MM")
        funFecha = funFecha & "/" & Format(Now, "yyyy")
    End Function
    ''' <summary>
    ''' Paints a diagonal gradient from the top-left picker's colour to the bottom-right one's
    ''' across the client area. The empty Catch swallows failures such as the ArgumentException that
    ''' LinearGradientBrush raises for a zero-width or zero-height rectangle, and then nothing is
    ''' painted. Finally disposes the brush only if it was created, since b starts as Nothing.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim b As Brush
        Try
            b = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(b, Me.ClientRectangle)
        Catch
        Finally
            If Not b Is Nothing Then b.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Repaints so the gradient shows the new colour at once, and remembers both colour names for
    ''' the Closing handler. Color.Name gives a known name such as "SteelBlue", or an ARGB hex
    ''' string for custom colours.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        Me.Refresh()
        color1 = TopLeftColor.Color.Name.ToString()
        color2 = BottomRightColor.Color.Name.ToString()
    End Sub

    ''' <summary>
    ''' The gradient depends on the form's size, so every resize repaints the whole form. A maximize
    ''' request is undone at once by returning to Normal.
    ''' </summary>
    Private Sub RangoLibroMayor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        End If

    End Sub
    ''' <summary>
    ''' Styles the controls and attaches Escape handling, but only for the direct children of
    ''' elControl, with no recursion. Controls inside group boxes or panels get neither. Matching is
    ''' by exact runtime type name, so a subclass with a different name is skipped. Font sizes are
    ''' TAMANO values plus 0.25 points, and colours come from CONCOLOR values split into red, green
    ''' and blue.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)
        Dim elItem As Control 'objeto 
        ' This local instance shadows the form's field of the same name inside this method.
        Dim sentFuncion As New Funcion.Funcion 'Intancio a la clase Funcion 
        Dim Tamaño1, Tamaño2, Tamaño3, Tamaño4 As Single
        ' A TAMANO1 of "8" becomes 8.25 points, because CDbl parses the value and 0.25 is added
        ' before storing it as Single.
        Tamaño1 = CDbl(TAMANO1) + 0.25
        Tamaño2 = CDbl(TAMANO2) + 0.25
        Tamaño3 = CDbl(TAMANO3) + 0.25
        Tamaño4 = CDbl(TAMANO4) + 0.25
        For Each elItem In elControl.Controls 'Con este ciclo recorremos todos los controles del Formulario  
            ' Load calls this once. A second call would attach Salir a second time to every child.
            AddHandler elItem.KeyPress, AddressOf Salir
            If elItem.GetType.Name = "TextBox" _
            Or elItem.GetType.Name = "RadioButton" _
            Or elItem.GetType.Name = "TxtConta" _
            Or elItem.GetType.Name = "ComboBox" _
            Or elItem.GetType.Name = "CheckedListBox" Then

                elItem.Font = New System.Drawing.Font("Microsoft Sans Serif", Tamaño1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ' CByte throws OverflowException if ColorRed, ColorGreen or ColorBlue returns a
                ' value above 255 or below 0.
                elItem.ForeColor = Drawing.Color.FromArgb(CByte(sentFuncion.ColorRed(CONCOLOR1)), CByte(sentFuncion.ColorGreen(CONCOLOR1)), CByte(sentFuncion.ColorBlue(CONCOLOR1)))
            End If
            If elItem.GetType.Name = "Label" _
            Or elItem.GetType.Name = "GroupBox" Then

                elItem.Font = New System.Drawing.Font("Microsoft Sans Serif", Tamaño2, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                elItem.ForeColor = Drawing.Color.FromArgb(CByte(sentFuncion.ColorRed(CONCOLOR2)), CByte(sentFuncion.ColorGreen(CONCOLOR2)), CByte(sentFuncion.ColorBlue(CONCOLOR2)))
            End If
            If elItem.GetType.Name = "CheckBox" Then

                elItem.Font = New System.Drawing.Font("Microsoft Sans Serif", Tamaño1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                elItem.ForeColor = Drawing.Color.FromArgb(CByte(sentFuncion.ColorRed(CONCOLOR4)), CByte(sentFuncion.ColorGreen(CONCOLOR4)), CByte(sentFuncion.ColorBlue(CONCOLOR4)))
            End If
            If elItem.GetType.Name = "Button" Then

                elItem.Font = New System.Drawing.Font("Microsoft Sans Serif", Tamaño3, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                elItem.ForeColor = Drawing.Color.FromArgb(CByte(sentFuncion.ColorRed(CONCOLOR3)), CByte(sentFuncion.ColorGreen(CONCOLOR3)), CByte(sentFuncion.ColorBlue(CONCOLOR3)))
            End If
        Next

    End Sub
    ''' <summary>
    ''' Escape (character 27) closes the form from any direct child, which also runs the Closing
    ''' handler that saves the colours.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Select Case KeyAscii
            Case 27
                Me.Close()
        End Select

    End Sub
    ''' <summary>
    ''' Sets the captions and default choices. SelectedIndex 0 requires ComboBox1 and ComboBox3 to
    ''' already hold items from the designer, or an ArgumentOutOfRangeException is raised.
    ''' ComboBox3's index is later sent to the report as a 1-based value.
    ''' </summary>
    Sub Texto()
        Me.cmdRango.Text = "&Mostrar"
        Me.Label1.Text = "Fecha Desde"
        Me.Label2.Text = "Fecha Hasta"
        Me.Label3.Text = "Desde Comprobante"
        Me.Label4.Text = "Hasta Comprobante"
        Me.Label5.Text = "Desde Nº de Compra"
        Me.Label6.Text = "Hasta Nº de Compra"
        Me.Label7.Text = "Desde Fecha de Grabación"
        Me.Label8.Text = "Hasta Fecha de Grabación"
        Me.Label13.Text = "Moneda"
        Me.Label15.Text = "Factor"

        Me.ComboBox1.SelectedIndex = 0

        Me.CheckBox2.Checked = True
        Me.CheckBox2.Visible = True
        Me.CheckBox2.Text = "Mostrar Nro. de Venta"

        Me.CheckBox3.Checked = True
        Me.CheckBox3.Visible = True
        Me.CheckBox3.Text = "Mostrar Cabecera"

        Me.CheckBox4.Checked = False
        Me.CheckBox4.Visible = True
        Me.CheckBox4.Text = "Marcar Ventas que no Generan Asientos"

        Me.ComboBox3.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Empties the inputs. In Load, cargamoneda runs afterwards and refills TextBox10, Label14 and
    ''' TxtMoneda1, so only the date and range boxes stay empty.
    ''' </summary>
    Sub Limpiar()
        Me.Fecha1.Text = ""
        Me.Fecha2.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4.Text = ""
        Me.TextBox5.Text = ""
        Me.TextBox6.Text = ""
        Me.TextBox7.Text = ""
        Me.TextBox8.Text = ""
        Me.TxtMoneda1.Text = ""
        Me.TextBox10.Text = ""
        Me.Label14.Text = ""
    End Sub
    Sub SubCargarCentroDeCostos()
        Dim sentContableCabecera As New SentCentroCostos.CentroCostos
        Dim ds, ds2 As DataSet
        ds = sentContableCabecera.ComBoCentroDeCostos(EmpCodigo)
        ' tot is the new row's 1-based position, so tot-1 is its index. With 4 rows fetched, tot
        ' is 5 and the added row is Rows(4).
        Dim tot As Integer = ds.Tables("Table").Rows.Count + 1
        Dim dr As DataRow
        dr = ds.Tables("Table").NewRow
        ds.Tables("Table").Rows.Add(dr)
        ds.Tables("Table").Rows(tot - 1).Item("DESCENTRO") = "-- TODOS --"
        ds.Tables("Table").Rows(tot - 1).Item("CODCENTRO") = "0"

        Me.ComboDCC.DataSource = ds
        Me.ComboDCC.DisplayMember = "Table.DESCENTRO"
        Me.ComboDCC.ValueMember = "Table.CODCENTRO"
        Me.ComboDCC.SelectedIndex = Me.ComboDCC.Items.Count - 1

        ' Each combo gets its own copy of the data. Two combos bound to the same DataSet share one
        ' currency manager, so choosing in one would move the other.
        ds2 = ds.Copy
        Me.ComboHCC.DataSource = ds2
        Me.ComboHCC.DisplayMember = "Table.DESCENTRO"
        Me.ComboHCC.ValueMember = "Table.CODCENTRO"
        Me.ComboHCC.SelectedIndex = Me.ComboHCC.Items.Count - 1
    End Sub
    Sub SubCargarSucursal()
        Dim sentSucursal As New SentSucursal.Sucursal
        Dim ds, ds2 As DataSet
        ds = sentSucursal.ComBoSucursal(EmpCodigo)
        Dim tot As Integer = ds.Tables("Table").Rows.Count + 1
        Dim dr As DataRow
        dr = ds.Tables("Table").NewRow
        ds.Tables("Table").Rows.Add(dr)
        ds.Tables("Table").Rows(tot - 1).Item("DESSUCURSAL") = "-- TODOS --"
        ds.Tables("Table").Rows(tot - 1).Item("CODSUCURSAL") = "0"

        Me.ComboDS.DataSource = ds
        Me.ComboDS.DisplayMember = "Table.DESSUCURSAL"
        Me.ComboDS.ValueMember = "Table.CODSUCURSAL"
        Me.ComboDS.SelectedIndex = Me.ComboDS.Items.Count - 1

        ds2 = ds.Copy
        Me.ComboHS.DataSource = ds2
        Me.ComboHS.DisplayMember = "Table.DESSUCURSAL"
        Me.ComboHS.ValueMember = "Table.CODSUCURSAL"
        Me.ComboHS.SelectedIndex = Me.ComboHS.Items.Count - 1

    End Sub
    ''' <summary>
    ''' The order matters. Direccion must be set before any report is built, and Mon1 must be known
    ''' before cargamoneda binds the default currency.
    ''' </summary>
    Private Sub RangoLibroMayor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Direccion = sentSistema.AppPath(False)
        Try
            Dim comparar As String
            ' Drops a trailing "bin" folder and its separator (4 characters), so "X\bin" becomes
            ' "X". A path shorter than 3 characters makes Substring throw, and Finally still
            ' appends the schema name.
            comparar = Direccion.Substring(Direccion.Length - 3, 3)
            If comparar = "bin" Then
                Direccion = Direccion.Substring(0, Direccion.Length - 4)
            End If
        Catch ex As Exception

        Finally
            Direccion += "\DsBalance.xsd"
        End Try

        ' Under these three captions the voucher, purchase-number and recording-date boxes are
        ' hidden. The last two captions also hide cmdMatricial.
        If Me.Text = "Libro de Ventas" Then
            Me.Label3.Visible = False
            Me.Label4.Visible = False
            Me.Label5.Visible = False
            Me.Label6.Visible = False
            Me.Label7.Visible = False
            Me.Label8.Visible = False
            Me.TextBox3.Visible = False
            Me.TextBox4.Visible = False
            Me.TextBox5.Visible = False
            Me.TextBox6.Visible = False
            Me.TextBox7.Visible = False
            Me.TextBox8.Visible = False
        End If
        If Me.Text = "Libro de Ventas MIVA" Then
            Me.Label3.Visible = False
            Me.Label4.Visible = False
            Me.Label5.Visible = False
            Me.Label6.Visible = False
            Me.Label7.Visible = False
            Me.Label8.Visible = False
            Me.TextBox3.Visible = False
            Me.TextBox4.Visible = False
            Me.TextBox5.Visible = False
            Me.TextBox6.Visible = False
            Me.TextBox7.Visible = False
            Me.TextBox8.Visible = False
            Me.cmdMatricial.Visible = False
        End If
        If Me.Text = "Libro de Ventas - Nuevo" Then
            Me.Label3.Visible = False
            Me.Label4.Visible = False
            Me.Label5.Visible = False
            Me.Label6.Visible = False
            Me.Label7.Visible = False
            Me.Label8.Visible = False
            Me.TextBox3.Visible = False
            Me.TextBox4.Visible = False
            Me.TextBox5.Visible = False
            Me.TextBox6.Visible = False
            Me.TextBox7.Visible = False
            Me.TextBox8.Visible = False
            Me.cmdMatricial.Visible = False
        End If
        ' Styling runs before Texto and the loaders, so it applies to the controls as they stand,
        ' and only to the form's direct children.
        AsignarEventos(Me)
        Texto()
        Limpiar()
        SubCargarSucursal()
        SubCargarCentroDeCostos()
        ' Anything Configuraciones throws ends Load here, and then neither the currency codes nor
        ' the default currency below are set.
        Configuraciones()

        ' Each NUMMONEDA value is turned into its CODMONEDA code. CInt throws if the lookup
        ' returns text that is not numeric.
        Mon1 = CInt(sentFuncion.Descripcion_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", MONEDA1, EmpCodigo))
        Mon2 = CInt(sentFuncion.Descripcion_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", MONEDA2, EmpCodigo))
        ' Relies on Mon1 having been set on the line above.
        cargamoneda()

    End Sub
    ''' <summary>
    ''' Reads the window colours from ElriVo.xml beside the executing assembly. A missing file or a
    ''' missing configuration/Usuario element throws here, and Load does not catch it.
    ''' </summary>
    Sub Configuraciones()
        Dim assembly As System.Reflection.Assembly
        assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim exeprogram As String = assembly.Location
        Dim execonfig As String
        execonfig = System.IO.Path.GetDirectoryName(exeprogram)
        Dim archivo As New IO.FileInfo(execonfig & "\ElriVo.xml")
        Dim documentoxml As New Xml.XmlDocument
        ' With no resolver, loading does not fetch external DTDs or entities referenced by the
        ' file.
        documentoxml.XmlResolver = Nothing
        documentoxml.Load(archivo.FullName)

        Dim nodo As Xml.XmlNode
        ' Only "add" elements under configuration/Usuario are examined. An "add" element without a
        ' key or value attribute makes GetNamedItem return Nothing, and the read throws.
        For Each nodo In documentoxml("configuration")("Usuario")
            If nodo.Name = "add" Then
                ' Keys that are missing leave the Skin defaults in place. Other keys are ignored.
                If nodo.Attributes.GetNamedItem("key").Value = "RangoLibroVentasColor1" Then Me.TopLeftColor.Color = ColorDesdeNombre(nodo.Attributes.GetNamedItem("value").Value.ToString)
                If nodo.Attributes.GetNamedItem("key").Value = "RangoLibroVentasColor2" Then Me.BottomRightColor.Color = ColorDesdeNombre(nodo.Attributes.GetNamedItem("value").Value.ToString)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Rewrites the two colour keys with whatever ColorChanged last stored and saves the whole
    ''' file. Only existing "add" entries are updated; no new entry is created when a key is
    ''' missing.
    ''' </summary>
    Private Sub RangoLibroVentas_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim assembly As System.Reflection.Assembly
        assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim exeprogram As String = assembly.Location
        Dim execonfig As String
        execonfig = System.IO.Path.GetDirectoryName(exeprogram)
        Dim archivo As New IO.FileInfo(execonfig & "\ElriVo.xml")
        Dim documentoxml As New Xml.XmlDocument
        documentoxml.XmlResolver = Nothing
        documentoxml.Load(archivo.FullName)

        Dim nodo As Xml.XmlNode
        For Each nodo In documentoxml("configuration")("Usuario")
            If nodo.Name = "add" Then
                If nodo.Attributes.GetNamedItem("key").Value = "RangoLibroVentasColor1" Then nodo.Attributes.GetNamedItem("value").Value = color1
                If nodo.Attributes.GetNamedItem("key").Value = "RangoLibroVentasColor2" Then nodo.Attributes.GetNamedItem("value").Value = color2
            End If
        Next
        ' Any failure to save, for example a read-only folder, escapes this handler.
        documentoxml.Save(archivo.FullName)

    End Sub
    ''' <summary>
    ''' Allows only digits, '/', Backspace, Enter and '*'. InStr returns 0 when the character is
    ''' absent, which compares equal to False, and KeyAscii is then set to 0 so the key is
    ''' swallowed. Enter moves to Fecha2, and '*' fills in today's date.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Cadena_caracteres_validos As Object
        Cadena_caracteres_validos = "0123456789/" & Chr(Keys.Back) & Chr(Keys.Return) & "*"
        If InStr(Cadena_caracteres_validos, Chr(KeyAscii)) = False Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                Fecha2.Focus()
            End If

            If KeyAscii = 42 Then
                Fecha1.Text = funFecha()
                Mensaje("Fecha de hoy cargada como fecha Desde")
                e.Handled = True
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Cadena_caracteres_validos As Object
        Cadena_caracteres_validos = "0123456789/" & Chr(Keys.Back) & Chr(Keys.Return) & "*"
        If InStr(Cadena_caracteres_validos, Chr(KeyAscii)) = False Then
            KeyAscii = 0
        Else
            ' Under the "Libro de Ventas" caption the range boxes are hidden, so Enter skips ahead
            ' to the currency box.
            If KeyAscii = 13 Then
                If Me.Text = "Libro de Ventas" Then
                    Me.TextBox10.Focus()
                Else
                    Me.TextBox3.Focus()
                End If
            End If
            If KeyAscii = 42 Then
                Fecha2.Text = funFecha()
                Mensaje("Fecha de hoy cargada como fecha Hasta")
                e.Handled = True
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' This box filters no characters; only Enter is acted on, moving to the next box.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            TextBox4.Focus()
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            TextBox5.Focus()
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' The purchase-number boxes accept digits, Backspace and Enter only.
    ''' </summary>
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Cadena_caracteres_validos As Object
        Cadena_caracteres_validos = "0123456789" & Chr(Keys.Back) & Chr(Keys.Return)
        If InStr(Cadena_caracteres_validos, Chr(KeyAscii)) = False Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox6.Focus()
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Cadena_caracteres_validos As Object
        Cadena_caracteres_validos = "0123456789" & Chr(Keys.Back) & Chr(Keys.Return)
        If InStr(Cadena_caracteres_validos, Chr(KeyAscii)) = False Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox7.Focus()
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Uses the same date filter as the Fecha boxes: '*' fills in today's date and Enter moves on
    ''' to TextBox8.
    ''' </summary>
    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Cadena_caracteres_validos As Object
        Cadena_caracteres_validos = "0123456789/" & Chr(Keys.Back) & Chr(Keys.Return) & "*"
        If InStr(Cadena_caracteres_validos, Chr(KeyAscii)) = False Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox8.Focus()
            End If
            If KeyAscii = 42 Then
                TextBox7.Text = funFecha()
                Mensaje("Fecha de hoy cargada como fecha Desde")
                e.Handled = True
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter in the last range box jumps to the Mostrar button.
    ''' </summary>
    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Cadena_caracteres_validos As Object
        Cadena_caracteres_validos = "0123456789/" & Chr(Keys.Back) & Chr(Keys.Return) & "*"
        If InStr(Cadena_caracteres_validos, Chr(KeyAscii)) = False Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                Me.cmdRango.Focus()
            End If
            If KeyAscii = 42 Then
                TextBox8.Text = funFecha()
                Mensaje("Fecha de hoy cargada como fecha Hasta")
                e.Handled = True
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Up and Down move between the fields in a ring. Up from here goes to TextBox8, and Down from
    ''' TextBox8 returns to Fecha1.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case 38
                ' Cursor hacia arriba
                Me.TextBox8.Focus()
            Case 40
                ' Cursor hacia abajo
                Me.Fecha2.Focus()
        End Select
    End Sub
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case 38
                ' Cursor hacia arriba
                Me.Fecha1.Focus()
            Case 40
                ' Cursor hacia abajo
                If Me.Text = "Libro de Ventas" Then
                    Me.TextBox10.Focus()
                Else
                    Me.TextBox3.Focus()
                End If
        End Select
    End Sub
    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Select Case e.KeyCode
            Case 38
                ' Cursor hacia arriba
                Me.Fecha2.Focus()
            Case 40
                ' Cursor hacia abajo
                Me.TextBox4.Focus()
        End Select
    End Sub
    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        Select Case e.KeyCode
            Case 38
                ' Cursor hacia arriba
                Me.TextBox3.Focus()
            Case 40
                ' Cursor hacia abajo
                Me.TextBox5.Focus()
        End Select
    End Sub
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        Select Case e.KeyCode
            Case 38
                ' Cursor hacia arriba
                Me.TextBox4.Focus()
            Case 40
                ' Cursor hacia abajo
                Me.TextBox6.Focus()
        End Select
    End Sub
    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        Select Case e.KeyCode
            Case 38
                ' Cursor hacia arriba
                Me.TextBox5.Focus()
            Case 40
                ' Cursor hacia abajo
                Me.TextBox7.Focus()
        End Select
    End Sub
    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        Select Case e.KeyCode
            Case 38
                ' Cursor hacia arriba
                Me.TextBox6.Focus()
            Case 40
                ' Cursor hacia abajo
                Me.TextBox8.Focus()
        End Select
    End Sub
    Private Sub TextBox8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        Select Case e.KeyCode
            Case 38
                ' Cursor hacia arriba
                Me.TextBox7.Focus()
            Case 40
                ' Cursor hacia abajo
                Me.Fecha1.Focus()
        End Select
    End Sub
    Private Sub cmdRango_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRango.Click
        Informe()
    End Sub
    ''' <summary>
    ''' Requires a currency code. It then builds InfLibroVentasMIVA_2 from every filter and opens it
    ''' in a new, non-modal, maximized viewer, so several reports can be open at once.
    ''' </summary>
    Private Sub Informe()
        If Me.TextBox10.Text.Trim = "" Then
            Mensaje("Debe ingresar un tipo de moneda..")
            Me.TextBox10.Focus()
            SeleccionaTexto(Me.TextBox10)
            Exit Sub
        End If
        Dim Ver As VerInformes, reporte As InfLibroVentasMIVA_2
        Ver = New VerInformes
        reporte = New InfLibroVentasMIVA_2
        reporte.SetDataSource(talnoTec.InfLibroVentasMIVA_2(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Me.Fecha1.Text.Trim, Me.Fecha2.Text.Trim, _
                                                            Me.ComboBox1.SelectedIndex, Me.CheckBox3.Checked, Me.ComboBox3.SelectedIndex + 1, Me.CheckBox4.Checked, _
                                                            Me.ComboDCC.SelectedValue, Me.ComboHCC.SelectedValue, Me.ComboDS.SelectedValue, Me.ComboHS.SelectedValue, _
                                                            TAMANO4, Me.CanDecimales, CDbl(Me.TxtMoneda1.Text), CInt(Me.TextBox10.Tag), _
                                                            Mon1, Mon2))
        ' The group tree panel is hidden, so the viewer opens showing only the report pages.
        Ver.MyCrystalReportViewer1.DisplayGroupTree = False
        Ver.MyCrystalReportViewer1.ReportSource = reporte
        Ver.WindowState = FormWindowState.Maximized
        Ver.Show()
    End Sub
    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' An empty date is accepted. Text that IsDate rejects under the current culture shows a
    ''' message and sends the focus back.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.Fecha1.Text.Trim = "" Then
            Exit Sub
        Else
            If Not IsDate(Me.Fecha1.Text) Then
                Mensaje("No ha ingresado una fecha correcta")
                Me.Fecha1.Focus()
            End If
        End If
    End Sub
    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.Fecha2.Text.Trim = "" Then
            Exit Sub
        Else
            If Not IsDate(Me.Fecha2.Text) Then
                Mensaje("No ha ingresado una fecha correcta")
                Me.Fecha2.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same rule as the Fecha checks: blank passes, and an invalid date refocuses the box.
    ''' </summary>
    Private Sub TextBox7_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.Validated
        If Me.TextBox7.Text.Trim = "" Then
            Exit Sub
        Else
            If Not IsDate(Me.TextBox7.Text) Then
                Mensaje("No ha ingresado una fecha correcta")
                Me.TextBox7.Focus()
            End If
        End If
    End Sub
    Private Sub TextBox8_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.Validated
        If Me.TextBox8.Text.Trim = "" Then
            Exit Sub
        Else
            If Not IsDate(Me.TextBox8.Text) Then
                Mensaje("No ha ingresado una fecha correcta")
                Me.TextBox8.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the alternative layout from InfLibroVenta. The trailing arguments are fixed at 0, 1,
    ''' 0, 0, 0 instead of the decimals, factor and currency fields, so this path needs no currency
    ''' code and ignores the factor.
    ''' </summary>
    Private Sub cmdMatricial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMatricial.Click
        frm = New VerInformes
        Dim rd As New InfLibroVentasMatri_2

        frm.CrystalReportViewer1.DisplayGroupTree = False
        rd.SetDataSource(talnoTec.InfLibroVenta(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Me.Fecha1.Text.Trim, Me.Fecha2.Text.Trim, _
                                                            Me.ComboBox1.SelectedIndex, Me.CheckBox3.Checked, Me.ComboBox3.SelectedIndex + 1, Me.CheckBox4.Checked, _
                                                            Me.ComboDCC.SelectedValue, Me.ComboHCC.SelectedValue, Me.ComboDS.SelectedValue, Me.ComboHS.SelectedValue, _
                                                            TAMANO4, 0, 1, 0, 0, 0))
        frm.CrystalReportViewer1.ReportSource = rd
        frm.WindowState = FormWindowState.Maximized
        frm.Show()
    End Sub
    ''' <summary>
    ''' Selects the whole text and then focuses the box, so the next keystroke replaces the
    ''' contents.
    ''' </summary>
    Private Sub SeleccionaTexto(ByRef textbox As TextBox) ' selecciona el contenido de un textbox
        textbox.SelectionStart = 0
        textbox.SelectionLength = Len(textbox.Text)
        textbox.Focus()
    End Sub
    ''' <summary>
    ''' Loads the Buscar dialog with the rows that Funcion.Buscar returns for the given table and
    ''' columns, and shows it modally. Only an OK result copies the chosen code into
    ''' campo_clave_tablas. The dialog is disposed in either case.
    ''' </summary>
    Sub buscar_tabla(ByVal nombre_tabla As String, ByVal campo_para_busqueda As String, ByVal nombre_campo_codigo As String, ByVal nombre_campo_numcodigo As String)
        Dim campo_buscado As String = campo_para_busqueda     'campo de la tabla que se va a utilizar para la busqueda
        Dim frm_buscar_pld As New Buscar
        Dim sentFunciones As New Funcion.Funcion
        Dim Resultadobusquedapld As Parametros
        frm_buscar_pld.Text = nombre_tabla   'nombre de la tabla que se va a buscar
        frm_buscar_pld.Cargar_Datos(sentFunciones.Buscar(nombre_campo_codigo, nombre_campo_numcodigo, campo_buscado, nombre_tabla, EmpCodigo, 1))
        frm_buscar_pld.ShowDialog()
        If frm_buscar_pld.DialogResult = Windows.Forms.DialogResult.OK Then
            Resultadobusquedapld = frm_buscar_pld.ResultadoBusqueda
            campo_clave_tablas = Resultadobusquedapld.CodBuscar
        End If
        frm_buscar_pld.Dispose()
    End Sub
    ''' <summary>
    ''' Up returns to Fecha2 and Down moves to the factor box, each with its text selected.
    ''' </summary>
    Private Sub TextBox10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox10.KeyDown
        Select Case e.KeyCode
            Case 38
                Fecha2.Focus()
                SeleccionaTexto(Me.Fecha2)
            Case 40
                Me.TxtMoneda1.Focus()
                SeleccionaTexto(Me.TxtMoneda1)
        End Select
    End Sub
    ''' <summary>
    ''' Accepts letters, digits, punctuation, space, Backspace and Enter. '*' opens the currency
    ''' search and rebinds the box to the NUMCODIGO of the chosen code. TextBox10.Tag is not changed
    ''' here; TextBox10_Validated recalculates it from the text when focus leaves the box.
    ''' </summary>
    Private Sub TextBox10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox10.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Cadena_caracteres_validos As Object
        Cadena_caracteres_validos = ",.-;:_´ç¨Ç`+^*¡ºª!·$%&/()=?¿¡\|@#~€¬[]{}<>abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ@0123456789" & Chr(Keys.Back) & Chr(Keys.Return) & " "
        If InStr(Cadena_caracteres_validos, Chr(KeyAscii)) = False Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                Me.TxtMoneda1.Focus()
                SeleccionaTexto(Me.TxtMoneda1)
            End If
            If KeyAscii = 42 Then
                'Buscar moneda
                Dim DataSet2 As New DataSet
                buscar_tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA")
                ' The old binding must be removed first, because adding a second binding for the
                ' same Text property raises an ArgumentException.
                Me.TextBox10.DataBindings.Clear()
                DataSet2.Dispose()
                DataSet2.Clear()
                ' Val turns the stored key into a number, and text that is not numeric yields 0.
                DataSet2 = sentFuncion.DsRecorrerTabla("NUMMONEDA", "MONEDA", "CODMONEDA", Val(campo_clave_tablas), EmpCodigo)
                Me.TextBox10.DataBindings.Add(New Binding("Text", DataSet2, "Table.NUMCODIGO"))
                Me.TextBox10.Text = Me.TextBox10.Text.Trim
                e.Handled = True
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Makes Mon1 the starting currency: the box is bound to Mon1's NUMCODIGO, the Tag is set to
    ''' Mon1, Label14 shows Mon1's description and the factor is reset to "0". It is called once,
    ''' from Load.
    ''' </summary>
    Private Sub cargamoneda()
        Dim ds3 As New DataSet
        ds3.Dispose()
        ds3.Clear()
        Me.TextBox5.DataBindings.Clear()
        ds3 = sentFuncion.DsRecorrerTabla("NUMMONEDA", "MONEDA", "CODMONEDA", Mon1, EmpCodigo)
        Me.TextBox10.Tag = Mon1
        Me.TextBox10.DataBindings.Add(New Binding("Text", ds3, "Table.NUMCODIGO"))
        Me.TextBox10.Text = Me.TextBox10.Text.Trim
        Me.TextBox10.Text = Me.TextBox10.Text.ToUpper
        Me.Label14.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "CODMONEDA", Mon1, EmpCodigo)
        TxtMoneda1.Text = CStr(0)
    End Sub
    ''' <summary>
    ''' Validar_Tabla looks up the typed number and returns its code, and 0 is treated as not found.
    ''' A valid code uppercases the text, shows the description and resets the factor to "0", so
    ''' every currency change needs the factor entered again when one is required.
    ''' </summary>
    Private Sub TextBox10_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox10.Validated
        If Me.TextBox10.Text.Length = 0 Then
            Exit Sub
        Else
            Me.Label14.Text = ""
            Me.TextBox10.Tag = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", Me.TextBox10.Text, EmpCodigo)
            If Me.TextBox10.Tag = 0 Then
                Mensaje("El Código de Moneda no existe...Verifique!!!")
                Me.TextBox10.Focus()
                SeleccionaTexto(Me.TextBox10)
            Else
                Me.TextBox10.Text = Me.TextBox10.Text.ToUpper
                Me.Label14.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", Me.TextBox10.Text, EmpCodigo)
                TxtMoneda1.Text = CStr(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The factor box accepts digits, '.', ',', space, Backspace and Enter. Enter jumps to the
    ''' Mostrar button.
    ''' </summary>
    Private Sub TxtMoneda1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim car_validos As Object
        car_validos = ".,0123456789" & Chr(Keys.Back) & Chr(Keys.Return) & " " & Chr(Keys.Back)
        If InStr(car_validos, Chr(KeyAscii)) = False Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                cmdRango.Focus()
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub TxtMoneda1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda1.Validated
        ' A blank entry, a lone separator or any other text that is not a number would make the
        ' CDbl below throw, so it is turned into "0" first.
        If Me.TxtMoneda1.Text.Trim = "" Or Me.TxtMoneda1.Text.Trim = "." Or Me.TxtMoneda1.Text.Trim = "," Or Not IsNumeric(Me.TxtMoneda1.Text) Then Me.TxtMoneda1.Text = CStr(0)
        ' With no currency entered there is nothing to check the factor against.
        If Me.TextBox10.Text.Trim = "" Then Exit Sub
        ' A factor of 0 is allowed only for the Mon1 and Mon2 currencies. If the Tag equals Mon1,
        ' nothing is shown; for any other code with factor 0, a message appears and the box is
        ' refocused.
        If CDbl(Me.TxtMoneda1.Text) = 0 Then
            If Not Me.TextBox10.Tag = Mon1 Then
                If Not Me.TextBox10.Tag = Mon2 Then
                    Mensaje("Debe ingresar un Factor de Cotizacion para este tipo de moneda...")
                    Me.TxtMoneda1.Focus()
                    SeleccionaTexto(Me.TxtMoneda1)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Up returns to the currency box with its text selected, and Down moves to ComboBox1.
    ''' </summary>
    Private Sub TxtMoneda1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda1.KeyDown
        Select Case e.KeyCode
            Case 38
                ' Cursor hacia arriba
                Me.TextBox10.Focus()
                SeleccionaTexto(Me.TextBox10)
            Case 40
                'Cursor hacia abajo
                Me.ComboBox1.Focus()
        End Select
    End Sub
#Region "Modificaciones sobre los campos de fecha del formulario"
    ''' <summary>
    ''' Enter moves to Fecha2 only when IsDate accepts the text; otherwise a message is shown and
    ''' the focus stays.
    ''' </summary>
    Private Sub Fecha1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            If Not IsDate(Fecha1.Text) Then
                Mensaje("No ha ingresado una fecha correcta")
                Me.Fecha1.Focus()
            Else
                Me.Fecha2.Focus()
            End If
        End If
    End Sub
    Private Sub Fecha2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' A valid date skips straight to the currency box, past any range boxes.
        If KeyAscii = 13 Then
            If Not IsDate(Me.Fecha2.Text) Then
                Mensaje("No ha ingresado una fecha correcta")
                Me.Fecha2.Focus()
            Else
                Me.TextBox10.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fecha1 is the top of this chain, so Up keeps the focus where it is.
    ''' </summary>
    Private Sub Fecha1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha1.KeyDown
        Select Case e.KeyCode
            Case 38
                Me.Fecha1.Focus()
            Case 40
                Me.Fecha2.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Down goes to the currency box whatever the caption, unlike Enter in TextBox2, which checks
    ''' Me.Text.
    ''' </summary>
    Private Sub Fecha2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha2.KeyDown
        Select Case e.KeyCode
            Case 38
                Me.Fecha1.Focus()
            Case 40
                Me.TextBox10.Focus()
        End Select
    End Sub
#End Region
End Class
End Namespace
