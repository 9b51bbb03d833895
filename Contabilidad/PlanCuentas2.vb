' Maintains the company's chart of accounts: it pages through accounts, creates, edits and deletes
' them along with a list of linked accounts from a second plan, and exports the whole plan to an
' XOR-encoded file. On load, SentPlanCuentas.DsRecorrerCodigo fills dtCodigo with account codes,
' and navigation moves the BindingContext position over that table. AsignarDataBinds then reads
' the current code, fetches that account into dtDescripcion, copies the fields into the controls
' and unbinds again, so between steps the controls hold plain values. cmdGrabar.Enabled marks edit
' mode, and its caption, "&Grabar" or "&Grabar Mod.", chooses insert or update. The linked
' accounts are edited in memory in dtDetalle and passed whole to Insertar2 or Modificar2; window
' state and gradient colours are read from and written back to an XML settings file.
Imports System.Drawing.Drawing2D
Imports System.Xml
Imports System.IO

Namespace Contabilidad
Public Class PlanCuentas2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Data access object for this form; each of its calls opens its own connection through
    ''' ser.Abrir and closes it in a Finally block, so no connection stays open between calls.
    ''' </summary>
    Dim SentPlanCuentas As New SentPlanCuentas.PlanCuentas
    ''' <summary>
    ''' When True, the next VerificarDatos reloads the code list. It is set after a save, cancel or
    ''' delete so that later navigation sees the changed list, and cleared once the reload has run.
    ''' </summary>
    Dim CargarDatos As Boolean = True
    ''' <summary>
    ''' Codes (CODPLANCUENTA) of the company's accounts, ordered by NUMPLANCUENTA; the position of
    ''' its BindingContext is the current record for the navigation buttons.
    ''' </summary>
    Dim dtCodigo As DataTable
    ''' <summary>
    ''' Holds the fields of the account being shown: one row if the code exists, none otherwise. It
    ''' is replaced by a fresh table on every bind.
    ''' </summary>
    Dim dtDescripcion As DataTable
    ''' <summary>
    ''' Colour names set only by ColorChanged and written to the settings file by _Closing.
    ''' </summary>
    Dim Color1 As String
    Dim Color2 As String
    Dim tipo As Integer
    ''' <summary>
    ''' 1 when RadioButton1 ("Si") is checked, otherwise 0; it is recomputed just before each call
    ''' to Insertar2, Modificar2 or Eliminar2.
    ''' </summary>
    Dim Asentable As Integer

    'COMPONENTES PARA EL DETALLE DE LA FORMA.
    Dim EstadoDetalle As Integer
    ''' <summary>
    ''' LIN value (1-based) of the grid line being edited; the row it refers to is
    ''' dtDetalle.Rows(Linea - 1).
    ''' </summary>
    Dim Linea As Integer
    ''' <summary>
    ''' In-memory list of linked accounts for the current account; MakeTableDetalle replaces it with
    ''' a new table, so the grid must be rebound afterwards.
    ''' </summary>
    Dim dtDetalle As New DataTable
    ''' <summary>
    ''' Loop counter shared by AgregarDetalle, EliminarDetalle and CargarDetalle, where it indexes
    ''' dtDetalle rows or holds the next LIN value.
    ''' </summary>
    Dim i As Integer
    Dim newRow1 As DataRow

#Region "Codigo Del color del formulario"

    ''' <summary>
    ''' Handles both colour pickers: the Refresh repaints the gradient through OnPaintBackground,
    ''' and the colour names are stored for saving on close. Color.Name gives a name such as "Red"
    ''' for a known colour and a hex ARGB string for a custom one.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles BottomRightColor.ColorChanged, TopLeftColor.ColorChanged

        '--------------------------------------------------------------------
        ' Redraws the form when anycolor has changed.
        '--------------------------------------------------------------------
        Me.Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Paints the whole client area with a diagonal gradient running from the top-left colour to
    ''' the bottom-right colour instead of the plain background. The empty Catch absorbs the
    ''' exception LinearGradientBrush raises for a zero-size rectangle, as happens while the form is
    ''' minimized.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)

        '--------------------------------------------------------------------
        ' Builds a LinearGradientBrush with selected colors and renders
        ' it in the client area.
        '--------------------------------------------------------------------
        Dim linearBrush As Brush
        Try
            linearBrush = New LinearGradientBrush(Me.ClientRectangle, _
                                                    TopLeftColor.Color, _
                                                    BottomRightColor.Color, _
                                                    LinearGradientMode.ForwardDiagonal)

            e.Graphics.FillRectangle(linearBrush, Me.ClientRectangle)
        Catch
        Finally
            'Need to free and dispose brush unmanaged resources
            If Not linearBrush Is Nothing Then
                linearBrush.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' A full Refresh on every resize recomputes the gradient for the new rectangle; otherwise only
    ''' newly exposed areas would repaint and the old and new gradients would not line up.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, _
                        ByVal e As System.EventArgs) _
                        Handles MyBase.Resize
        Me.Refresh()
    End Sub


#End Region

#Region "Codigo Para guardar las configuraciones"

    ''' <summary>
    ''' Reads ElriVo.xml from the folder of the executing assembly. Under configuration/Usuario,
    ''' the "add" entry keyed by the form name holds "1" for maximized, and the keys name &amp;
    ''' "Color1"/"Color2" hold colour names for ColorDesdeNombre.
    ''' </summary>
    Private Sub Configuraciones()

        ' The settings file is looked up next to the running assembly, and it must exist and
        ' contain configuration/Usuario, because XmlDocument.Load and the element lookups below
        ' raise exceptions otherwise.
        Dim Ruta As String = Reflection.Assembly.GetExecutingAssembly().Location
        Dim Directorio As String = Ruta
        Directorio = Path.GetDirectoryName(Ruta)
        Dim Miarchivo As New FileInfo(Directorio + "\ElriVo.xml")
        Dim xmldoc As New Xml.XmlDocument()
        xmldoc.Load(Miarchivo.FullName)
        Dim xmlnode As XmlNode
        ' Each "add" child is tested against three keys. For a form named F, the key "F" holds the
        ' window state, and the keys "FColor1" and "FColor2" hold the two gradient colours.
        For Each xmlnode In xmldoc("configuration")("Usuario")
            If xmlnode.Name = "add" Then
                If xmlnode.Attributes.GetNamedItem("key").Value = Me.Name.ToString Then
                    If xmlnode.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If xmlnode.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    TopLeftColor.Color = ColorDesdeNombre(xmlnode.Attributes.GetNamedItem("value").Value.ToString())
                End If
                If xmlnode.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2" Then
                    BottomRightColor.Color = ColorDesdeNombre(xmlnode.Attributes.GetNamedItem("value").Value.ToString())
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirrors Configuraciones in the other direction, writing the window state and colour names
    ''' into the matching entries. Only entries that already exist are updated; a key missing from
    ''' the file is not added, so that setting is not kept.
    ''' </summary>
    Private Sub _Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Dim Ruta As String = Reflection.Assembly.GetExecutingAssembly().Location
        Dim Directorio As String = Ruta
        Directorio = Path.GetDirectoryName(Ruta)
        Dim Miarchivo As New FileInfo(Directorio + "\ElriVo.xml")
        Dim xmldoc As New Xml.XmlDocument()
        xmldoc.Load(Miarchivo.FullName)
        Dim xmlnode As XmlNode
        For Each xmlnode In xmldoc("configuration")("Usuario")
            If xmlnode.Name = "add" Then
                If xmlnode.Attributes.GetNamedItem("key").Value = Me.Name.ToString Then
                    ' Maximized is stored as "1"; both Normal and Minimized are stored as "0".
                    If Me.WindowState = FormWindowState.Maximized Then
                        xmlnode.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        xmlnode.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If xmlnode.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    xmlnode.Attributes.GetNamedItem("value").Value = Color1
                End If
                If xmlnode.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2" Then
                    xmlnode.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next
        ' Saving rewrites the whole settings file, including the entries for other forms, which
        ' were loaded unchanged.
        xmldoc.Save(Miarchivo.FullName)
    End Sub
#End Region

    '5****************************funcion para salir con la tecla escape*****************************'
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Attached to the form's KeyPress by Texto; character code 27 is Escape, which closes the
        ' form and so runs _Closing.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then
            Me.Close()
        End If

    End Sub
    '***********************************************************************************************'

    'funcion habilitar botones
    Private Sub HabilitarBotones()
        ' Puts the form in browse mode, where navigation and the record actions are available and
        ' Grabar/Cancelar are off. Other handlers test cmdGrabar.Enabled to know whether an edit
        ' is in progress, so this method and DeshabilitarBotones define the mode.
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
        cmdArchivo.Enabled = True
    End Sub

    ' funcion deshabilitar botones
    Private Sub DeshabilitarBotones()
        ' Puts the form in edit mode, where only Grabar and Cancelar are usable, so the user
        ' cannot navigate away from an unsaved record.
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
        cmdArchivo.Enabled = False
    End Sub

    Private Sub VerificarDatos()
        ' Reloads the code list only when CargarDatos is set. The reference is replaced by a new
        ' table, and BindingContext gives a new table a manager at position 0, so after a reload
        ' AsignarDataBinds shows the first account in NUMPLANCUENTA order.
        If CargarDatos Then
            dtCodigo.Rows.Clear()
            dtCodigo = SentPlanCuentas.DsRecorrerCodigo(EmpCodigo)
            AsignarDataBinds()
            CargarDatos = False
        End If
    End Sub

    ''' <summary>
    ''' Resets the entry fields. A TxtConta1.Tag of 0 marks "no stored account", which Eliminar
    ''' checks before deleting. RadioButton1 is re-enabled because TxtConta1_Validated may have
    ''' disabled it.
    ''' </summary>
    Private Sub Limpiar()
        TxtConta1.Reset = True
        TxtConta1.Tag = 0
        TextBox1.Text = ""
        TextBox1.Tag = 0
        TextBox2.Text = ""
        TextBox3.Text = ""
        Label5.Text = ""
        RadioButton1.Checked = True
        RadioButton1.Enabled = True
    End Sub
    ' textos de la forma
    Private Sub Texto()
        ' Creates the tables that VerificarDatos and the detail methods use. Texto must therefore
        ' run before VerificarDatos in _Load, because dtCodigo is Nothing until this point.
        dtCodigo = New DataTable("CODIGO")
        dtDescripcion = New DataTable("DESCRIPCION")
        MakeTableDetalle()
        Label1.Text = "Código"
        Label2.Text = "Descripcion"
        Label3.Text = "Nivel"
        GroupBox1.Text = "Asentable"
        RadioButton1.Text = "Si"
        RadioButton2.Text = "No"

        cmdNuevo.Text = "&Nuevo"
        cmdModificar.Text = "&Modificar"
        cmdGrabar.Text = "&Grabar"
        cmdCancelar.Text = "&Cancelar"
        cmdEliminar.Text = "&Eliminar"
        cmdBuscar.Text = "&Buscar"
        cmdPrimero.Text = "&Primero"
        cmdAnterior.Text = "&Anterior"
        cmdSiguiente.Text = "&Siguiente"
        cmdUltimo.Text = "&Ultimo"

        Tool1.SetToolTip(cmdNuevo, "Crea un registro nuevo")
        Tool1.SetToolTip(cmdModificar, "Modifica un registro")
        Tool1.SetToolTip(cmdGrabar, "Graba los datos introducidos")
        Tool1.SetToolTip(cmdCancelar, "Cancela la acción actual")
        Tool1.SetToolTip(cmdEliminar, "Elimina un registro")
        Tool1.SetToolTip(cmdPrimero, "Se ubica en el primer registro")
        Tool1.SetToolTip(cmdAnterior, "Se ubica en el registro anterior al actual")
        Tool1.SetToolTip(cmdSiguiente, "Se ubica en el siguiente registro al actual")
        Tool1.SetToolTip(cmdUltimo, "Se ubica en el último registro")

        Tool1.SetToolTip(cmdBuscar, "Busca registros")
        ' Attached here rather than with Handles, so Salir runs only after Texto has been called.
        AddHandler KeyPress, AddressOf Salir
    End Sub

    ''' <summary>
    ''' The order matters: Texto builds the tables, Configuraciones restores the window and colours,
    ''' HabilitarBotones sets browse mode, and only then does VerificarDatos load and show the first
    ''' account.
    ''' </summary>
    Private Sub _Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Limpiar()
        AsignarEventos(Me)
        Texto()
        Configuraciones()
        Me.HabilitarBotones()
        Me.VerificarDatos()
    End Sub

    ' Botones del los smbolos del data navigator
    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Nuevo()
    End Sub
    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        Modificar()
    End Sub
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelar()
    End Sub
    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        Eliminar()
    End Sub
    Private Sub cmdPrimero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click
        Primero()
    End Sub
    Private Sub cmdAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        Anterior()
    End Sub
    Private Sub cmdSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
        Siguiente()
    End Sub
    Private Sub cmdUltimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click
        Ultimo()
    End Sub
    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Buscar()
    End Sub
    Private Sub cmdArchivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdArchivo.Click
        GenerarArchivo()
    End Sub
    ''' <summary>
    ''' Enters insert mode. The caption is still "&amp;Grabar", which Grabar and TxtConta1_Validated
    ''' read as insert. The detail grid is emptied and unbound so the new account starts with no
    ''' links.
    ''' </summary>
    Private Sub Nuevo()
        DeshabilitarBotones()
        Limpiar()
        TxtConta1.Focus()
        dtDetalle.Rows.Clear()
        dgDetalle.TableStyles.Clear()
        dgDetalle.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Enters update mode. The account number is locked, and TxtConta1.Tag keeps the CODPLANCUENTA
    ''' from the last bind, which Modificar2 uses as the key. The caption change is what makes
    ''' Grabar and Cancelar take their update branches.
    ''' </summary>
    Private Sub Modificar()
        TxtConta1.ReadOnly = True
        DeshabilitarBotones()

        cmdGrabar.Text = "&Grabar Mod."
        TextBox2.Focus()

    End Sub
    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first one that is missing. It then
    ''' checks the parent account and saves through Insertar2 or Modificar2, and on success goes
    ''' back to browse mode.
    ''' </summary>
    Private Sub Grabar()
        If TxtConta1.Cuenta = 0 Then
            Mensaje("Ingrese un código", Nothing)
            TxtConta1.Focus()

        ElseIf TextBox2.Text.Trim = "" Then
            Mensaje("Ingrese una descripción", Nothing)
            TextBox2.Focus()

        ElseIf TextBox3.Text.Trim = "" Then
            Mensaje("Ingrese el nivel", Nothing)
            TextBox3.Focus()

        Else

            If RadioButton1.Checked = True Then
                Asentable = 1
            Else
                Asentable = 0
            End If

            Dim Longitud As String
            Dim cuentamadre As String
            Dim codcuentamadre As Long
            Dim vAsentable As Long


            ' The parent number is the code without its last two characters; for example "1010203"
            ' (length 7) gives the parent "10102".
            Longitud = Len(TxtConta1.Cuenta)
            cuentamadre = TxtConta1.Cuenta.Substring(0, Longitud - 2)

            ' A nonzero result is taken as the parent's CODPLANCUENTA. A result of 0, as for a
            ' top-level code whose parent number does not exist, skips the parent check.
            codcuentamadre = funcion.Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", cuentamadre, EmpCodigo)

            If codcuentamadre <> 0 Then
                vAsentable = funcion.Validar_CuentaAsentable(codcuentamadre, EmpCodigo)
                ' Rule: a child account cannot be created under a parent marked as postable (value
                ' 1). The form stays in edit mode so the user can change the code.
                If vAsentable = 1 Then
                    MsgBox("La cuenta no se puede crear debido a que la cuenta madre esta marcada como Imputable", MsgBoxStyle.OkOnly, "Atencion")
                    TxtConta1.Focus()
                    Exit Sub
                End If
            End If
            ' Insertar2 gives the account CODPLANCUENTA = MAX + 1 and TIPOCUENTA = the first digit
            ' of the number, then inserts one link row per detail line, all in one transaction. A
            ' False result leaves the form in edit mode.
            If cmdGrabar.Text = "&Grabar" Then
                If SentPlanCuentas.Insertar2(TxtConta1.Cuenta, TextBox2.Text.ToString, TextBox3.Text.Trim, Asentable, UsuCodigo, UsuCodigo, EmpCodigo, dtDetalle) = True Then
                    Mensaje("Registro guardado correctamente", Nothing)
                Else
                    Mensaje("El registro no se ha guardado", Nothing)
                    Exit Sub
                End If
            Else
                ' Modificar2 updates the row matching the code and company, then deletes all link
                ' rows and re-inserts them from dtDetalle, skipping rows marked Deleted. If no row
                ' matches, it returns False and nothing changes.
                If SentPlanCuentas.Modificar2(Val(TxtConta1.Tag), TxtConta1.Cuenta, TextBox2.Text.ToString, TextBox3.Text.Trim, Asentable, UsuCodigo, UsuCodigo, EmpCodigo, dtDetalle) = True Then
                    Mensaje("Registro Modificado", Nothing)
                Else
                    Mensaje("Registro No se Modifico", Nothing)
                    Exit Sub
                End If
            End If

            TxtConta1.ReadOnly = False

            Me.HabilitarBotones()
            cmdNuevo.Focus()
            ' Forces the code list to be reloaded, so the new or renumbered account is found on
            ' the next navigation.
            CargarDatos = True
            ' After an update the fields already show the saved values, so only the caption is
            ' restored. After an insert the list is reloaded and the position moves to the last
            ' entry, which is the account whose NUMPLANCUENTA sorts last.
            If cmdGrabar.Text = "&Grabar Mod." Then
                cmdGrabar.Text = "&Grabar"
            Else
                Me.Limpiar()
                Me.VerificarDatos()
                ' VerificarDatos has already bound position 0; the position is then moved to the
                ' last entry and the fields are bound again for that account.
                Me.BindingContext(dtCodigo).Position = Me.BindingContext(dtCodigo).Count - 1
                AsignarDataBinds()
            End If
        End If
    End Sub

    Private Sub Cancelar()
        TxtConta1.ReadOnly = False
        Me.HabilitarBotones()
        cmdNuevo.Focus()
        CargarDatos = True
        ' In modify mode the stored record and its detail are reloaded. In new mode the fields
        ' are cleared and the list is reloaded.
        If cmdGrabar.Text = "&Grabar Mod." Then
            cmdGrabar.Text = "&Grabar"
            ' Reloads the account from the code still in TxtConta1.Tag; CargarDetalle then
            ' rebuilds dtDetalle from the database, which discards any unsaved line edits.
            AsignarDataBindsBuscar(Val(TxtConta1.Tag))
            CargarDetalle()
            AgregarNuevoDetalle()
        Else
            Me.Limpiar()
            Me.VerificarDatos()
        End If
    End Sub

    ''' <summary>
    ''' Deletion needs a stored account, meaning a nonzero TxtConta1.Tag, and a Yes in the
    ''' confirmation dialog. Eliminar2 deletes the link rows and then the account in one
    ''' transaction, keyed on the code and the company.
    ''' </summary>
    Private Sub Eliminar()
        If RadioButton1.Checked = True Then
            Asentable = 1
        Else
            Asentable = 0
        End If
        If Val(TxtConta1.Tag) <> 0 Then
            Dim frmMensaje = New frmMensaje
            frmMensaje.lblMensaje.Text = "¿Está seguro de eliminar este registro?"
            frmMensaje.ShowDialog()
            If frmMensaje.DialogResult = DialogResult.Yes Then
                If SentPlanCuentas.Eliminar2(Val(TxtConta1.Tag), TxtConta1.Cuenta, TextBox2.Text, TextBox3.Text.Trim, Asentable, UsuCodigo, UsuCodigo, EmpCodigo) = True Then
                    Me.Limpiar()
                    ' The code list is reloaded after a delete, so the form then shows the first
                    ' remaining account.
                    CargarDatos = True
                    Me.VerificarDatos()
                    Mensaje("Registro Eliminado", Nothing)
                Else
                    Mensaje("Registro no fue Eliminado", Nothing)
                End If
            End If
            ' The dialog is disposed whatever the user answered, since ShowDialog does not dispose
            ' it.
            frmMensaje.Dispose()
        End If
        cmdNuevo.Focus()
    End Sub

    ''' <summary>
    ''' Each navigation method first calls VerificarDatos, so after a save or delete it moves over
    ''' the reloaded list and not a stale one.
    ''' </summary>
    Private Sub Primero()
        Me.VerificarDatos()
        Me.BindingContext(dtCodigo).Position = 0
        AsignarDataBinds()
    End Sub

    Private Sub Anterior()
        Me.VerificarDatos()
        With Me.BindingContext(dtCodigo)
            ' CurrencyManager clamps Position to the range 0 to Count - 1, so pressing Anterior on
            ' the first record stays there, and pressing Siguiente on the last record stays there
            ' too.
            .Position = .Position - 1
        End With
        AsignarDataBinds()
    End Sub

    Private Sub Siguiente()
        Me.VerificarDatos()
        With Me.BindingContext(dtCodigo)
            .Position = .Position + 1
        End With
        AsignarDataBinds()
    End Sub

    Private Sub Ultimo()
        Me.VerificarDatos()
        Me.BindingContext(dtCodigo).Position = Me.BindingContext(dtCodigo).Count - 1
        AsignarDataBinds()
    End Sub

    ''' <summary>
    ''' Opens the shared search over PLANCUENTAS, showing the number, level and Si/No postable
    ''' columns. A nonzero Campo_clave_tablas afterwards is treated as the chosen CODPLANCUENTA. The
    ''' dtCodigo position does not move, so the next navigation continues from the previous list
    ''' position.
    ''' </summary>
    Private Sub Buscar()
        Buscar_Tabla("PLANCUENTAS", "DESPLANCUENTA", "CODPLANCUENTA", "RTRIM(NUMPLANCUENTA)", "Buscar Cuenta Contable", "", "", "", "RTRIM(NIVELCUENTA)", "Nivel", "CASE WHEN ASENTABLE = 1 THEN 'Si' ELSE 'No' END ", "Asentable", "", "", "", "", "")
        If Campo_clave_tablas <> 0 Then
            ' The Tag must be set before CargarDetalle, which reads the code from TxtConta1.Tag;
            ' AsignarDataBindsBuscar does not bind the Tag itself.
            TxtConta1.Tag = Campo_clave_tablas
            AsignarDataBindsBuscar(Campo_clave_tablas)
            CargarDetalle()
        End If
    End Sub
    ' funciones para los dataBindinds
    Private Sub LimpiarDatabinds()
        ' Removes every binding so the controls keep their values but are no longer tied to the
        ' tables. It must run before new bindings are added, because binding the same property
        ' twice raises an exception.
        Me.DataBindings.Clear()
        TxtConta1.DataBindings.Clear()
        TextBox1.DataBindings.Clear()
        TextBox2.DataBindings.Clear()
        TextBox3.DataBindings.Clear()
        Label5.DataBindings.Clear()
        GroupBox1.DataBindings.Clear()
    End Sub

    ''' <summary>
    ''' Binds the Tag to dtCodigo so it picks up the CODPLANCUENTA at the current position, queries
    ''' that account's fields into dtDescripcion, and maps ASENTABLE onto the radio buttons. It then
    ''' loads the detail and unbinds, so later typing does not write into either table.
    ''' </summary>
    Private Sub AsignarDataBinds()
        LimpiarDatabinds()

        TxtConta1.DataBindings.Add(New Binding("Tag", dtCodigo, "CODPLANCUENTA"))

        dtDescripcion.Rows.Clear()
        dtDescripcion = SentPlanCuentas.DsRecorrerDescripcion(Val(TxtConta1.Tag))
        TxtConta1.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMPLANCUENTA"))
        TextBox2.DataBindings.Add(New Binding("Text", dtDescripcion, "DESPLANCUENTA"))
        TextBox3.DataBindings.Add(New Binding("Text", dtDescripcion, "NIVELCUENTA"))
        GroupBox1.DataBindings.Add(New Binding("Tag", dtDescripcion, "ASENTABLE"))

        If TxtConta1.Tag = 0 Then
            TxtConta1.Reset = True
        Else
            TxtConta1.SetText(TxtConta1.Text)
        End If
        ' ASENTABLE 0 selects "No"; any other value selects "Si".
        If GroupBox1.Tag = 0 Then
            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
        End If

        ' Runs while the Tag still holds the code. After unbinding, the Tag keeps that value, and
        ' Modificar, Eliminar and Cancelar rely on it.
        CargarDetalle()
        LimpiarDatabinds()
    End Sub

    ''' <summary>
    ''' Same steps as AsignarDataBinds, but dtDetalle and the grid are left as they are.
    ''' </summary>
    Private Sub AsignarDataBindsDetalle()
        LimpiarDatabinds()

        TxtConta1.DataBindings.Add(New Binding("Tag", dtCodigo, "CODPLANCUENTA"))

        dtDescripcion.Rows.Clear()
        dtDescripcion = SentPlanCuentas.DsRecorrerDescripcion(Val(TxtConta1.Tag))
        TxtConta1.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMPLANCUENTA"))
        TextBox2.DataBindings.Add(New Binding("Text", dtDescripcion, "DESPLANCUENTA"))
        TextBox3.DataBindings.Add(New Binding("Text", dtDescripcion, "NIVELCUENTA"))
        GroupBox1.DataBindings.Add(New Binding("Tag", dtDescripcion, "ASENTABLE"))

        If TxtConta1.Tag = 0 Then
            TxtConta1.Reset = True
        Else
            TxtConta1.SetText(TxtConta1.Text)
        End If
        If GroupBox1.Tag = 0 Then
            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
        End If

        LimpiarDatabinds()
    End Sub

    ''' <summary>
    ''' Loads an account by an explicit code instead of the list position. The Tag is not bound
    ''' here, so the caller must already have the same code in TxtConta1.Tag, as Buscar and Cancelar
    ''' do.
    ''' </summary>
    Private Sub AsignarDataBindsBuscar(ByVal parametro As Long)
        LimpiarDatabinds()
        dtDescripcion.Clear()
        dtDescripcion = SentPlanCuentas.DsRecorrerDescripcion(parametro)
        TxtConta1.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMPLANCUENTA"))
        TextBox2.DataBindings.Add(New Binding("Text", dtDescripcion, "DESPLANCUENTA"))
        TextBox3.DataBindings.Add(New Binding("Text", dtDescripcion, "NIVELCUENTA"))

        GroupBox1.DataBindings.Add(New Binding("Tag", dtDescripcion, "ASENTABLE"))

        If TxtConta1.Tag = 0 Then
            TxtConta1.Reset = True
        Else
            TxtConta1.SetText(TxtConta1.Text)
        End If
        If GroupBox1.Tag = 0 Then
            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
        End If

        LimpiarDatabinds()
    End Sub


    ' metodos ke press
    Private Sub TxtConta1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtConta1.KeyPress
        ' Characters not in StringCadena are dropped by setting Handled. Enter, if it is in that
        ' set, moves focus forward in the cycle TxtConta1 → TextBox2 → TextBox3 → TextBox1.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox2.Focus()
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox3.Focus()
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox1.Focus()
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The arrow keys move through the same field cycle and wrap around, so Up from TxtConta1 goes
    ''' to TextBox3.
    ''' </summary>
    Private Sub TxtConta1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtConta1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox3.Focus()
                e.Handled = True
            Case Keys.Down
                TextBox2.Focus()
                e.Handled = True
        End Select

    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtConta1.Focus()
                e.Handled = True
            Case Keys.Down
                TextBox3.Focus()
                e.Handled = True
        End Select

    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox2.Focus()
                e.Handled = True
            Case Keys.Down
                TextBox1.Focus()
                e.Handled = True
        End Select

    End Sub
    ' evento validated 
    Private Sub TxtConta1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtConta1.Validated
        ' Runs only in insert mode, when the caption is "&Grabar" and cmdGrabar is enabled. It
        ' rejects a number that already exists, then fills the level from the control and sets the
        ' postable default from it.
        Dim v As Long
        If TxtConta1.Cuenta <> "0" And cmdGrabar.Text = "&Grabar" And cmdGrabar.Enabled Then
            v = funcion.Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", TxtConta1.Cuenta, EmpCodigo)
            ' A nonzero code means the number is already stored for this company; the field is
            ' reset and focus is kept on it.
            If v <> 0 Then
                Mensaje("La cuenta contable ya existe...", Nothing)
                TxtConta1.Cuenta = "0"
                TxtConta1.Reset = True
                TxtConta1.Mask = TxtConta1.Mask
                TxtConta1.Focus()
            End If

            TextBox3.Text = TxtConta1.NivelCuenta

            ' Levels 1 to 3 are forced to "No" and "Si" is disabled. Deeper levels default to
            ' "Si"; for example, level 4 enables and checks RadioButton1.
            If TxtConta1.NivelCuenta <= 3 Then
                RadioButton2.Checked = True
                RadioButton1.Enabled = False
            Else
                RadioButton2.Checked = False
                RadioButton1.Enabled = True
                RadioButton1.Checked = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' In either edit mode, entering the level field re-derives the level from the account code and
    ''' resets the postable choice with the same threshold (greater than 3 means "Si"). In update
    ''' mode this replaces the stored choice.
    ''' </summary>
    Private Sub TextBox3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        If cmdGrabar.Enabled = True Then
            TextBox3.Text = TxtConta1.NivelCuenta
            If Val(TextBox3.Text) > 3 Then
                RadioButton1.Checked = True
            Else
                RadioButton2.Checked = True
            End If
        End If

    End Sub

    ' funciones generar archivo
    Private Sub GenerarArchivo()
        SaveMyFile()
    End Sub

    ''' <summary>
    ''' Builds the export text with CreateMyFile, asks for a target file, then writes each
    ''' character's code XORed with the fixed key as a number.
    ''' </summary>
    Public Sub SaveMyFile()

        ' SaveFileDialog1 is used to save the file
        CreateMyFile()
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.Title = "ElriVo guardar el plan de cuentas a archivo GR"
        SaveFileDialog1.Filter = "Archivos de Trust-Py (*.gr)|*.gr"
        ' Cancelling the dialog writes nothing, although RichTextBox1 has already been filled by
        ' CreateMyFile.
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        Dim ndx As Long

        Dim dfile As SaveFileDialog
        dfile = SaveFileDialog1
        If dfile.FileName <> "" Then


            Dim Cripto As String
            Cripto = "93"
            If Cripto = "" Then Exit Sub
            Dim Cripto1 As Long
            Dim Limite As Long
            Dim ch As Char

            Cripto1 = CShort(Cripto)

            Limite = RichTextBox1.Text.Length

            ' File number 1 in Output mode creates the file or truncates an existing one.
            FileOpen(1, dfile.FileName, OpenMode.Output)


            For ndx = 0 To Limite - 1
                ch = CChar(RichTextBox1.Text.Substring(ndx, 1))

                ' Print, unlike PrintLine, adds no line break, so the encoded numbers form one
                ' continuous run in the file.
                Print(1, Asc(ch) Xor Cripto1)

            Next
            FileClose(1)
        End If
    End Sub
    Public Sub CreateMyFile()
        ' Create or overwrite the file.
        ' Create a new file.
        ' First, save the standard output.

        Dim strCadena As String
        Dim i As Integer


        Dim dt As New DataTable
        ' DatosPlanCuentas returns the number and description already right-trimmed, ordered by
        ' number, so the export follows plan order.
        dt = SentPlanCuentas.DatosPlanCuentas(EmpCodigo)
        ' strCadena starts as Nothing, which VB string concatenation treats as an empty string.
        strCadena &= "#@PLANDECUENTAS#@" & vbCrLf
        For i = 0 To dt.Rows.Count - 1
            strCadena &= dt.Rows(i).Item("NUMPLANCUENTA") & "@k@" & dt.Rows(i).Item("DESPLANCUENTA") & "@k@" & dt.Rows(i).Item("TIPOCUENTA") & "@k@" _
            & dt.Rows(i).Item("ASENTABLE") & "@k@" & dt.Rows(i).Item("NIVELCUENTA") & "@k@" & vbCrLf
        Next
        RichTextBox1.Text = strCadena
    End Sub

    Private Sub TxtConta1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtConta1.TextChanged

    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged

    End Sub
    Private Sub RichTextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

    End Sub

    Private Sub TxtConta2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' In edit mode, resolves the typed number against the other plan's table, whose name is
    ''' SERVIDOR2 followed by PLANCUENTAS. When found, the code goes into TextBox1.Tag and the
    ''' description into Label5. An unknown number clears the field, and an empty field moves focus
    ''' to Grabar.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        If cmdGrabar.Enabled Then
            Label5.Text = ""
            If TextBox1.Text <> "" Then
                Dim Cta_inv As Long
                Cta_inv = funcion.Validar_Tabla("CODPLANCUENTA", SERVIDOR2 & "PLANCUENTAS", " NUMPLANCUENTA", TextBox1.Text, EmpCodigo)
                If Cta_inv = 0 Then
                    Mensaje("La cuenta contable no existe", Nothing)
                    TextBox1.Tag = 0
                    TextBox1.Text = ""
                Else
                    Label5.Text = funcion.Descripcion_Tabla("DESPLANCUENTA", SERVIDOR2 & "PLANCUENTAS", " CODPLANCUENTA", Cta_inv.ToString, EmpCodigo)
                    TextBox1.Tag = Cta_inv
                End If
            Else
                cmdGrabar.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Filters keys only in edit mode. Enter on a filled field checks the link; "*" (code 42) opens
    ''' the search dialog over the other plan.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If cmdGrabar.Enabled Then

            Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
            If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
                KeyAscii = 0
            Else
                If KeyAscii = 13 Then
                    If TextBox1.Text = "" Then
                        cmdGrabar.Focus()
                    Else
                        'validamos que la cuenta del plan de cuenta no este registrada en otra cuenta interna
                        Dim cta_exist As Double
                        ' Looks for a link row pointing to the same other-plan account
                        ' (TextBox1.Tag) but belonging to a different account of this plan, so
                        ' re-entering the current account's own link is not rejected.
                        cta_exist = funcion.ExecuteScalar("SELECT CODPLANCUENTASANITARIOS FROM PLANCUENTASDETALLE WHERE CODPLANCUENTAELRIVO = " & CLng(Val(TextBox1.Tag)) & " AND CODPLANCUENTASANITARIOS <> " & CLng(Val(TxtConta1.Tag)) & "")
                        If cta_exist > 0 Then
                            TextBox1.Text = ""
                            TextBox1.Tag = ""
                            TextBox1.Focus()
                            Mensaje("Esta cuenta ya esta asignada a otra cuenta", Nothing)
                        Else
                            LinkLabel1.Focus()
                        End If
                    End If
                End If
                ' The globals CodigoBus, DescripcionBus, NumCodigoBus and NombretablaBus are set
                ' to the other plan's columns and table before the dialog is shown. On OK, the
                ' chosen code fills the Tag, and the number and description are looked up from it.
                If KeyAscii = 42 Then
                    With New BuscarCodigo
                        Dim Miobjeto As New Funcion.Funcion
                        CodigoBus = "CODPLANCUENTA"
                        DescripcionBus = "DESPLANCUENTA"
                        NumCodigoBus = "NUMPLANCUENTA"
                        NombretablaBus = SERVIDOR2 & "PLANCUENTAS"
                        .Text = "Plan de cuenta"
                        .ShowDialog()
                        If .DialogResult = Windows.Forms.DialogResult.OK Then
                            Dim r As Parametros
                            r = .ResultadoBusqueda
                            TextBox1.Tag = r.CodBuscar
                            TextBox1.Text = funcion.Descripcion_Tabla("NUMPLANCUENTA", SERVIDOR2 & "PLANCUENTAS", " CODPLANCUENTA", TextBox1.Tag, EmpCodigo)
                            TextBox1.DataBindings.Clear()
                            Label5.Text = funcion.Descripcion_Tabla("DESPLANCUENTA", SERVIDOR2 & "PLANCUENTAS", " CODPLANCUENTA", TextBox1.Tag, EmpCodigo)
                            Label5.DataBindings.Clear()
                        End If
                        .Dispose()
                        e.Handled = True

                    End With
                End If
            End If
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lines can be added only in edit mode.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If cmdGrabar.Enabled Then
            Call AgregarDetalle()
        End If
    End Sub

    ''' <summary>
    ''' Val of the number is 0 for an empty or non-numeric entry. A code already present in
    ''' dtDetalle is refused, so each other-plan account appears once per account.
    ''' </summary>
    Private Sub AgregarDetalle()
        If Val(TextBox1.Text) = 0 Then
            Mensaje("Ingrese una Cuenta", Nothing)
            TextBox1.Focus()
            Exit Sub
        End If

        For i = 0 To dtDetalle.Rows.Count - 1
            If Val(TextBox1.Tag) = dtDetalle.Rows.Item(i).Item("CODPLANCUENTA") Then
                Mensaje("Esta Detalle ya fue ingresado", Nothing)
                Me.AgregarNuevoDetalle()
                TextBox1.Focus()
                Exit Sub
            End If
        Next

        MakeDatasetDetalle()

        MostrarDataGrid()

        AgregarNuevoDetalle()
        TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' With EstadoDetalle 2 it overwrites line Linea; otherwise it appends a line with LIN = count
    ''' + 1, so with 3 rows the new row gets LIN 4 at index 3. Setting "Lin" reaches the "LIN"
    ''' column because DataColumnCollection falls back to a case-insensitive match.
    ''' </summary>
    Private Sub MakeDatasetDetalle()

        If EstadoDetalle = 2 Then
            dtDetalle.Rows.Item(Linea - 1).Item("CODPLANCUENTA") = TextBox1.Tag
            dtDetalle.Rows.Item(Linea - 1).Item("NUMPLANCUENTA") = TextBox1.Text
            dtDetalle.Rows.Item(Linea - 1).Item("DESPLANCUENTA") = Label5.Text.Trim
            Linea = 0
            EstadoDetalle = 0
        Else
            Dim newRow1 As DataRow
            Dim index As Integer

            index = dtDetalle.Rows.Count + 1
            newRow1 = dtDetalle.NewRow
            newRow1("Lin") = index
            dtDetalle.Rows.Add(newRow1)
            dtDetalle.Rows.Item(index - 1).Item("CODPLANCUENTA") = TextBox1.Tag
            dtDetalle.Rows.Item(index - 1).Item("NUMPLANCUENTA") = TextBox1.Text
            dtDetalle.Rows.Item(index - 1).Item("DESPLANCUENTA") = Label5.Text.Trim
        End If

    End Sub

    ''' <summary>
    ''' Applies the style and binds the grid, then places the current cell on the last row so the
    ''' newest line is visible. An empty table unbinds the grid instead.
    ''' </summary>
    Private Sub MostrarDataGrid()

        If dtDetalle.Rows.Count <> 0 Then
            MakeStyleDetalle()
            dgDetalle.DataSource = dtDetalle
            Dim cell As DataGridCell
            Dim filaSeleccionada As Integer

            filaSeleccionada = dtDetalle.Rows.Count - 1
            cell = New DataGridCell(filaSeleccionada, 0)
            dgDetalle.CurrentCell = cell

        Else
            dgDetalle.TableStyles.Clear()
            dgDetalle.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Creates a new, empty table with the detail columns. The table name "dtDetalle" must match
    ''' MappingName in MakeStyleDetalle, or the grid ignores the style.
    ''' </summary>
    Private Sub MakeTableDetalle()
        dtDetalle = New DataTable("dtDetalle")
        dtDetalle.Clear()

        Dim colLinea As New DataColumn("LIN", GetType(Long))
        Dim colCodigo As New DataColumn("CODASIENTO", GetType(Long))
        Dim colCodasiento As New DataColumn("CODPLANCUENTA", GetType(Long))
        Dim collcuenta As New DataColumn("NUMPLANCUENTA", GetType(String))
        Dim colldescta As New DataColumn("DESPLANCUENTA", GetType(String))

        dtDetalle.Columns.Add(colLinea)
        dtDetalle.Columns.Add(colCodigo)
        dtDetalle.Columns.Add(colCodasiento)
        dtDetalle.Columns.Add(collcuenta)
        dtDetalle.Columns.Add(colldescta)

    End Sub

    ''' <summary>
    ''' Only LIN, NUMPLANCUENTA and DESPLANCUENTA are listed, so the grid hides the CODPLANCUENTA
    ''' used for saving. Column 0 of the grid is LIN, which dgDetalle_MouseUp reads.
    ''' </summary>
    Private Sub MakeStyleDetalle()
        Dim CabeceraTablaDetalle As DataGridTableStyle
        CabeceraTablaDetalle = New DataGridTableStyle()
        CabeceraTablaDetalle.MappingName = "dtDetalle"
        CabeceraTablaDetalle.AlternatingBackColor = Color.LightGray
        CabeceraTablaDetalle.AllowSorting = False
        CabeceraTablaDetalle.ReadOnly = True


        Dim NumeroLinea As New DataGridTextBoxColumn
        NumeroLinea.MappingName = "LIN"
        NumeroLinea.HeaderText = "Nº"
        NumeroLinea.Width = 30
        CabeceraTablaDetalle.GridColumnStyles.Add(NumeroLinea)

        Dim CuentasDebe As New DataGridTextBoxColumn
        CuentasDebe.MappingName = "NUMPLANCUENTA"
        CuentasDebe.HeaderText = "Cuenta"
        CuentasDebe.Width = 100
        CabeceraTablaDetalle.GridColumnStyles.Add(CuentasDebe)

        Dim DescuentaD As New DataGridTextBoxColumn
        DescuentaD.MappingName = "DESPLANCUENTA"
        DescuentaD.HeaderText = ""
        DescuentaD.Width = 200
        CabeceraTablaDetalle.GridColumnStyles.Add(DescuentaD)


        CabeceraTablaDetalle.SelectionBackColor = Color.SkyBlue
        CabeceraTablaDetalle.HeaderFont = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
        CabeceraTablaDetalle.RowHeaderWidth = 20

        dgDetalle.ReadOnly = True
        dgDetalle.TableStyles.Clear()
        dgDetalle.TableStyles.Add(CabeceraTablaDetalle)
    End Sub

    ''' <summary>
    ''' Resets line entry to append mode (EstadoDetalle 0, Linea 0) and sends focus to the line
    ''' field in edit mode, or to Nuevo in browse mode.
    ''' </summary>
    Private Sub AgregarNuevoDetalle()
        TextBox1.Text = ""
        TextBox1.Tag = 0
        Label5.Text = ""
        EstadoDetalle = 0
        Linea = 0

        If cmdGrabar.Enabled = True Then
            TextBox1.Focus()
        Else
            cmdNuevo.Focus()
        End If

    End Sub

    ''' <summary>
    ''' With no current row, CurrentRowIndex is -1 and IsSelected raises an exception; the Catch
    ''' shows the same prompt in that case.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If cmdGrabar.Enabled Then
            Try
                If dgDetalle.IsSelected(dgDetalle.CurrentRowIndex) = False Then
                    Mensaje("Seleccione una linea", Nothing)
                Else
                    Call EliminarDetalle()
                End If
            Catch ex As Exception
                Mensaje("Seleccione una linea", Nothing)
            End Try
        End If
    End Sub

    Private Sub EliminarDetalle()
        Dim msg As String, style As Integer, title As String, response As Integer
        msg = "¿Desea eliminar este detalle?"
        style = vbYesNo + vbQuestion + vbDefaultButton1
        title = "Asientos"
        response = MsgBox(msg, style, title)
        If response = vbYes Then
            Try

                dtDetalle.Rows.Item(dgDetalle.CurrentRowIndex).Delete()
                For i = 1 To dtDetalle.Rows.Count
                    dtDetalle.Rows.Item(i - 1).Item("LIN") = i
                Next
            Catch ex As Exception
                Mensaje("Seleccione una Linea!", Nothing)
            End Try

        Else    ' Evalúa este bloque si el usuario elige No.
            ' On No, only the selection is cleared.
            dgDetalle.UnSelect(dgDetalle.CurrentRowIndex)
        End If

        MostrarDataGrid()
        AgregarNuevoDetalle()
    End Sub
    Private Sub dgDetalle_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles dgDetalle.Navigate

    End Sub

    Private Sub dgDetalle_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgDetalle.Scroll
        If cmdGrabar.Enabled = True Then
            TextBox1.Focus()
        Else
            cmdNuevo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Loading a line works only in edit mode. The hit test finds the clicked row and reads its LIN
    ''' into Linea; a click outside the rows raises an exception, which the empty Catch absorbs.
    ''' </summary>
    Private Sub dgDetalle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgDetalle.MouseUp
        If cmdGrabar.Enabled = False Then
            cmdNuevo.Focus()
            Exit Sub
        End If
        Try
            Dim myGrid As DataGrid = CType(sender, DataGrid)
            Dim myHitTest As DataGrid.HitTestInfo = myGrid.HitTest(e.X, e.Y)
            Linea = dgDetalle.Item(myHitTest.Row, 0)
            dgDetalle.Select(myHitTest.Row)
            Call CargarLinea()
        Catch
        Finally
        End Try

    End Sub
    ''' <summary>
    ''' Runs TextBox1_Validated directly to resolve the code and description. EstadoDetalle 2 makes
    ''' the next AgregarDetalle replace this line instead of appending.
    ''' </summary>
    Private Sub CargarLinea()
        TextBox1.Text = dtDetalle.Rows.Item(Linea - 1).Item("NUMPLANCUENTA")
        TextBox1_Validated(Nothing, Nothing)
        TextBox1.Focus()
        EstadoDetalle = 2
    End Sub

    ''' <summary>
    ''' Rebuilds dtDetalle from the links stored for TxtConta1.Tag. When the count is 0, the
    ''' existing table is only emptied; otherwise the joined rows from the other plan are copied
    ''' into a new table with LIN 1 to n and shown.
    ''' </summary>
    Private Sub CargarDetalle()

        Dim dt As New DataTable
        Dim fila As Integer

        dtDetalle.Rows.Clear()
        Dim cta_inv As Double
        cta_inv = funcion.ExecuteScalar("SELECT COUNT(CODPLANCUENTASANITARIOS) FROM PLANCUENTASDETALLE WHERE CODPLANCUENTASANITARIOS = " & CLng(Val(TxtConta1.Tag)) & "")
        If cta_inv > 0 Then
            ' SERVIDOR2 is passed as the prefix of the other plan's table in the join.
            dt = SentPlanCuentas.DsRecorrerDetalle(Val(TxtConta1.Tag), SERVIDOR2)
            MakeTableDetalle()

            Try
                For fila = 0 To dt.Rows.Count - 1
                    ' Each copied row gets LIN = current count + 1, so the numbering matches row
                    ' positions and Linea - 1 indexing works.
                    i = dtDetalle.Rows.Count + 1

                    newRow1 = dtDetalle.NewRow
                    newRow1("LIN") = i
                    dtDetalle.Rows.Add(newRow1)
                    dtDetalle.Rows.Item(i - 1).Item("CODPLANCUENTA") = dt.Rows.Item(fila).Item("CODPLANCUENTA")
                    dtDetalle.Rows.Item(i - 1).Item("NUMPLANCUENTA") = dt.Rows.Item(fila).Item("NUMPLANCUENTA")
                    dtDetalle.Rows.Item(i - 1).Item("DESPLANCUENTA") = dt.Rows.Item(fila).Item("DESPLANCUENTA")

                Next

                MostrarDataGrid()
                AgregarNuevoDetalle()
            Catch ex As Exception
                MsgBox(ex.ToString())
            Finally
                ' The fetched table is disposed whether or not the copy succeeded.
                dt.Dispose()
            End Try
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
End Namespace
