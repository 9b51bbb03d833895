' Maintains the commission history periods (a from date, an optional to date and a percentage) of
' the current company (EmpCodigo) through SentHistoricoComisiones. On load it styles the child
' controls, builds the in-memory grid table, reads the gradient colours from ElriVo.xml and loads
' the list of codes. To fill the grid, each fetched row is pushed into the edit controls and then
' copied from them into dtSalarios. Clicking a grid row copies it back into the controls through
' the field linea. Saving checks the dates, inserts when TextBox1 holds no code and modifies
' otherwise, then reloads the grid; closing writes the colours back to the file.
Imports System.Drawing.Text.PrivateFontCollection
Imports System.Drawing.FontFamily

Namespace Contabilidad
Public Class HistoricoComisiones

    ''' <summary>
    ''' Every lookup, insert, modify and delete on the commission history goes through this object.
    ''' </summary>
    Private SentHistoricoComisiones As New SentHistoricoComisiones.HistoricoComisiones
    ''' <summary>
    ''' VerificarDatos reloads dtCodigo only while this is True and then sets it to False;
    ''' FlatCheckBox2_CheckedChanged sets it back to True to force a reload.
    ''' </summary>
    Private CargarDatos As Boolean = True
    ''' <summary>
    ''' Holds the company's codes and is the source whose BindingContext position the navigation
    ''' methods move; Texto and VerificarDatos replace the instance.
    ''' </summary>
    Private dtCodigo As New DataTable()
    ''' <summary>
    ''' Backs the grid. The table name "dtSalarios" must equal the MappingName set in
    ''' MakeStyleSalarios, or the column styles are not applied.
    ''' </summary>
    Private dtSalarios As DataTable
    Private dtDescripcion As DataTable
    ''' <summary>
    ''' Colour names are assigned only in ColorChanged; _Closing writes them to the settings file.
    ''' </summary>
    Dim Color1 As String
    Dim Color2 As String

    ''' <summary>
    ''' Set to 2 when a grid row is clicked, and back to 0 by MakeDatasetSalarios and after a delete
    ''' attempt.
    ''' </summary>
    Private estadoDetalle As Integer
    ''' <summary>
    ''' Index of the grid row last clicked. CargarLineaSalarios reads that row of dtSalarios, and
    ''' EliminarSalarios acts only while it is 0 or more.
    ''' </summary>
    Private linea As Integer
    ''' <summary>
    ''' newRow1 and i are scratch state for MakeDatasetSalarios; i ends up holding the 1-based LIN
    ''' of the row just added.
    ''' </summary>
    Private newRow1 As System.Data.DataRow
    Private i As Integer
    ''' <summary>
    ''' Set by a right click on cmdReporte: 1 when the answer is "2", otherwise 0.
    ''' </summary>
    Private tipo As Integer
    Private adicional As Integer
    Private canDecimales As Integer
#Region " Windows Form Designer generated code "


    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent()

    End Sub
#End Region
    ''' <summary>
    ''' Color.Name is kept because _Closing writes it to the settings file and Configuraciones reads
    ''' it back with ColorDesdeNombre.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        ' The refresh repaints the background through OnPaintBackground with the new colours.
        Me.Refresh()
        'cambiare los colores por clases
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub
    ''' <summary>
    ''' Paints a diagonal gradient from TopLeftColor to BottomRightColor over the client area.
    ''' Exceptions are swallowed so painting never fails; for example, LinearGradientBrush throws on
    ''' a zero-width rectangle, which the client area can be while the form is minimised.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim Gradiente As Brush
        Try
            Gradiente = New Drawing2D.LinearGradientBrush(ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(Gradiente, ClientRectangle)

        Catch
        Finally
            ' Gradiente is still Nothing when the brush constructor threw, hence the check before
            ' Dispose.
            If Not Gradiente Is Nothing Then Gradiente.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' A refresh makes the gradient fill the new size, and the grid style is rebuilt.
    ''' </summary>
    Private Sub _Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
        MakeStyleSalarios()
    End Sub
    ''' <summary>
    ''' Reads the background colours from ElriVo.xml beside the assembly. Keys are the form Name
    ''' plus Color1 or Color2, searched among add nodes under configuration/Usuario. A missing key
    ''' keeps the designer colours; a missing file makes Load throw.
    ''' </summary>
    Private Sub Configuraciones()

        ' The settings file is looked for in the folder of the running assembly, not in the
        ' current directory.
        Dim _rutaPrograma As String = System.Reflection.Assembly.GetExecutingAssembly().Location
        Dim _directorioPrincipal As String = _rutaPrograma
        _directorioPrincipal = System.IO.Path.GetDirectoryName(_rutaPrograma)

        Dim ArchivoAppConfig As System.IO.FileInfo = New System.IO.FileInfo(_directorioPrincipal & "\ElriVo.xml")
        Dim xmlConfigNet As New System.Xml.XmlDocument()
        xmlConfigNet.Load(ArchivoAppConfig.FullName)

        ' Si tiene settings
        For Each nodo As System.Xml.XmlNode In xmlConfigNet("configuration")("Usuario")
            ' Only add elements are considered; other nodes under Usuario are skipped.
            If nodo.Name = "add" Then
                ' The key is the form's Name plus a suffix: for a form named HistoricoComisiones
                ' the key is HistoricoComisionesColor1.
                If nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    Me.TopLeftColor.Color = ColorDesdeNombre(nodo.Attributes.GetNamedItem("value").Value.ToString())
                End If
                If (nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2") Then
                    Me.BottomRightColor.Color = ColorDesdeNombre(nodo.Attributes.GetNamedItem("value").Value.ToString())
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Only updates keys that already exist in the file; a missing key is not added, so that colour
    ''' is not remembered. Save then rewrites the whole file. A missing file makes Load throw while
    ''' the form is closing.
    ''' </summary>
    Private Sub _Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Dim _rutaPrograma As String = System.Reflection.Assembly.GetExecutingAssembly().Location
        Dim _directorioPrincipal As String = _rutaPrograma
        _directorioPrincipal = System.IO.Path.GetDirectoryName(_rutaPrograma)
        Dim ArchivoAppConfig As System.IO.FileInfo = New System.IO.FileInfo(_directorioPrincipal & "\ElriVo.xml")
        Dim xmlConfigNet As New System.Xml.XmlDocument()
        xmlConfigNet.Load(ArchivoAppConfig.FullName)
        ' Si tiene settings
        For Each nodo As System.Xml.XmlNode In xmlConfigNet("configuration")("Usuario")
            If nodo.Name = "add" Then
                If nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    nodo.Attributes.GetNamedItem("value").Value = Color1
                End If
                If (nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2") Then
                    nodo.Attributes.GetNamedItem("value").Value = Color2
                End If

            End If
        Next
        xmlConfigNet.Save(ArchivoAppConfig.FullName)
    End Sub
    ''' <summary>
    ''' Escape (27) closes the form. Texto attaches this handler to the form and AsignarEventos to
    ''' each direct child.
    ''' </summary>
    Private Sub Salir(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 27 Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads dtCodigo once and binds the code at the current position. Clear empties the old table
    ''' before the reference is replaced by the new one.
    ''' </summary>
    Private Sub VerificarDatos()
        If (CargarDatos = True) Then
            dtCodigo.Rows.Clear()

            dtCodigo = SentHistoricoComisiones.DsRecorrerCodigo(EmpCodigo)

            AsignarDataBinds()

            CargarDatos = False
        End If
    End Sub
    ''' <summary>
    ''' dtSalarios must already exist, so Texto has to run before this, as it does in _Load.
    ''' </summary>
    Private Sub Limpiar()

        ' A Tag of 0 is the "loading" state that Eliminar tests with Val(TextBox1.Tag).
        TextBox1.Tag = 0  ' Limpia la sentencia de Borrar()
        TextBox1.Text = ""
        Me.Fecha1.ResetText()
        Me.Fecha2.ResetText()
        ' The percentage field takes its number of decimals from CANDECIMALESIMPORTE.
        Me.TxtMoneda3.TxtMonedaDecimales = CANDECIMALESIMPORTE
        ' dtsalarios
        dtSalarios.Rows.Clear()
        dgSalarios.DataSource = Nothing
        dgSalarios.TableStyles.Clear()

    End Sub

    ''' <summary>
    ''' Creates the empty tables and the grid table, then sets the captions. Escape is hooked on the
    ''' form itself here, because AsignarEventos covers only the children.
    ''' </summary>
    Private Sub Texto()

        dtCodigo = New DataTable("CODIGO")
        dtDescripcion = New DataTable("DESCRIPCION")

        MakeTableSalarios()
        Label1.Text = "Codigo"
        Label3.Text = "Vigencia Desde"
        Label4.Text = "Vigencia Hasta"
        cmdBuscar.Text = "&Buscar"

        AddHandler Me.KeyPress, AddressOf Salir ' Asigna el manejador de evento KeyPress
    End Sub
    ''' <summary>
    ''' Walks only the direct children of elControl, without recursing, so controls inside a
    ''' GroupBox get neither the Escape handler nor the styling. Types are matched by exact runtime
    ''' type name, so a derived control with another name is skipped. Each family gets a size from
    ''' Principal.TAMANO plus 0.25 points and a colour from Principal.CONCOLOR, which Funcion splits
    ''' into red, green and blue.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As System.Windows.Forms.Control)
        Dim fuente As New Funcion.Funcion


        ' Example: a TAMANO1 of "8" gives a font of 8.25 points.
        Dim FlatTamano1 As Single = CDbl(Principal.TAMANO1) + 0.25
        Dim FlatTamano2 As Single = CDbl(Principal.TAMANO2) + 0.25
        Dim FlatTamano3 As Single = CDbl(Principal.TAMANO3) + 0.25
        Dim FlatTamano4 As Single = CDbl(Principal.TAMANO4) + 0.25

        Dim c1 As System.Windows.Forms.Control
        For Each c1 In elControl.Controls
            AddHandler c1.KeyPress, AddressOf Salir ' Asigna el manejador de evento KeyPress
            If c1.GetType.Name = "TextBox" Or c1.GetType.Name = "RadioButton" Or c1.GetType.Name = "TxtConta" Or c1.GetType.Name = "ComboBox" Or c1.GetType.Name = "TxtMoneda" Or c1.GetType.Name = "DataGrid" Then
                c1.Font = New System.Drawing.Font("Microsoft Sans Serif", FlatTamano1, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                c1.ForeColor = System.Drawing.Color.FromArgb(fuente.ColorRed(Principal.CONCOLOR1), fuente.ColorGreen(Principal.CONCOLOR1), fuente.ColorBlue(Principal.CONCOLOR1))
            End If
            If c1.GetType.Name = "Label" Or c1.GetType.Name = "GroupBox" Then
                c1.Font = New System.Drawing.Font("Microsoft Sans Serif", FlatTamano2, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                c1.ForeColor = System.Drawing.Color.FromArgb(fuente.ColorRed(Principal.CONCOLOR2), fuente.ColorGreen(Principal.CONCOLOR2), fuente.ColorBlue(Principal.CONCOLOR2))
            End If
            If c1.GetType.Name = "CheckBox" Then
                c1.Font = New System.Drawing.Font("Microsoft Sans Serif", FlatTamano1, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                c1.ForeColor = System.Drawing.Color.FromArgb(fuente.ColorRed(Principal.CONCOLOR4), fuente.ColorGreen(Principal.CONCOLOR4), fuente.ColorBlue(Principal.CONCOLOR4))
            End If
            If c1.GetType.Name = "Button" Then
                c1.Font = New System.Drawing.Font("Microsoft Sans Serif", FlatTamano3, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                c1.ForeColor = System.Drawing.Color.FromArgb(fuente.ColorRed(Principal.CONCOLOR3), fuente.ColorGreen(Principal.CONCOLOR3), fuente.ColorBlue(Principal.CONCOLOR3))
            End If

        Next
    End Sub
    ''' <summary>
    ''' The order matters. The controls are styled first, Texto creates dtSalarios before Limpiar
    ''' clears it, and the colours are restored before VerificarDatos loads and binds the first
    ''' code.
    ''' </summary>
    Private Sub _Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Texto()
        Limpiar()
        Configuraciones()
        VerificarDatos()
        Fecha1.Focus()
    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Eliminar()

    End Sub

    Private Sub cmdPrimero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Primero()
    End Sub

    Private Sub cmdAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Anterior()
    End Sub

    Private Sub cmdSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Siguiente()
    End Sub

    Private Sub cmdUltimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Ultimo()
    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Buscar()
    End Sub

    Private Sub cmdReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReporte.Click
        infHistoricoSucursal()  ' Rotulos anchos
    End Sub
    ''' <summary>
    ''' Any answer other than "2" gives 0, including the empty string InputBox returns on Cancel.
    ''' </summary>
    Private Sub cmdReporte_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdReporte.MouseDown
        If e.Button = MouseButtons.Right Then
            Dim resp As String = InputBox("Ingrese el tipo de reporte" & vbCrLf & "1 De todos los Empleados" & vbCrLf & "2 Sólo de este Empleado")
            If resp = "2" Then tipo = 1 Else tipo = 0  ' Solo Codigo actual

        End If
    End Sub
    Private Sub Volcar2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Volcar2.Click

        AgregarSalarios()

    End Sub
    Private Sub Borrar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Borrar2.Click
        EliminarSalarios()
    End Sub
    ''' <summary>
    ''' Nothing happens when the grid is empty. The delete is attempted only when TextBox1.Tag is
    ''' not zero, and the edit controls are cleared at the end in every remaining case.
    ''' </summary>
    Private Sub Eliminar()

        If dtSalarios.Rows.Count = 0 Then Exit Sub

        'la funcion val(textbox1.tag)=sentencia ; si sentencia es eliminar
        If Val(TextBox1.Tag) <> 0 Then 'sentencia=0 ; es cargar
            Dim f As New frmMensaje
            f.lblMensaje.Text = "¿Está seguro de eliminar el/los registro/s ... Recuerde que son necesarios?"
            f.ShowDialog()
            'si la pregunta es correcta
            If f.DialogResult = System.Windows.Forms.DialogResult.Cancel Then

                'eliminare la primero y luego cargare todos los rows, si no se elimino no
                If (SentHistoricoComisiones.Eliminar((Fecha1.Tag), Val(TextBox1.Tag), Fecha1.FechaCadena, Fecha2.FechaCadena, UsuCodigo, EmpCodigo) = True) Then
                    CargarSalarios()
                Else
                End If
            End If
        End If
        AgregarNuevosSalarios()
    End Sub
    ''' <summary>
    ''' VerificarDatos runs first so that dtCodigo exists before its position is moved.
    ''' </summary>
    Private Sub Primero()

        VerificarDatos()
        BindingContext(dtCodigo).Position() = 0
        AsignarDataBinds()

    End Sub

    Private Sub Anterior()

        VerificarDatos()
        ' The CurrencyManager clamps its position, so stepping back from the first code stays at
        ' position 0.
        BindingContext(dtCodigo).Position() -= 1
        AsignarDataBinds()

    End Sub

    Private Sub Siguiente()

        VerificarDatos()
        BindingContext(dtCodigo).Position() += 1
        AsignarDataBinds()

    End Sub

    Private Sub Ultimo()

        VerificarDatos()
        ' With 5 codes, the last one is at position 4.
        BindingContext(dtCodigo).Position() = BindingContext(dtCodigo).Count - 1
        AsignarDataBinds()

    End Sub

    ''' <summary>
    ''' Opens the generic lookup on HISTORICOCOMISIONCOMPRAS. The chosen key comes back in
    ''' Campo_clave_tablas, and 0 means nothing was chosen.
    ''' </summary>
    Private Sub Buscar()
        MdBuscador.Buscar_Tabla("HISTORICOCOMISIONCOMPRAS", "FECHAVIGENCIADESDE", "CODHISTORICO", "FECHAVIGENCIADESDE", "Buscar Empleado", "", "", "", "PORCENTAJECOMISION", "PORCENTAJE", "", "", "", "", "", "", "")
        If Campo_clave_tablas <> 0 Then
            TextBox1.Text = Campo_clave_tablas
            AsignarDataBindsBuscar()
        End If

    End Sub
    Private Sub LimpiarDatabinds()

        Me.DataBindings.Clear()
        TextBox1.DataBindings.Clear()
        Me.Fecha1.DataBindings.Clear()
        Me.Fecha2.DataBindings.Clear()
        Me.TxtMoneda3.DataBindings.Clear()

    End Sub

    ''' <summary>
    ''' TextBox1 is bound to CODIGO just long enough to read the code at the current position; the
    ''' bindings are then cleared, so later typing in TextBox1 is not written back into dtCodigo.
    ''' CargarSalarios reads the code from TextBox1, so it must run while that value is present.
    ''' </summary>
    Private Sub AsignarDataBinds()

        LimpiarDatabinds()

        TextBox1.DataBindings.Add(New Binding("text", dtCodigo, "CODIGO"))
        ' aqui va el codigo y fecha Vigencia para luego traer los datos del dataset u no datarow

        dtDescripcion.Rows.Clear()
        dtDescripcion = SentHistoricoComisiones.DsRecorrerHistoricoSucursal(Val(TextBox1.Text), EmpCodigo)

        CargarSalarios()
        LimpiarDatabinds()

    End Sub

    Private Sub AsignarDataBindsBuscar()
        ubicarRegistro()
    End Sub

    ''' <summary>
    ''' Searches dtCodigo row by row for the code in TextBox1, then selects the grid row with the
    ''' same index. Example: a match in the third row leaves i at 3 and selects grid row 2, column
    ''' 1.
    ''' </summary>
    Private Sub ubicarRegistro()

        Dim estado As Integer = 0
        Dim index, i As Integer


        Dim aux As String

        If dtCodigo.Rows.Count > 0 Then
            Dim total As Integer = dtCodigo.Rows.Count


            For i = 1 To total
                aux = dtCodigo.Rows(i - 1)("CODIGO")
                ' VB converts aux to a number so that it can be compared with the Double returned
                ' by Val.
                If aux = (Val(TextBox1.Text)) Then
                    estado = 1
                    Exit For

                End If
            Next
        End If

        If (estado = 0) Then
            MsgBox("Dato Inexistente")
        Else
            ' Exit For leaves i at the 1-based index of the match.
            index = i
            Dim celda As New DataGridCell(index - 1, 1)
            dgSalarios.Select(index - 1)
            dgSalarios.CurrentCell = celda
        End If

    End Sub

    ''' <summary>
    ''' Characters missing from StringCadena are swallowed. Enter moves to Fecha1 and '*' (42) opens
    ''' the lookup; both must be in StringCadena to reach these checks.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' InStr returns 0 when the character is not in StringCadena, which marks the key to be
        ' swallowed below.
        If InStr(StringCadena, Chr(KeyAscii), CompareMethod.Binary) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                Fecha1.Focus()
            End If
            If KeyAscii = 42 Then
                Buscar()
                KeyAscii = 0
            End If
        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to Fecha2 and '*' shows the control's own message. These keys are not filtered
    ''' here.
    ''' </summary>
    Private Sub Fecha1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            Fecha2.Focus()
        End If
        If KeyAscii = 42 Then
            Mensaje(Fecha1.Mensaje)
        End If
    End Sub

    Private Sub Fecha2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            Me.TxtMoneda3.Focus()
        End If
        If KeyAscii = 42 Then
            Mensaje(Fecha2.Mensaje)
        End If
    End Sub

    ''' <summary>
    ''' Enter saves the row, as it does in TxtMoneda3.
    ''' </summary>
    Private Sub FlatCheckBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(KeyAscii), CompareMethod.Binary) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                AgregarSalarios()
            End If
        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtMoneda2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(KeyAscii), CompareMethod.Binary) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
            End If
        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The arrow keys are swallowed in the code box, unlike the date and percentage fields, which
    ''' cycle focus with them.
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
    ''' Up and Down cycle through Fecha1, Fecha2 and TxtMoneda3 in a loop; Up from Fecha1 wraps
    ''' round to TxtMoneda3.
    ''' </summary>
    Private Sub Fecha1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up

                Me.TxtMoneda3.Focus()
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

                Me.TxtMoneda3.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' On leaving a date field, its own message is shown in the popup.
    ''' </summary>
    Private Sub Fecha1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fecha1.Validated
        Mensaje(Fecha1.Mensaje)
    End Sub
    Private Sub Fecha2_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fecha2.Validated
        Mensaje(Fecha2.Mensaje)
    End Sub

    Private Sub infHistoricoSucursal()

    End Sub

    ''' <summary>
    ''' The rows for the code in TextBox1 are fetched first, because AgregarNuevosSalarios clears
    ''' TextBox1 straight afterwards. Each row is written into the edit controls and then read back
    ''' by MakeDatasetSalarios, so the dates are stored in their FechaCadena form. After the grid is
    ''' bound, the controls are cleared again.
    ''' </summary>
    Private Sub CargarSalarios()
        Dim dt As New DataTable()
        Dim i As Int32

        dt = SentHistoricoComisiones.DsRecorrerHistoricoSucursal(Val(TextBox1.Text), EmpCodigo)
        AgregarNuevosSalarios()
        dtSalarios.Rows.Clear()
        Try
            For i = 0 To dt.Rows.Count - 1
                TextBox1.Text = dt.Rows(i)("CODIGO")
                Fecha1.Text = dt.Rows(i)("FECHAVIGENCIADESDE")
                Fecha2.Text = dt.Rows(i)("FECHAVIGENCIAHASTA")
                TxtMoneda3.Text = dt.Rows(i)("PORCENTAJECOMISION")
                MakeDatasetSalarios()
                AgregarNuevosSalarios()
            Next
        Catch ex As Exception
            ' The first failure stops the loop; Finally still binds whatever rows were added
            ' before it.
            MsgBox(ex.ToString)
        Finally
            dt.Dispose()
            MakeStyleSalarios()
            ' An empty result detaches the grid instead of showing an empty table.
            If (dtSalarios.Rows.Count <> 0) Then
                Me.dgSalarios.DataSource = dtSalarios
                Dim UltimoRegistro As Int32 = dtSalarios.Rows.Count() - 1
                ' Example: with 3 rows, the current cell becomes row 2, column 0.
                Dim celda As New DataGridCell(UltimoRegistro, 0)
                dgSalarios.CurrentCell = celda
            Else
                dgSalarios.TableStyles.Clear()
                dgSalarios.DataSource = Nothing
            End If
            '---

            Me.AgregarNuevosSalarios()
        End Try

    End Sub

    ''' <summary>
    ''' LIN and CODIGO are Long, the dates are strings and the percentage is Decimal, so the text
    ''' assigned to it must convert to a number.
    ''' </summary>
    Private Sub MakeTableSalarios()

        Me.dtSalarios = New DataTable("dtSalarios")

        dtSalarios.Clear()

        Dim lin As DataColumn = New DataColumn("LIN", GetType(Long))
        Dim cod As DataColumn = New DataColumn("CODIGO", GetType(Long))
        Dim FechaDesde As DataColumn = New DataColumn("FECHAVIGENCIADESDE", GetType(String))
        Dim FechaHasta As DataColumn = New DataColumn("FECHAVIGENCIAHASTA", GetType(String))
        Dim porcenta As DataColumn = New DataColumn("PORCENTAJECOMISION", GetType(Decimal))

        dtSalarios.Columns.Add(lin)
        dtSalarios.Columns.Add(cod)
        dtSalarios.Columns.Add(FechaDesde)
        dtSalarios.Columns.Add(FechaHasta)
        dtSalarios.Columns.Add(porcenta)

    End Sub
    ''' <summary>
    ''' Appends a row with LIN equal to the current count plus 1, for example LIN 3 at index 2 when
    ''' two rows exist, then fills it from the edit controls. It also resets linea to 0.
    ''' </summary>
    Private Sub MakeDatasetSalarios()

        linea = 0
        estadoDetalle = 0
        i = dtSalarios.Rows.Count + 1
        newRow1 = dtSalarios.NewRow()
        newRow1("LIN") = i
        dtSalarios.Rows.Add(newRow1)

        dtSalarios.Rows(i - 1)("CODIGO") = TextBox1.Text
        dtSalarios.Rows(i - 1)("FECHAVIGENCIADESDE") = Fecha1.FechaCadena
        dtSalarios.Rows(i - 1)("FECHAVIGENCIAHASTA") = Fecha2.FechaCadena
        dtSalarios.Rows(i - 1)("PORCENTAJECOMISION") = TxtMoneda3.Text
    End Sub

    ''' <summary>
    ''' Builds a new style on every call. Clearing before Add is needed because the style collection
    ''' rejects a second style with the same MappingName. LIN and CODIGO are not shown, because the
    ''' style lists only these three columns.
    ''' </summary>
    Private Sub MakeStyleSalarios()
        '---
        Dim Salarios As New DataGridTableStyle
        Salarios.MappingName = "dtSalarios"
        Salarios.AlternatingBackColor = Color.LightGray
        Salarios.AllowSorting = False
        Salarios.ReadOnly = True
        '---

        '---
        Dim FechaDesde As New DataGridTextBoxColumn
        FechaDesde.MappingName = "FECHAVIGENCIADESDE"
        FechaDesde.HeaderText = "DESDE"
        FechaDesde.Width = 100
        Salarios.GridColumnStyles.Add(FechaDesde)
        '---

        '---
        Dim FechaHasta As New DataGridTextBoxColumn
        FechaHasta.MappingName = "FECHAVIGENCIAHASTA"
        FechaHasta.HeaderText = "HASTA"
        FechaHasta.Width = 100
        Salarios.GridColumnStyles.Add(FechaHasta)
        '---

        '---
        Dim porcentaje As New DataGridTextBoxColumn
        porcentaje.MappingName = "PORCENTAJECOMISION"
        porcentaje.HeaderText = "PORCENTAJE"
        porcentaje.Width = 115
        Salarios.GridColumnStyles.Add(porcentaje)
        '---

        '---
        Salarios.SelectionBackColor = Color.PaleGreen
        dgSalarios.ReadOnly = True

        dgSalarios.TableStyles.Clear()
        dgSalarios.TableStyles.Add(Salarios)
        '---

    End Sub

    ''' <summary>
    ''' Checks run in this order: a from date is required; when both dates are present the to date
    ''' must not be earlier; a percentage is required. An empty to date passes.
    ''' </summary>
    Private Sub AgregarSalarios()
        'codigo,fechavigenciadesde,fechavigenciahasta,porcentaje

        If (Fecha1.FechaCadena = "") Then
            Mensaje("Ingrese una Fecha de Vigencia")
            Fecha1.Focus()
            Exit Sub
        End If
        'realizaremos esta validacion si estamos creando un registro o modificando 
        If (Fecha1.FechaCadena <> "" And Fecha2.FechaCadena <> "") Then

            ' Equal dates pass; only a to date earlier than the from date is rejected.
            If (Fecha2.FechaDate < Fecha1.FechaDate) Then
                Mensaje("La fecha debe ser mayor")
                Fecha2.Focus()
                Exit Sub
            End If

        End If
        If (TxtMoneda3.Text = "") Then
            Mensaje("Ingrese un Porcentaje")
            TxtMoneda3.Focus()
            Exit Sub
        End If

        'verificar clave primaria para luego no hacer la consulta en el proc de adecuacion actualizar
        If (Val(TextBox1.Text) = 0) Then
            ' The text appended after EmpCodigo adds an equal to-date condition, with apostrophes
            ' doubled; a count above 0 is reported as an identical period.
            If (funcion.Validar_Tabla("CODHISTORICO", "HISTORICOCOMISIONCOMPRAS", "FECHAVIGENCIADESDE", Me.Fecha1.Text.Trim, EmpCodigo & " AND FECHAVIGENCIAHASTA =  '" & Me.Fecha2.Text.Trim.Replace("'", "''") & "' ") > 0) Then
                Mensaje("Ya existe un periodo igual al ingresado!!!")
                Me.Fecha1.Focus()
                Exit Sub
            End If
            '---    crear codigo suc y aun si lo hace guardar() response activada si solo si es codigo suc
            If (funcion.Validar_Tabla("CODHISTORICO", "HISTORICOCOMISIONCOMPRAS", "FECHAVIGENCIADESDE", Me.Fecha1.Text.Trim, EmpCodigo & " OR (FECHAVIGENCIADESDE <=  '" & Me.Fecha1.Text.Trim.Replace("'", "''") & "' AND FECHAVIGENCIAHASTA >=  '" & Me.Fecha1.Text.Trim.Replace("'", "''") & "' ) OR (FECHAVIGENCIADESDE <=  '" & Me.Fecha2.Text.Trim.Replace("'", "''") & "' AND FECHAVIGENCIAHASTA >=  '" & Me.Fecha2.Text.Trim.Replace("'", "''") & "' ) ") > 0) Then
                Mensaje("Ya existe un periodo que le contiene al ingresado!!!")
                Me.Fecha1.Focus()
                Exit Sub
            End If

            ' On failure, Exit Sub leaves the controls filled so the user can try again.
            If (SentHistoricoComisiones.Insertar(Val(TextBox1.Text), UsuCodigo, EmpCodigo, Fecha1.FechaCadena, Fecha2.FechaCadena, TxtMoneda3.Text) = True) Then
                Mensaje("Registro guardado correctamente")
            Else
                Mensaje("El registro no se ha guardado")
                Exit Sub
            End If
        Else 'crear una busqueda de fechas iguales(con el codigo diff) en la cabecera y un valida ci existe alguna fecha entre las 2 ; entonces aviso

            ' For an edit, the identical-period check excludes the record's own CODHISTORICO, so
            ' saving the same dates again passes.
            If (funcion.Validar_Tabla("CODHISTORICO", "HISTORICOCOMISIONCOMPRAS", "FECHAVIGENCIADESDE", Me.Fecha1.Text.Trim, EmpCodigo & " AND FECHAVIGENCIAHASTA =  '" & Me.Fecha2.Text.Trim.Replace("'", "''") & "' AND CODHISTORICO <>  " & Val(TextBox1.Text.Trim()) & " ") > 0) Then
                Mensaje("Ya existe un periodo igual al ingresado!!!")
                Me.Fecha1.Focus()
                Exit Sub
            End If


            If (SentHistoricoComisiones.Modificar(Val(TextBox1.Text), UsuCodigo, EmpCodigo, Fecha1.FechaCadena, Fecha2.FechaCadena, TxtMoneda3.Text) = True) Then
                Mensaje("Registro Modificado")
            Else
                Mensaje("Registro No se Modifico")
                Exit Sub
            End If

        End If
        ' After clearing, CargarSalarios fetches with Val("") = 0 as the code.
        AgregarNuevosSalarios() '--- Limpiar campos(textbox)

        CargarSalarios()
        Fecha1.Focus()

    End Sub

    Private Sub AgregarNuevosSalarios()
        Me.Fecha1.ResetText()
        Me.Fecha2.ResetText()
        TextBox1.Text = ""
        TxtMoneda3.Text = ""
        Fecha1.Focus()

    End Sub

    ''' <summary>
    ''' Fills the edit controls from the row at linea. TextBox1 receives the code, so the next save
    ''' takes the Modificar branch.
    ''' </summary>
    Private Sub CargarLineaSalarios()

        TextBox1.Text = dtSalarios.Rows(linea)("CODIGO")
        Fecha1.Text = dtSalarios.Rows(linea)("FECHAVIGENCIADESDE")
        Fecha2.Text = dtSalarios.Rows(linea)("FECHAVIGENCIAHASTA")
        TxtMoneda3.Text = dtSalarios.Rows(linea)("PORCENTAJECOMISION")
        TxtMoneda3.TextoSQL(TxtMoneda3.Text)

    End Sub

    ''' <summary>
    ''' Every user message in the form goes through this popup, titled ElriVo, which hides itself.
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
    ''' When no code is loaded, it only clears the grid selection and returns focus. Otherwise it
    ''' asks for confirmation; on Yes it deletes by the code, passed as both of the first two
    ''' arguments, then clears and reloads.
    ''' </summary>
    Private Sub EliminarSalarios()

        If linea >= 0 Then

            If Val(TextBox1.Text) = 0 Then
                Try
                    ' Any exception from UnSelect is ignored, so focus still returns to Fecha1.
                    dgSalarios.UnSelect(dgSalarios.CurrentRowIndex)
                Catch ex As Exception
                Finally
                    Fecha1.Focus()
                End Try
                Exit Sub


            End If


            Dim f As New frmMensaje
            f.lblMensaje.Text = "¿Está seguro de eliminar el registro ... Recuerde que es necesario?"
            f.ShowDialog()


            If f.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                Try

                    If (SentHistoricoComisiones.Eliminar(Val(TextBox1.Text), Val(TextBox1.Text), Fecha1.FechaCadena, Fecha2.FechaCadena, UsuCodigo, EmpCodigo) = True) Then
                        Me.AgregarNuevosSalarios()
                        CargarSalarios()
                        Mensaje("Registro Eliminado")

                    Else
                        Mensaje("Registro no fue Eliminado")
                    End If

                Catch ex As Exception
                    Mensaje(ex.Message)
                End Try
                estadoDetalle = 0
            Else
                dgSalarios.UnSelect(dgSalarios.CurrentRowIndex)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            f.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Hit-tests the click and loads that row into the editor. A click outside the rows gives Row
    ''' -1, which fails; the catch then restores the previous linea and shows the error.
    ''' </summary>
    Private Sub dgSalarios_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgSalarios.MouseUp
        Dim LineaPasada As Integer
        Try
            Dim dg As DataGrid = sender
            Dim hti As DataGrid.HitTestInfo = dg.HitTest(e.X, e.Y)
            LineaPasada = linea
            linea = hti.Row ' fijo a modificar

            dgSalarios.Select(hti.Row)
            estadoDetalle = 2

            CargarLineaSalarios()
        Catch ex As Exception
            linea = LineaPasada
            MsgBox(ex.ToString)
        Finally
            Fecha1.Focus()
        End Try
    End Sub


    ''' <summary>
    ''' Volcar1 and Volcar2 swap visibility on hover; only Volcar2 runs the save.
    ''' </summary>
    Private Sub Volcar1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Volcar1.MouseMove
        Volcar1.Visible = False
        Volcar2.Visible = True

    End Sub

    Private Sub Volcar2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Volcar2.MouseLeave
        Volcar1.Visible = True
        Volcar2.Visible = False
    End Sub

    ''' <summary>
    ''' Borrar1 and Borrar2 swap the same way; only Borrar2 runs the delete.
    ''' </summary>
    Private Sub Borrar1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Borrar1.MouseMove
        Borrar1.Visible = False
        Borrar2.Visible = True
    End Sub

    Private Sub Borrar2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Borrar2.MouseLeave
        Borrar1.Visible = True
        Borrar2.Visible = False
    End Sub

    ''' <summary>
    ''' Clears the form and forces VerificarDatos to reload the codes.
    ''' </summary>
    Private Sub FlatCheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Limpiar()
        CargarDatos = True
        VerificarDatos()
    End Sub

    ''' <summary>
    ''' The save also runs when Volcar2 gains focus, for example by Tab, not only when it is
    ''' clicked.
    ''' </summary>
    Private Sub Volcar2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Volcar2.GotFocus
        AgregarSalarios()

    End Sub

    Private Sub TxtMoneda3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Fecha2.Focus()
                e.Handled = True
            Case Keys.Down
                Fecha1.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Characters missing from StringCadena are swallowed, and Enter saves the row.
    ''' </summary>
    Private Sub TxtMoneda3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda3.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(KeyAscii), CompareMethod.Binary) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                AgregarSalarios()

            End If
        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub Volcar1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Volcar1.Click

    End Sub

    Private Sub TxtMoneda3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda3.TextChanged

    End Sub

    Private Sub Borrar1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Borrar1.Click

    End Sub

    Private Sub Fecha1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha1.TextChanged

    End Sub

    Private Sub TxtMoneda3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda3.Validated


    End Sub

    Private Sub dgSalarios_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles dgSalarios.Navigate

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender as Object, ByVal e as System.EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
End Namespace
