Option Strict Off
Option Explicit On
Imports System.Xml
Namespace Contabilidad
''' <summary>
''' Form for deleting one ledger entry, chosen by number within a date period. The `*` lookup lists
''' only generated entries whose detail comments contain REVALUO or DEPRECIACION. Deletion is by the
''' key kept in TextBox4.Tag, not by the number typed in the box.
''' </summary>
Public Class EliminarRevaluoDepreciacion

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Shared helper instances. sentFuncion does the table lookups and the period defaults;
    ''' sentAsientos performs the deletion.
    ''' </summary>
    Private sentFuncion As New Funcion.Funcion
    Private sentAsientos As New SentAsientos.Asientos

    ''' <summary>
    ''' Reset to 0 by Limpiar each time the selection is cleared.
    ''' </summary>
    Private codSucursal As Long
    ''' <summary>
    ''' Created empty by Texto when the form loads.
    ''' </summary>
    Private dtDetalle As DataTable
    Private dtCobranza As DataTable

    'Variables del form
    Private color1, color2 As String
    Private sucursal As Long
    ''' <summary>
    ''' Currency code of the selected entry, read from ASIENTOS; it decides how many decimals
    ''' TxtMoneda4 shows.
    ''' </summary>
    Private moneda As Long

    'MANEJO DE COLORES DE FORMULARIOS DE UN USUARIO logeado
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        ' Repaints first so the gradient shows the new colours, then keeps the colour names that
        ' _Closing writes back to ElriVo.xml.
        Me.Refresh()

        color1 = TopLeftColor.Color.Name.ToString
        color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Fills the whole client area with a backward-diagonal gradient from TopLeftColor to
    ''' BottomRightColor. Any drawing error is swallowed, so a bad colour never stops the form from
    ''' showing.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim fill As Brush
        Try
            fill = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, Me.TopLeftColor.Color, Me.BottomRightColor.Color, System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
            e.Graphics.FillRectangle(fill, Me.ClientRectangle)
        Catch
        Finally
            ' fill stays Nothing if the brush constructor throws, so it is checked before Dispose.
            If Not fill Is Nothing Then
                fill.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Walks only the direct children of elControl, without recursing into containers. Each child
    ''' gets the Esc handler, and a font and colour chosen by the exact runtime type name. A control
    ''' whose type name is not in these lists keeps its designer font.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)

        Dim Ctrl As Control
        Dim funcion As New Funcion.Funcion


        ' Each configured size is grown by a quarter point; for example, a setting of 8 gives an
        ' 8.25 pt font. The Double from CDbl is narrowed to Single.
        Dim TamanoBase As Single = CDbl(TAMANO1) + 0.25
        Dim TamanoLabels As Single = CDbl(TAMANO2) + 0.25
        Dim TamanoBotones As Single = CDbl(TAMANO3) + 0.25
        Dim TamanoCheck As Single = CDbl(TAMANO4) + 0.25


        ' Salir is attached to every child, whatever its type, so Esc closes the form from any
        ' direct child control.
        For Each Ctrl In elControl.Controls
            AddHandler Ctrl.KeyPress, AddressOf Salir
            If Ctrl.GetType.Name = "TextBox" _
              Or Ctrl.GetType.Name = "RadioButton" _
              Or Ctrl.GetType.Name = "TxtConta" _
              Or Ctrl.GetType.Name = "ComboBox" Then
                Ctrl.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoBase, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Ctrl.ForeColor = System.Drawing.Color.FromArgb(funcion.ColorRed(CONCOLOR1), funcion.ColorGreen(CONCOLOR1), funcion.ColorBlue(CONCOLOR1))
            End If
            If Ctrl.GetType.Name = "Label" _
              Or Ctrl.GetType.Name = "GroupBox" Then
                Ctrl.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoLabels, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Ctrl.ForeColor = System.Drawing.Color.FromArgb(funcion.ColorRed(CONCOLOR2), funcion.ColorGreen(CONCOLOR2), funcion.ColorBlue(CONCOLOR2))
            End If
            If Ctrl.GetType.Name = "CheckBox" Then
                Ctrl.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoBase, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Ctrl.ForeColor = System.Drawing.Color.FromArgb(funcion.ColorRed(CONCOLOR4), funcion.ColorGreen(CONCOLOR4), funcion.ColorBlue(CONCOLOR4))
            End If
            If Ctrl.GetType.Name = "Button" Then
                Ctrl.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoBotones, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Ctrl.ForeColor = System.Drawing.Color.FromArgb(funcion.ColorRed(CONCOLOR3), funcion.ColorGreen(CONCOLOR3), funcion.ColorBlue(CONCOLOR3))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Repaints on resize so the gradient is redrawn over the new client size.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Order matters here. Texto runs after AsignarEventos so its bold 12 pt fonts replace the
    ''' generic styling. Limpiar then fills the period defaults, and Configuraciones loads the saved
    ''' gradient colours.
    ''' </summary>
    Private Sub Anular_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call AsignarEventos(Me)
        Texto()
        Limpiar()
        Configuraciones()
        TextBox4.Focus()
    End Sub

    Private Sub Texto()
        ' Both tables are created here.
        dtDetalle = New DataTable("DETALLE")
        dtCobranza = New DataTable("COBRANZA")

        Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        TextBox4.ForeColor = Color.IndianRed

        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        TxtMoneda4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Bold)

        ' Also lets Esc close the form when the form itself raises KeyPress.
        AddHandler KeyPress, AddressOf Salir
    End Sub

    Private Sub Limpiar()
        ' A Tag of 0 means no entry is selected. Eliminar and the Validated handler read
        ' TextBox4.Tag as the entry key.
        TextBox3.Tag = 0
        TextBox3.Text = ""

        TextBox4.Tag = 0
        TextBox4.Text = ""

        TextBox1.Tag = 0
        TextBox1.Text = ""

        Label4.Text = ""

        TxtMoneda4.Text = ""

        TxtMoneda4.TxtMonedaDecimales = Principal.CANDECIMALESIMPORTE

        ' The period start and end default to the company's current period bounds. The lookup and
        ' the number validation filter by these dates.
        TextBox3.Text = sentFuncion.Periodo_Fecha_Inicio(EmpCodigo)
        TextBox1.Text = sentFuncion.Periodo_Fecha_Fin(EmpCodigo)

        codSucursal = 0
    End Sub

    Sub Mensaje(ByVal mensaje_a_desplegar As String)
        ' The string "0" means there is nothing to say, which is how the validation call in
        ' TextBox4_Validated reports success without a popup.
        If mensaje_a_desplegar <> "0" Then
            WinPopup1.WinPopupAutoShow = True
            WinPopup1.WinPopupTitulo = "ElriVo"
            WinPopup1.WinPopupMensaje = mensaje_a_desplegar
            WinPopup1.WinPopupGosthSpeed = 25
            WinPopup1.WinPopupGosth = True
            WinPopup1.WinPopupAutoHide = True
        End If
    End Sub

    ''' <summary>
    ''' Reads ElriVo.xml from the folder of the running assembly. Only the `add` entries under
    ''' configuration/Usuario with keys MadreColor1 and MadreColor2 are applied, to the two colour
    ''' pickers.
    ''' </summary>
    Sub Configuraciones()
        Dim Assem As Reflection.Assembly
        Assem = Reflection.Assembly.GetExecutingAssembly()
        '***
        Dim Fi As System.IO.FileInfo
        Dim texto As String
        texto = Assem.Location
        '***
        Dim strPath As String
        strPath = texto
        strPath = System.IO.Path.GetDirectoryName(texto)
        Fi = New System.IO.FileInfo(strPath & "\ElriVo.xml")
        '***
        Dim Doc As New XmlDocument
        ' With no resolver, Load does not fetch external DTDs or entities referenced by the file.
        Doc.XmlResolver = Nothing
        Doc.Load(Fi.FullName)
        For Each Nodo As XmlNode In Doc("configuration")("Usuario")
            If Nodo.Name = "add" Then
                If Nodo.Attributes.GetNamedItem("key").Value = "MadreColor1" Then
                    TopLeftColor.Color = ColorDesdeNombre(Nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If Nodo.Attributes.GetNamedItem("key").Value = "MadreColor2" Then
                    BottomRightColor.Color = ColorDesdeNombre(Nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirrors Configuraciones: the same file, section and keys. It writes color1 and color2 into
    ''' the value attributes and then saves the whole document.
    ''' </summary>
    Private Sub _Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        '***  CONFIGURACIONES DEL FORM
        Dim Assem As Reflection.Assembly
        Assem = Reflection.Assembly.GetExecutingAssembly()
        '***
        Dim Fi As System.IO.FileInfo
        Dim texto As String
        texto = Assem.Location
        '***
        Dim strPath As String
        strPath = texto
        strPath = System.IO.Path.GetDirectoryName(texto)
        Fi = New System.IO.FileInfo(strPath & "\ElriVo.xml")
        '***
        Dim Doc As New XmlDocument
        Doc.XmlResolver = Nothing
        Doc.Load(Fi.FullName)
        For Each Nodo As XmlNode In Doc("configuration")("Usuario")
            If Nodo.Name = "add" Then
                If Nodo.Attributes.GetNamedItem("key").Value = "MadreColor1" Then
                    Nodo.Attributes.GetNamedItem("value").Value = color1
                End If
                If Nodo.Attributes.GetNamedItem("key").Value = "MadreColor2" Then
                    Nodo.Attributes.GetNamedItem("value").Value = color2
                End If
            End If
        Next
        Doc.Save(Fi.FullName)
    End Sub

    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' ASCII 27 is Escape.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            Me.Close()
        End If
    End Sub
    Private Sub btAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        Eliminar()
    End Sub

    ''' <summary>
    ''' The checks run in order: period start, period end, entry number. The first empty field gets
    ''' a popup and the focus, and nothing is deleted. The branch is chosen by Label4, the first
    ''' detail comment: REVALUO wins over DEPRECIACION, and any other text takes the last branch.
    ''' Each branch asks for Yes/No confirmation, then calls EliminarAsiento with the key in
    ''' TextBox4.Tag, the user, the company and 0.
    ''' </summary>
    Private Sub Eliminar()
        If TextBox3.Text = "" Then
            Mensaje("Ingrese un Inicio de Periodo")
            TextBox3.Focus()
            Exit Sub
        End If

        If TextBox1.Text = "" Then
            Mensaje("Ingrese un Fin de Periodo")
            TextBox1.Focus()
            Exit Sub
        End If

        If TextBox4.Text = "" Then
            Mensaje("Ingrese un Número de Asiento")
            TextBox4.Focus()
            Exit Sub
        End If

        Dim strComentario As String = Label4.Text.LastIndexOf("DEPRECIACION")
        If Label4.Text.LastIndexOf("REVALUO") >= 0 Then
            If MsgBox("¿Está seguro de eliminar este Asiento?", vbYesNo + vbQuestion, "Asiento de Cierre") = vbYes Then
                If sentAsientos.EliminarAsiento(TextBox4.Tag, UsuCodigo, EmpCodigo, 0) Then
                    Mensaje("Registro Eliminado")
                    ' On success the selection is cleared, so Tag returns to 0 and the same entry
                    ' cannot be submitted again.
                    Limpiar()
                Else
                    Mensaje("Registro no fue eliminado")
                End If
            End If
        ElseIf Label4.Text.LastIndexOf("DEPRECIACION") >= 0 Then
            If MsgBox("¿Está seguro de eliminar este Asiento?", vbYesNo + vbQuestion, "Asiento de Cierre") = vbYes Then
                If sentAsientos.EliminarAsiento(TextBox4.Tag, UsuCodigo, EmpCodigo, 0) Then
                    Mensaje("Registro Eliminado")
                    Limpiar()
                Else
                    Mensaje("Registro no fue eliminado")
                End If
            End If
        Else
            If MsgBox("¿Está seguro de eliminar este Asiento?", vbYesNo + vbQuestion, "Asiento de Cierre") = vbYes Then
                If sentAsientos.EliminarAsiento(TextBox4.Tag, UsuCodigo, EmpCodigo, 0) Then
                    Mensaje("Registro Eliminado")
                    Limpiar()
                Else
                    Mensaje("Registro no fue eliminado")
                End If
            End If
        End If

        ' Focus returns to the number box whether the deletion happened, failed or was declined.
        TextBox4.Focus()

    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Enter (13) moves on to the delete button; `*` (42) opens the lookup.
        If KeyAscii = 13 Then
            cmdEliminar.Focus()
        End If

        If KeyAscii = 42 Then
            ' The filter passed limits the lookup to the company's entries with GENERADO = 1,
            ' dated within the two period boxes, that have at least one detail comment containing
            ' REVALUO or DEPRECIACION. The date column is shown in style 103 (dd/mm/yyyy). The
            ' choice comes back through Campo_clave_tablas and Campo_descripcion_tablas.
            Buscar_Tabla("ASIENTOS A ", "(SELECT RTRIM(COMENTARIO) FROM DETASIENTO D WHERE D.CODASIENTO = A.CODASIENTO AND D.CODDETASIENTO = 1)", "A.CODASIENTO", "CONVERT(VARCHAR(25), A.NUMASIENTO)", "Buscar Asiento", "A.FECHAASIENTO BETWEEN CAST('" & TextBox3.Text.Trim & "' AS DATETIME) AND CAST('" & TextBox1.Text.Trim & "' AS DATETIME) AND  (A.GENERADO = 1 AND ((SELECT COUNT(D.CODDETASIENTO) FROM DETASIENTO D WHERE D.CODASIENTO = A.CODASIENTO AND (D.COMENTARIO LIKE '%REVALUO%' OR D.COMENTARIO LIKE '%DEPRECIACION%')) > 0)) AND A.CODEMPRESA = ", "", "", "CONVERT(VARCHAR(10), A.FECHAASIENTO, 103)", "Fecha", "", "", "", "", "", "", "")
            ' "0" from the lookup means nothing was chosen.
            If Campo_clave_tablas = "0" Then
                TextBox4.Text = ""
            Else
                ' Tag keeps the internal CODASIENTO; Text shows the human-facing NUMASIENTO read
                ' back for that key.
                TextBox4.Tag = Campo_clave_tablas
                TextBox4.Text = sentFuncion.Descripcion_Tabla("NUMASIENTO", "ASIENTOS", "CODASIENTO", Campo_clave_tablas, EmpCodigo)
                Label4.Text = Campo_descripcion_tablas

                TxtMoneda4.ResetText()
                ' The column argument embeds SUM(IMPORTED) over the detail rows joined to the
                ' entry header, so the box shows the total amount of the chosen entry.
                TxtMoneda4.Text = sentFuncion.Descripcion_Tabla("''), SUM(IMPORTED", "DETASIENTO D INNER JOIN ASIENTOS A  ON D.CODASIENTO = A.CODASIENTO", "A.CODASIENTO", Val(TextBox4.Tag), EmpCodigo)

                moneda = sentFuncion.Validar_Tabla("CODMONEDA", "ASIENTOS", "CODASIENTO", TextBox4.Tag, EmpCodigo)

                ' A currency stored with 0 decimals shows whole amounts; any other value uses the
                ' application-wide decimal count.
                If sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", moneda, EmpCodigo) = 0 Then
                    TxtMoneda4.TxtMonedaDecimales = 0
                Else
                    TxtMoneda4.TxtMonedaDecimales = Principal.CANDECIMALESIMPORTE
                End If
                TxtMoneda4.TextoSQL(TxtMoneda4.Text)

            End If
            ' Marks the key as handled so the `*` is not typed into the number box.
            e.Handled = True
        End If

        ' A character whose code is 0 is swallowed as well.
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        ' Both Up and Down jump from the period start to the entry number.
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                TextBox4.Focus()

            Case System.Windows.Forms.Keys.Down
                TextBox4.Focus()

        End Select
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        ' Both Up and Down jump from the entry number to the delete button.
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                cmdEliminar.Focus()

            Case System.Windows.Forms.Keys.Down
                cmdEliminar.Focus()

        End Select
    End Sub

    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        Dim lbl As New Label
        ' Resolves a typed NUMASIENTO within the period bounds, with the number box and delete
        ' button as the controls acted on. The label is a throwaway passed in place of a visible
        ' one, and its message goes to Mensaje, where "0" shows nothing.
        Mensaje(sentFuncion.validacion_codigo_tabla_dependiente(cmdEliminar, TextBox4, lbl, "CODASIENTO", "ASIENTOS", "NUMASIENTO", "FECHAASIENTO >= CAST('" & TextBox3.Text.Trim & "' AS DATETIME) AND FECHAASIENTO <= CAST('" & TextBox1.Text.Trim & "' AS DATETIME) AND NUMASIENTO", EmpCodigo))

        ' Under Option Strict Off a nonzero Val converts to True, so this branch runs only when a
        ' key was resolved.
        If Val(TextBox4.Tag) Then
            ' Loads the detail comment that Eliminar searches for REVALUO or DEPRECIACION.
            Label4.Text = sentFuncion.Descripcion_Tabla("COMENTARIO", "DETASIENTO", "CODASIENTO", Val(TextBox4.Tag) & "' ---", EmpCodigo)
            TxtMoneda4.Text = sentFuncion.Descripcion_Tabla("''), SUM(IMPORTED", "DETASIENTO D INNER JOIN ASIENTOS A  ON D.CODASIENTO = A.CODASIENTO", "A.CODASIENTO", Val(TextBox4.Tag), EmpCodigo)
            moneda = sentFuncion.Validar_Tabla("CODMONEDA", "ASIENTOS", "CODASIENTO", TextBox4.Tag, EmpCodigo)

            If sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", moneda, EmpCodigo) = 0 Then
                TxtMoneda4.TxtMonedaDecimales = 0
            Else
                TxtMoneda4.TxtMonedaDecimales = Principal.CANDECIMALESIMPORTE
            End If
            TxtMoneda4.TextoSQL(TxtMoneda4.Text)
        Else
            ' No valid key clears every field, including resetting the period boxes to their
            ' defaults.
            Limpiar()
            Exit Sub
        End If

    End Sub

End Class
End Namespace
