' Event handlers and loaders for the RangoRevaluo2 form, which collects range filters: two
' currency quote amounts, a default currency, from/to cost centre and branch, and paired from/to
' boxes for account, category, sub category and floor. MonedaPredeterminada binds the default
' currency into TextBox7, and decimalmoneda later reads TextBox7.Text, so the binding has to
' happen first. Each lookup box follows the same cycle. A '*' keypress opens Buscar_Tabla_Ultimo,
' and the code reads the choice back from the shared Campo_clave_tablas, Campo_numero_tablas and
' Campo_descripcion_tablas variables. Validated then turns the typed number into a key stored in
' Tag, treating 0 as not found. The Up and Down arrows move through the fields in a fixed chain.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Namespace Contabilidad
Partial Public Class RangoRevaluo2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the radio button's Tag into TxtMoneda1 and passes the same text to TextoSQL. Checked
    ''' is not tested, so this also runs when the button is being cleared, not only when it is
    ''' selected.
    ''' </summary>
    Private Sub rbCotizacion1Compra_CheckedChanged(sender As Object, e As EventArgs) Handles rbCotizacion1Compra.CheckedChanged
        TxtMoneda1.Text = rbCotizacion1Compra.Tag
        TxtMoneda1.TextoSQL(TxtMoneda1.Text)
    End Sub

    ''' <summary>
    ''' Same as the buy handler, but takes the sell button's Tag, so TxtMoneda1 holds whichever Tag
    ''' was written last.
    ''' </summary>
    Private Sub rbCotizacion1Venta_CheckedChanged(sender As Object, e As EventArgs) Handles rbCotizacion1Venta.CheckedChanged
        TxtMoneda1.Text = rbCotizacion1Venta.Tag
        TxtMoneda1.TextoSQL(TxtMoneda1.Text)
    End Sub

    ''' <summary>
    ''' Second quote pair: same pattern as the first, writing into TxtMoneda2 instead.
    ''' </summary>
    Private Sub rbCotizacion2Compra_CheckedChanged(sender As Object, e As EventArgs) Handles rbCotizacion2Compra.CheckedChanged
        TxtMoneda2.Text = rbCotizacion2Compra.Tag
        TxtMoneda2.TextoSQL(TxtMoneda2.Text)
    End Sub

    ''' <summary>
    ''' Sell side of the second pair. The value written last into TxtMoneda2 is the one that stays.
    ''' </summary>
    Private Sub rbCotizacion2Venta_CheckedChanged(sender As Object, e As EventArgs) Handles rbCotizacion2Venta.CheckedChanged
        TxtMoneda2.Text = rbCotizacion2Venta.Tag
        TxtMoneda2.TextoSQL(TxtMoneda2.Text)
    End Sub

    ''' <summary>
    ''' Loads the company's default currency through Predeterminado and binds it. The description
    ''' goes to Label20's Text, the number to TextBox7's Text and the code to TextBox7's Tag. Any
    ''' error is shown as a message instead of being raised.
    ''' </summary>
    Private Sub MonedaPredeterminada()
        Try
            Dim dsMoneda As New DataSet
            ' The empty DataSet created on the line above is discarded and replaced by the one
            ' Predeterminado returns.
            dsMoneda = Predeterminado("CODMONEDA", "NUMMONEDA", "DESMONEDA", "MONEDA", EmpCodigo, "PRIORIDAD")
            ' Bindings are cleared before they are added because WinForms throws when two bindings
            ' target the same property of one control, so calling this method a second time would
            ' fail without the clear.
            TextBox7.DataBindings.Clear()
            Label20.DataBindings.Clear()
            Label20.DataBindings.Add(New System.Windows.Forms.Binding("Text", dsMoneda, "Table.DESMONEDA"))
            TextBox7.DataBindings.Add(New System.Windows.Forms.Binding("Text", dsMoneda, "Table.NUMMONEDA"))
            TextBox7.DataBindings.Add(New System.Windows.Forms.Binding("Tag", dsMoneda, "Table.CODMONEDA"))
            ' Called only after the bindings are in place, so TextBox7 already shows the default
            ' currency when MonedaCotizacion runs.
            MonedaCotizacion()
        Catch ex As Exception
            Mensaje(ex.Message)
        Finally
            ' Finally runs after success and after a caught error alike, so a failed load can show
            ' both the error text and this warning when nothing was bound.
            If TextBox7.Text = "" Then
                Mensaje("No existe una moneda predeterminada, por favor ingrese una")
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Sets how many decimals both amount boxes show, based on the currency number in TextBox7, so
    ''' MonedaPredeterminada must have filled it first. Example: DECIMALES 0 gives candecimales 0.
    ''' Any non-zero value, such as 2 or 4, gives CANDECIMALESIMPORTE rather than the stored number.
    ''' </summary>
    Public Sub decimalmoneda()
        decimales = Descripcion_Tabla("DECIMALES", "MONEDA", "NUMMONEDA", TextBox7.Text, EmpCodigo)
        If decimales = 0 Then
            candecimales = 0
        Else
            candecimales = CANDECIMALESIMPORTE
        End If
        ' The amount boxes are unbound before the decimal count is set, so no earlier binding can
        ' overwrite their values afterwards.
        TxtMoneda1.DataBindings.Clear()
        TxtMoneda2.DataBindings.Clear()
        TxtMoneda1.TxtMonedaDecimales = candecimales
        TxtMoneda2.TxtMonedaDecimales = candecimales
    End Sub
    Public Sub SubCargarCentroDeCostos()
        Dim Ds As DataSet
        Dim c As New CentroCostos
        Dim f As Integer
        Ds = c.ComBoCentroDeCostos(EmpCodigo)
        f = Ds.Tables("Table").Rows.Count + 1
        Dim dr As DataRow
        dr = Ds.Tables("Table").NewRow()
        Ds.Tables("Table").Rows.Add(dr)
        Ds.Tables("Table").Rows(f - 1)("DESCENTRO") = "-- TODOS --"
        Ds.Tables("Table").Rows(f - 1)("NUMCENTRO") = "0"
        ComboDCC.DataSource = Ds
        ComboDCC.DisplayMember = "Table.DESCENTRO"
        ComboDCC.ValueMember = "Table.NUMCENTRO"
        ComboDCC.SelectedIndex = ComboDCC.Items.Count - 1
        Dim ds1 As DataSet
        ' The to combo gets its own copy of the data. Two combos bound to the same DataSet share
        ' one CurrencyManager in the form's BindingContext, so moving one would move the other.
        ds1 = Ds.Copy
        ComboHCC.DataSource = ds1
        ComboHCC.DisplayMember = "Table.DESCENTRO"
        ComboHCC.ValueMember = "Table.NUMCENTRO"
        ComboHCC.SelectedIndex = ComboHCC.Items.Count - 1
    End Sub

    Public Sub SubCargarSucursal()
        Dim Ds As DataSet
        Dim cSucursal As New Sucursal
        Dim f As Integer
        Ds = cSucursal.ComBoSucursal(EmpCodigo)

        f = Ds.Tables("Table").Rows.Count + 1
        Dim dr As DataRow
        dr = Ds.Tables("Table").NewRow()
        Ds.Tables("Table").Rows.Add(dr)
        Ds.Tables("Table").Rows(f - 1)("DESSUCURSAL") = "-- TODOS --"
        Ds.Tables("Table").Rows(f - 1)("NUMSUCURSAL") = "0"
        ComboDS.DataSource = Ds
        ComboDS.DisplayMember = "Table.DESSUCURSAL"
        ComboDS.ValueMember = "Table.NUMSUCURSAL"
        ComboDS.SelectedIndex = ComboDS.Items.Count - 1
        Dim ds1 As DataSet
        ' A separate copy keeps ComboHS's selection independent of ComboDS, for the same
        ' CurrencyManager reason as with the centres.
        ds1 = Ds.Copy
        ComboHS.DataSource = ds1
        ComboHS.DisplayMember = "Table.DESSUCURSAL"
        ComboHS.ValueMember = "Table.NUMSUCURSAL"
        ComboHS.SelectedIndex = ComboHS.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Lets only minus, dot, comma, digits, Backspace and Enter reach TxtMoneda3. Example: 'a' is
    ''' not found by InStr, so tecla becomes 0 and the key is swallowed. Enter passes the filter,
    ''' moves focus to cmdRango2 and is not marked handled.
    ''' </summary>
    Private Sub TxtMoneda3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMoneda3.KeyPress
        Dim tecla As Short = Asc(e.KeyChar)
        Dim letras = "-.,0123456789" & vbBack & vbCr
        If InStr(letras, Chr(tecla)) = 0 Then
            tecla = 0
        Else
            If tecla = 13 Then
                cmdRango2.Focus()
            End If
        End If
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' FlatCheckBox1 and FlatCheckBox2 behave as an either/or pair. Checking 1 unchecks 2 and
    ''' clears and locks TxtMoneda3. Unchecking either box does nothing, so both can end up
    ''' unchecked.
    ''' </summary>
    Private Sub FlatCheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles FlatCheckBox1.CheckedChanged
        If FlatCheckBox1.Checked = True Then
            FlatCheckBox2.Checked = False
            TxtMoneda3.Text = ""
            TxtMoneda3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checking 2 unchecks 1, clears TxtMoneda3 and enables it, then focuses it so a value can be
    ''' typed at once.
    ''' </summary>
    Private Sub FlatCheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles FlatCheckBox2.CheckedChanged
        If FlatCheckBox2.Checked = True Then
            FlatCheckBox1.Checked = False
            TxtMoneda3.Text = ""
            TxtMoneda3.Enabled = True
            TxtMoneda3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Checking 3 forces 4 on. Unchecking 3 leaves 4 as it is.
    ''' </summary>
    Private Sub FlatCheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles FlatCheckBox3.CheckedChanged
        If FlatCheckBox3.Checked = True Then
            FlatCheckBox4.Checked = True
        End If

    End Sub


    ''' <summary>
    ''' Clicking the picture closes the form.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Arrow keys walk the account fields: Up goes back to TxtMoneda2 and Down goes on to
    ''' TxtConta2.
    ''' </summary>
    Private Sub TxtConta1_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtConta1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtMoneda2.Focus()
            Case Keys.Down
                TxtConta2.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Enter moves to TxtConta2, and '*' (code 42) opens the account search, limited to accounts
    ''' joined to ACTIVOFiJO through CUENTAACTIVO. Unlike the category boxes, there is no character
    ''' filter here.
    ''' </summary>
    Private Sub TxtConta1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtConta1.KeyPress
        Dim tecla As Short = Asc(e.KeyChar)
        If tecla = 13 Then TxtConta2.Focus()
        If tecla = 42 Then
            '---------- Buscador----------------------
            Buscar_Tabla_Ultimo("PLANCUENTAS PL INNER JOIN ACTIVOFiJO af ON AF.CUENTAACTIVO = PL.CODPLANCUENTA ---", " RTRIM(PL.DESPLANCUENTA)", " DISTINCT PL.CODPLANCUENTA", "PL.NUMPLANCUENTA", "Buscar Cuenta del Bien", "", "", "", "", "", "", "", "", "", "", "")
            ' A zero key means the search closed without a choice, so the box and label stay as
            ' they were.
            If Campo_clave_tablas <> 0 Then
                TxtConta1.Tag = Campo_clave_tablas
                TxtConta1.SetText(Campo_numero_tablas)
                Label19.Text = Campo_descripcion_tablas
            End If
            ' Marking the key handled stops the '*' itself from being typed into the box.
            e.Handled = True
        End If
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Checks the typed account once focus leaves. The label is cleared first, so an empty or
    ''' rejected account leaves no stale description.
    ''' </summary>
    Private Sub TxtConta1_Validated(sender As Object, e As EventArgs) Handles TxtConta1.Validated
        Label19.Text = ""
        If TxtConta1.Cuenta <> "" Then
            ' The text " and asentable = 1" is appended to the company code, so only accounts with
            ' asentable = 1 return a non-zero key.
            TxtConta1.Tag = Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", TxtConta1.Cuenta, EmpCodigo & " and asentable = 1")
            If TxtConta1.Tag = 0 Then
                Mensaje("La cuenta contable no existe, Verifique!!!")
                ' On a failed lookup Cuenta is reset to "0" and the text is emptied, so the
                ' rejected number does not stay in the box.
                TxtConta1.Cuenta = "0"
                TxtConta1.Text = ""
                TxtConta1.Mask = TxtConta1.Mask
            Else
                ' On success the number is rewritten through SetText, and the description is
                ' fetched by the key just stored in Tag.
                TxtConta1.SetText(TxtConta1.Cuenta)
                Label19.Text = Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", TxtConta1.Tag, EmpCodigo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Up goes back to TxtConta1 and Down goes on to TxtConta3.
    ''' </summary>
    Private Sub TxtConta2_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtConta2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtConta1.Focus()
            Case Keys.Down
                TxtConta3.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Same keys as TxtConta1: Enter moves on to TxtConta3, and '*' opens the same account search,
    ''' whose result is shown in Label13.
    ''' </summary>
    Private Sub TxtConta2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtConta2.KeyPress
        Dim tecla As Short = Asc(e.KeyChar)
        If tecla = 13 Then TxtConta3.Focus()
        If tecla = 42 Then
            '---------- Buscador----------------------
            Buscar_Tabla_Ultimo("PLANCUENTAS PL INNER JOIN ACTIVOFiJO af ON AF.CUENTAACTIVO = PL.CODPLANCUENTA ---", "RTRIM(PL.DESPLANCUENTA)", "DISTINCT PL.CODPLANCUENTA", "PL.NUMPLANCUENTA", "Buscar Cuenta del Bien", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TxtConta2.Tag = Campo_clave_tablas
                TxtConta2.SetText(Campo_numero_tablas)
                Label13.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If tecla = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Validates the "to" account the same way as TxtConta1 and then checks the range order.
    ''' </summary>
    Private Sub TxtConta2_Validated(sender As Object, e As EventArgs) Handles TxtConta2.Validated
        Label13.Text = ""
        If TxtConta2.Cuenta <> "" Then
            TxtConta2.Tag = Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", TxtConta2.Cuenta, EmpCodigo & " and asentable = 1")
            If TxtConta2.Tag = 0 Then
                Mensaje("La cuenta contable no existe, Verifique!!!")
                TxtConta2.Cuenta = "0"
                TxtConta2.Text = ""
                TxtConta2.Mask = TxtConta2.Mask
            Else
                TxtConta2.SetText(TxtConta2.Cuenta)
                Label13.Text = Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", TxtConta2.Tag, EmpCodigo)
                ' The range check runs only when the "to" account is valid. An inverted range only
                ' warns and returns focus to the from box. Neither value is changed.
                If TxtConta1.Cuenta > TxtConta2.Cuenta Then
                    Mensaje("El Desde Cuenta del Bien es mayor que el Hasta Cuenta del Bien. Favor verificar.")
                    TxtConta1.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Up goes back to TxtConta4 and Down goes on to TextBox4.
    ''' </summary>
    Private Sub TextBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtConta4.Focus()
            Case Keys.Down
                TextBox4.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Only characters in StringCadena pass, so '*' and Enter must both be in it for search and
    ''' Enter to work. After a search tecla is set to 0, so the '*' is swallowed.
    ''' </summary>
    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim tecla As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(tecla)) = 0 Then
            tecla = 0
        Else
            If tecla = 13 Then
                TextBox4.Focus()
            End If
            If tecla = 42 Then
                '---------- Buscador----------------------
                Buscar_Tabla_Ultimo("CATEGORIAactivo", "desCATEGORIAactivo", "CODCATEGORIAactivo", "NUMCATEGORIAactivo", "Buscar Categoria", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                ' Non-zero key means a category was picked: the key goes to Tag, the number to
                ' Text and the description to Label21.
                If Campo_clave_tablas <> 0 Then
                    TextBox3.Tag = Campo_clave_tablas
                    TextBox3.Text = Campo_numero_tablas
                    Label21.Text = Campo_descripcion_tablas
                End If
                tecla = 0

            End If
        End If
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every focus loss, including when the box is empty. A zero key shows the message and
    ''' clears the text.
    ''' </summary>
    Private Sub TextBox3_Validated(sender As Object, e As EventArgs) Handles TextBox3.Validated
        TextBox3.Tag = Validar_Tabla("codCATEGORIAactivo", "CATEGORIAactivo", "NUMCATEGORIAactivo", TextBox3.Text, EmpCodigo)
        If TextBox3.Tag <> 0 Then
            Label21.Text = Descripcion_Tabla("descategoriaactivo", "categoriaactivo", "NUMCATEGORIAactivo", TextBox3.Text.Trim, EmpCodigo)
        Else
            Mensaje("Categoria no existe. Favor verificar.")
            TextBox3.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Up goes back to TextBox3 and Down goes on to TextBox5.
    ''' </summary>
    Private Sub TextBox4_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox4.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox3.Focus()
            Case Keys.Down
                TextBox5.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' "To" category: same filter and search as TextBox3, with the result shown in Label22.
    ''' </summary>
    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim tecla As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(tecla)) = 0 Then
            tecla = 0
        Else
            If tecla = 13 Then
                TextBox5.Focus()
            End If
            If tecla = 42 Then
                '---------- Buscador----------------------
                Buscar_Tabla_Ultimo("CATEGORIAactivo", "desCATEGORIAactivo", "CODCATEGORIAactivo", "NUMCATEGORIAactivo", "Buscar Categoria", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox4.Tag = Campo_clave_tablas
                    TextBox4.Text = Campo_numero_tablas
                    Label22.Text = Campo_descripcion_tablas
                End If
                tecla = 0

            End If
        End If
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Validates the "to" category, then compares it with the "from" box.
    ''' </summary>
    Private Sub TextBox4_Validated(sender As Object, e As EventArgs) Handles TextBox4.Validated
        TextBox4.Tag = Validar_Tabla("codCATEGORIAactivo", "CATEGORIAactivo", "NUMCATEGORIAactivo", TextBox4.Text, EmpCodigo)
        If TextBox4.Tag <> 0 Then
            Label22.Text = Descripcion_Tabla("descategoriaactivo", "categoriaactivo", "NUMCATEGORIAactivo", TextBox4.Text.Trim, EmpCodigo)
            ' The trimmed codes are compared as text, not as numbers. Example: "10" < "9" is true,
            ' so a from of 9 and a to of 10 triggers the warning.
            If TextBox4.Text.Trim < TextBox3.Text.Trim Then
                Mensaje("El Desde Categoria es mayor que el Hasta Categoria. Favor verificar.")
                TextBox3.Focus()
            End If
        Else
            Mensaje("Categoria no existe. Favor verificar.")
            TextBox4.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Up goes back to TextBox4 and Down goes on to TextBox9.
    ''' </summary>
    Private Sub TextBox5_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
            Case Keys.Down
                TextBox9.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' "From" sub category: the search uses SUBCATEGORIAACTIVO filtered by company, and the result
    ''' goes to Label23.
    ''' </summary>
    Private Sub TextBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox5.KeyPress
        Dim tecla As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(tecla)) = 0 Then
            tecla = 0
        Else
            If tecla = 13 Then
                TextBox9.Focus()
            End If
            If tecla = 42 Then
                '---------- Buscador----------------------
                Buscar_Tabla_Ultimo("SUBCATEGORIAACTIVO", "desSUBCATEGORIAACTIVO", "CODSUBCATEGORIAACTIVO", "NUMsubCATEGORIAACTIVO", "Buscar Sub Categoria", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox5.Tag = Campo_clave_tablas
                    TextBox5.Text = Campo_numero_tablas
                    Label23.Text = Campo_descripcion_tablas
                End If
                tecla = 0
            End If
        End If
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A zero key shows the message and clears the text. Label23 is left unchanged here.
    ''' </summary>
    Private Sub TextBox5_Validated(sender As Object, e As EventArgs) Handles TextBox5.Validated
        TextBox5.Tag = Validar_Tabla("codSUBCATEGORIAACTIVO", "SUBCATEGORIAACTIVO", "NUMsubCATEGORIAACTIVO", TextBox5.Text, EmpCodigo)
        If TextBox5.Tag <> 0 Then
            Label23.Text = Descripcion_Tabla("desSUBcategoriaACTIVO", "SUBcategoriaACTIVO", "NUMSUBCATEGORIAACTIVO", TextBox5.Text.Trim, EmpCodigo)
        Else
            Mensaje("Sub Categoria no existe. Favor verificar.")
            TextBox5.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Up goes back to TextBox5 and Down goes on to TextBox6.
    ''' </summary>
    Private Sub TextBox9_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox9.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox5.Focus()
            Case Keys.Down
                TextBox6.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' "To" sub category: same filter and search as TextBox5, with the result shown in Label24.
    ''' </summary>
    Private Sub TextBox9_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox9.KeyPress
        Dim tecla As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(tecla)) = 0 Then
            tecla = 0
        Else
            If tecla = 13 Then
                TextBox6.Focus()
            End If
            If tecla = 42 Then
                '---------- Buscador----------------------
                Buscar_Tabla_Ultimo("SUBCATEGORIAACTIVO", "desSUBCATEGORIAACTIVO", "CODSUBCATEGORIAACTIVO", "NUMsubCATEGORIAACTIVO", "Buscar Sub Categoria", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox9.Tag = Campo_clave_tablas
                    TextBox9.Text = Campo_numero_tablas
                    Label24.Text = Campo_descripcion_tablas
                End If
                tecla = 0
            End If
        End If
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Validates the "to" sub category. A non-zero key fills the description and then runs the
    ''' text-order range check against TextBox5.
    ''' </summary>
    Private Sub TextBox9_Validated(sender As Object, e As EventArgs) Handles TextBox9.Validated
        TextBox9.Tag = Validar_Tabla("codSUBCATEGORIAACTIVO", "SUBCATEGORIAACTIVO", "NUMsubCATEGORIAACTIVO", TextBox9.Text, EmpCodigo)
        If TextBox9.Tag <> 0 Then
            Label24.Text = Descripcion_Tabla("desSUBcategoriaACTIVO", "SUBcategoriaACTIVO", "NUMSUBCATEGORIAACTIVO", TextBox9.Text.Trim, EmpCodigo)
            ' Text comparison again: "2" is greater than "10", so that pair passes while 10 and 2
            ' in the other order would warn.
            If TextBox9.Text.Trim < TextBox5.Text.Trim Then
                Mensaje("El Desde Sub Categoria es mayor que el Hasta Sub Categoria. Favor verificar.")
                TextBox5.Focus()
            End If
        Else
            ' Unlike the other failure branches, this one also clears the description label.
            Mensaje("Sub Categoria no existe. Favor verificar.")
            TextBox9.Text = ""
            Label24.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Up goes back to TextBox9 and Down goes on to TextBox8.
    ''' </summary>
    Private Sub TextBox6_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox6.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox9.Focus()
            Case Keys.Down
                TextBox8.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' "From" floor: the '*' search reads the PISO table filtered by company, and the result goes
    ''' to Label25.
    ''' </summary>
    Private Sub TextBox6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox6.KeyPress
        Dim tecla As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(tecla)) = 0 Then
            tecla = 0
        Else
            If tecla = 13 Then
                TextBox8.Focus()
            End If
            If tecla = 42 Then
                '---------- Buscador----------------------
                Buscar_Tabla_Ultimo("PISO", "DESPISO", "CODPISO", "NUMPISO", "Buscar Piso", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox6.Tag = Campo_clave_tablas
                    TextBox6.Text = Campo_numero_tablas
                    Label25.Text = Campo_descripcion_tablas
                End If
                tecla = 0
            End If
        End If
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Looks up CODPISO for the typed floor number. A zero key shows the message and empties the
    ''' box.
    ''' </summary>
    Private Sub TextBox6_Validated(sender As Object, e As EventArgs) Handles TextBox6.Validated
        TextBox6.Tag = Validar_Tabla("CODPISO", "PISO", "NUMPISO", TextBox6.Text, EmpCodigo)
        If TextBox6.Tag <> 0 Then
            Label25.Text = Descripcion_Tabla("DESPISO", "PISO", "NUMPISO", TextBox6.Text.Trim, EmpCodigo)
        Else
            Mensaje("Piso no existe. Favor verificar.")
            TextBox6.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Up goes back to TextBox6 and Down goes on to TextBox12.
    ''' </summary>
    Private Sub TextBox8_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox8.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox6.Focus()
            Case Keys.Down
                TextBox12.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' "To" floor: same filter and search as TextBox6, with the result shown in Label26.
    ''' </summary>
    Private Sub TextBox8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox8.KeyPress
        Dim tecla As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(tecla)) = 0 Then
            tecla = 0
        Else
            If tecla = 13 Then
                TextBox12.Focus()
            End If
            If tecla = 42 Then
                '---------- Buscador----------------------
                Buscar_Tabla_Ultimo("PISO", "DESPISO", "CODPISO", "NUMPISO", "Buscar Piso", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox8.Tag = Campo_clave_tablas
                    TextBox8.Text = Campo_numero_tablas
                    Label26.Text = Campo_descripcion_tablas
                End If
                tecla = 0
            End If
        End If
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Validates the "to" floor, then compares it as text with TextBox6 and sends focus back to the
    ''' from box if the range is inverted.
    ''' </summary>
    Private Sub TextBox8_Validated(sender As Object, e As EventArgs) Handles TextBox8.Validated
        TextBox8.Tag = Validar_Tabla("CODPISO", "PISO", "NUMPISO", TextBox8.Text, EmpCodigo)
        If TextBox8.Tag <> 0 Then
            Label26.Text = Descripcion_Tabla("DESPISO", "PISO", "NUMPISO", TextBox8.Text.Trim, EmpCodigo)
            If TextBox8.Text.Trim < TextBox6.Text.Trim Then
                Mensaje("El Desde Piso es mayor que el Hasta Piso. Favor verificar.")
                TextBox6.Focus()
            End If
        Else
            Mensaje("Piso no existe. Favor verificar.")
            TextBox8.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' End of the arrow-key chain shown here: Up goes back to TextBox8 and Down goes on to
    ''' TextBox10.
    ''' </summary>
    Private Sub TextBox12_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox12.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox8.Focus()
            Case Keys.Down
                TextBox10.Focus()
        End Select
    End Sub

End Class
End Namespace
