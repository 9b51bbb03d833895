Imports CrystalDecisions.CrystalReports.Engine

Namespace Contabilidad
Partial Public Class RangoRevaluo2
    Inherits System.Windows.Forms.Form

    ' The piece of RangoRevaluo2 that was lost: the controls the designer creates and no other
    ' piece declares, the state fields, the window skin, the popup message, the fonts and colours
    ' of the controls, and the three reports Mostrar launches.

    Friend WithEvents TxtConta1 As TextConta.TxtConta
    ''' <summary>
    ''' Declaring these as Friend WithEvents lets Handles clauses wire their events, and lets other
    ''' forms in the assembly read and set them. Renaming or removing one breaks any
    ''' InitializeComponent or handler code that refers to it by name.
    ''' </summary>
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox

    ''' <summary>Ruta de DsBalance.xsd, el esquema de los informes.</summary>
    Dim Direccion As String
    ''' <summary>Nombres de los colores del degradado, guardados al cerrar.</summary>
    Dim Color1 As String, Color2 As String
    ''' <summary>True cuando se usa el coeficiente cargado en TxtMoneda3.</summary>
    Dim cargacoeficiente As Boolean = False
    ''' <summary>Codigo de la moneda predeterminada.</summary>
    Dim monedapre As Object
    ''' <summary>Fechas desde y hasta ya validadas por Mostrar.</summary>
    Dim fecini As String = "", fecfin As String = ""
    ''' <summary>Decimales del informe y de la moneda elegida.</summary>
    Dim candecimales As Integer = 0
    ''' <summary>
    ''' This is typed Object, so whatever is stored here is late-bound and converted only when it is
    ''' used.
    ''' </summary>
    Dim decimales As Object

    ''' <summary>
    ''' Los elementos de la ventana sin borde: encabezado, boton de cerrar, titulo, icono, lineas
    ''' del borde y los selectores de color del degradado. Las imagenes son las de Madre.
    ''' </summary>
    Sub Skin()
        ' The images are read from the Madre form's resources, not this form's. Each key passed to
        ' GetObject must exist there, or GetObject returns Nothing and that control is left
        ' without an image.
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Madre))

        ' Layout stays suspended on PanBtn and on the form while the controls below are moved and
        ' resized, so they are laid out once at the end. Each of these calls pairs with a
        ' ResumeLayout at the end of the method.
        PanBtn.SuspendLayout()
        Me.SuspendLayout()

        ImagenEncabezado.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        ImagenEncabezado.Image = CType(resources.GetObject("ImagenEncabezado.Image"), System.Drawing.Image)
        ImagenEncabezado.Location = New System.Drawing.Point(0, 0)
        ImagenEncabezado.Name = "ImagenEncabezado"
        ' The header is as wide as the whole form and 19 pixels high. Together with its Left and
        ' Right anchors, it stays full width when the form is resized.
        ImagenEncabezado.Size = New System.Drawing.Size(Me.Size.Width, 19)
        ImagenEncabezado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        ImagenEncabezado.TabStop = False

        btnMaximizar1.Image = CType(resources.GetObject("btnMaximizar1.Image"), System.Drawing.Image)
        btnMaximizar1.Name = "btnMaximizar1"
        btnMinimizar.Image = CType(resources.GetObject("btnMinimizar.Image"), System.Drawing.Image)
        btnMinimizar.Name = "btnMinimizar"
        btnMaximizar2.Image = CType(resources.GetObject("btnMaximizar2.Image"), System.Drawing.Image)
        btnMaximizar2.Name = "btnMaximizar2"
        btnMaximizar2.Visible = False

        btnCerrar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        btnCerrar.Image = CType(resources.GetObject("btnCerrar.Image"), System.Drawing.Image)
        ' The close image sits in the last 20 pixels of the header, so on a 400-pixel-wide form it
        ' starts at x = 380. cmdCerrar is placed at the same spot further down.
        btnCerrar.Location = New System.Drawing.Point(Me.Size.Width - 20, 0)
        btnCerrar.Name = "btnCerrar"
        btnCerrar.Size = New System.Drawing.Size(20, 19)
        btnCerrar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        btnCerrar.TabStop = False

        PanBtn.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        ' The button panel is one pixel narrower than the close image, so on a 400-pixel-wide form
        ' it starts at x = 381. Its Top and Right anchor keeps it in the corner.
        PanBtn.Location = New System.Drawing.Point(Me.Size.Width - 19, 0)
        PanBtn.Name = "PanBtn"
        PanBtn.Size = New System.Drawing.Size(19, 19)

        lblNombre.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblNombre.ForeColor = System.Drawing.Color.White
        lblNombre.Image = CType(resources.GetObject("lblNombre.Image"), System.Drawing.Image)
        lblNombre.Location = New System.Drawing.Point(20, 1)
        lblNombre.Name = "lblNombre"
        lblNombre.Size = New System.Drawing.Size(180, 16)
        lblNombre.Text = "ElriVo Revaluo"

        PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        PictureBox6.Location = New System.Drawing.Point(0, 0)
        PictureBox6.Name = "PictureBox6"
        PictureBox6.Size = New System.Drawing.Size(19, 19)
        PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage

        ' The three 2-pixel dark lines draw the left, right and bottom edges of the borderless
        ' window. The header covers the top edge. Each line is anchored to the two sides it spans,
        ' so it follows the form when it is resized.
        Linea1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom
        Linea1.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Linea1.Location = New System.Drawing.Point(0, 0)
        Linea1.Size = New System.Drawing.Size(2, Me.Size.Height)
        Linea2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Linea2.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Linea2.Location = New System.Drawing.Point(Me.Size.Width - 2, 0)
        Linea2.Size = New System.Drawing.Size(2, Me.Size.Height)
        Linea3.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Linea3.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        ' The bottom line sits 2 pixels above the form's lower edge, so on a 300-pixel-high form
        ' it starts at y = 298.
        Linea3.Location = New System.Drawing.Point(0, Me.Size.Height - 2)
        Linea3.Size = New System.Drawing.Size(Me.Size.Width, 2)

        ' These are the starting gradient colours. On a 400 by 300 form, the second selector sits
        ' at (387, 287): 13 pixels in from the corner, which leaves one pixel around its 12-pixel
        ' square.
        Me.TopLeftColor.Color = System.Drawing.Color.SteelBlue
        Me.TopLeftColor.Location = New System.Drawing.Point(0, 19)
        Me.TopLeftColor.Size = New System.Drawing.Size(12, 12)
        Me.TopLeftColor.TextDisplayed = False
        Me.BottomRightColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BottomRightColor.Color = System.Drawing.Color.PapayaWhip
        Me.BottomRightColor.Location = New System.Drawing.Point(Me.Size.Width - 13, Me.Size.Height - 13)
        Me.BottomRightColor.Size = New System.Drawing.Size(12, 12)
        Me.BottomRightColor.TextDisplayed = False

        Me.cmdCerrar.BackColor = System.Drawing.Color.Transparent
        Me.cmdCerrar.Location = New System.Drawing.Point(Me.Size.Width - 20, 0)
        Me.cmdCerrar.Size = New System.Drawing.Size(20, 19)
        Me.cmdCerrar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage

        Me.Controls.Add(Linea3)
        Me.Controls.Add(Linea2)
        Me.Controls.Add(Linea1)
        Me.Controls.Add(TopLeftColor)
        Me.Controls.Add(BottomRightColor)
        Me.Controls.Add(lblNombre)
        Me.Controls.Add(ImagenEncabezado)
        Me.Controls.Add(btnCerrar)
        ' With no system border, the header, the lines and the close image drawn above stand in
        ' for the window frame.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        PanBtn.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Muestra el mensaje en el WinPopup del formulario. "0" es "sin mensaje".
    ''' </summary>
    Sub Mensaje(ByVal mensaje_desplegar As String)
        ' The comparison is a plain string equality. Any other text, including an empty string, is
        ' still shown.
        If mensaje_desplegar = "0" Then Exit Sub
        WinPopup1.WinPopupTitulo = "ElriVo"
        WinPopup1.WinPopupMensaje = mensaje_desplegar
        WinPopup1.WinPopupAutoHide = True
        ' These settings are rewritten on every call, so each message uses the same title,
        ' auto-hide and fade settings.
        WinPopup1.WinPopupGosthSpeed = 25
        WinPopup1.WinPopupAutoShow = True
        WinPopup1.WinPopupGosth = True
    End Sub

    ''' <summary>La fecha de hoy como dd/mm/aaaa, con barras fijas.</summary>
    Private Function funFecha() As String
        ' The parts are joined with literal slashes rather than a date pattern, so the separator
        ' does not depend on the culture's date separator. Day and month are zero-padded, so the
        ' result is always ten characters long.
        funFecha = Format(Now, "dd")
        funFecha = funFecha & "/" & Format(Now, "MM")
        funFecha = funFecha & "/" & Format(Now, "yyyy")
    End Function

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The base class is never called, so the gradient replaces the normal background fill
        ' entirely.
        Dim b As Brush
        Try
            ' The brush spans the whole client area, from TopLeftColor at the top-left corner to
            ' BottomRightColor at the bottom-right. LinearGradientBrush throws for a rectangle
            ' with zero width or height, as when the window is minimized. The empty Catch then
            ' swallows the exception and nothing is painted.
            b = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(b, Me.ClientRectangle)
        Catch
        Finally
            ' The brush is disposed whether or not painting succeeded, so no GDI+ brush is left
            ' behind on each repaint.
            If Not b Is Nothing Then b.Dispose()
        End Try
    End Sub

    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        ' Refresh repaints at once through OnPaintBackground, so the new gradient appears as soon
        ' as either selector changes.
        Me.Refresh()
        ' Color.Name gives the known-colour name, for example "SteelBlue", for a named colour. For
        ' a custom colour it gives the ARGB value as hex digits. These strings are what gets
        ' stored in Color1 and Color2.
        Color1 = TopLeftColor.Color.Name.ToString()
        Color2 = BottomRightColor.Color.Name.ToString()
    End Sub

    ''' <summary>
    ''' Letra y color de la configuracion para los controles de primer nivel, y Esc para cerrar.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)
        Dim elItem As Control
        Dim Tamano1, Tamano2, Tamano3 As Single
        Tamano1 = CDbl(TAMANO1) + 0.25
        Tamano2 = CDbl(TAMANO2) + 0.25
        Tamano3 = CDbl(TAMANO3) + 0.25
        ' Only the direct children of elControl are visited. Controls nested inside a GroupBox or
        ' a panel get neither the Esc handler nor the font and colour.
        For Each elItem In elControl.Controls
            ' Every child gets the Esc handler, whatever its type. A control that is passed twice
            ' gets the handler twice, so Close runs twice for a single Esc.
            AddHandler elItem.KeyPress, AddressOf Salir
            ' The match is on the exact runtime type name. A subclass with another name, such as a
            ' FlatCheckBox, matches none of these tests and keeps its own font and colour.
            If elItem.GetType.Name = "TextBox" Or elItem.GetType.Name = "RadioButton" Or elItem.GetType.Name = "TxtConta" Or elItem.GetType.Name = "ComboBox" Then
                elItem.Font = New System.Drawing.Font("Microsoft Sans Serif", Tamano1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                elItem.ForeColor = Drawing.Color.FromArgb(sentFuncion.ColorRed(CONCOLOR1), sentFuncion.ColorGreen(CONCOLOR1), sentFuncion.ColorBlue(CONCOLOR1))
            End If
            If elItem.GetType.Name = "Label" Or elItem.GetType.Name = "GroupBox" Then
                elItem.Font = New System.Drawing.Font("Microsoft Sans Serif", Tamano2, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                elItem.ForeColor = Drawing.Color.FromArgb(sentFuncion.ColorRed(CONCOLOR2), sentFuncion.ColorGreen(CONCOLOR2), sentFuncion.ColorBlue(CONCOLOR2))
            End If
            If elItem.GetType.Name = "CheckBox" Then
                elItem.Font = New System.Drawing.Font("Microsoft Sans Serif", Tamano1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                elItem.ForeColor = Drawing.Color.FromArgb(sentFuncion.ColorRed(CONCOLOR4), sentFuncion.ColorGreen(CONCOLOR4), sentFuncion.ColorBlue(CONCOLOR4))
            End If
            If elItem.GetType.Name = "Button" Then
                elItem.Font = New System.Drawing.Font("Microsoft Sans Serif", Tamano3, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                elItem.ForeColor = Drawing.Color.FromArgb(sentFuncion.ColorRed(CONCOLOR3), sentFuncion.ColorGreen(CONCOLOR3), sentFuncion.ColorBlue(CONCOLOR3))
            End If
        Next
    End Sub

    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Character 27 is Esc. The handler is attached only to child controls, so the key is
        ' caught while one of them has the focus.
        If Asc(e.KeyChar) = 27 Then Me.Close()
    End Sub

    ''' <summary>
    ''' Muestra en un visor nuevo, maximizado, el informe Crystal con los datos que armo TalnoTec.
    ''' Los tres informes reciben lo mismo: esquema, empresa, sucursal, fechas, decimales, rangos de
    ''' centro de costo y sucursal, coeficiente y las opciones de depreciacion y de activos del periodo.
    ''' </summary>
    Private Sub MostrarInforme(ByVal datos As DataSet)
        Dim reporte As New ReportDocument
        reporte.SetDataSource(datos)
        ' Each call creates a new viewer window and overwrites the frm reference. Earlier report
        ' windows stay open on their own.
        frm = New VerInformes
        ' The group tree is hidden, so the viewer shows only the report pages.
        frm.CrystalReportViewer1.DisplayGroupTree = False
        frm.CrystalReportViewer1.ReportSource = reporte
        frm.WindowState = FormWindowState.Maximized
        frm.Show()
    End Sub

    ''' <summary>Hoja de trabajo del revaluo (formato nuevo).</summary>
    Sub InformeHojaTrabajo2()
        ' The decimal count is read again from CANDECIMALESIMPORTE before every report. fecini and
        ' fecfin are used exactly as they were last stored, so they must already be set before
        ' this runs.
        candecimales = CANDECIMALESIMPORTE
        ' The combo SelectedValue values are passed as they are. A combo with no selection sends
        ' Nothing, and TxtMoneda3.Text is sent even when cargacoeficiente is False.
        MostrarInforme(talnoTec.InfHojaTrabajoUltima_2(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, fecini, fecfin, candecimales, _
                                                       ComboDCC.SelectedValue, ComboHCC.SelectedValue, ComboDS.SelectedValue, ComboHS.SelectedValue, _
                                                       cargacoeficiente, TxtMoneda3.Text, FlatCheckBox3.Checked, FlatCheckBox4.Checked))
    End Sub

    ''' <summary>Hoja de trabajo del revaluo, formato 2024.</summary>
    Sub InformeHojaTrabajo3()
        ' This takes the same arguments in the same order as InformeHojaTrabajo2. Only the
        ' talnoTec method that builds the DataSet differs.
        candecimales = CANDECIMALESIMPORTE
        MostrarInforme(talnoTec.InfHojaTrabajo_2024(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, fecini, fecfin, candecimales, _
                                                    ComboDCC.SelectedValue, ComboHCC.SelectedValue, ComboDS.SelectedValue, ComboHS.SelectedValue, _
                                                    cargacoeficiente, TxtMoneda3.Text, FlatCheckBox3.Checked, FlatCheckBox4.Checked))
    End Sub

    ''' <summary>Revaluo impositivo del ejercicio.</summary>
    Sub InformeRevaluoImpositivo()
        ' This uses the same argument list again, built through InfRevaluoImpositivo_2024. A
        ' change to the parameters must be made in all three report methods.
        candecimales = CANDECIMALESIMPORTE
        ' This is the last of the three reports. Like the others, it goes through MostrarInforme,
        ' which opens its own maximized viewer.
        MostrarInforme(talnoTec.InfRevaluoImpositivo_2024(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, fecini, fecfin, candecimales, _
                                                          ComboDCC.SelectedValue, ComboHCC.SelectedValue, ComboDS.SelectedValue, ComboHS.SelectedValue, _
                                                          cargacoeficiente, TxtMoneda3.Text, FlatCheckBox3.Checked, FlatCheckBox4.Checked))
    End Sub

End Class
End Namespace
