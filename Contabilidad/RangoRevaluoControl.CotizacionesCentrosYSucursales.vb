' Drives a range-selection form: it loads the default currency and its decimal places, fills the
' Desde and Hasta combos for cost centres and branches, and checks each Desde/Hasta pair of
' account, category, subcategory and floor boxes. Each code box follows the same cycle. KeyPress
' filters keys, Enter moves on, and '*' opens the MdBuscador search, whose result is read back
' from the shared Campo_*_tablas values. Validated turns the typed number into a key in Tag plus a
' description label, and each Hasta box warns when it is below its Desde box. MonedaPredeterminada
' must run before decimalmoneda, which looks up decimals from the currency number that binding
' puts in TextBox7.
Namespace Contabilidad
Partial Public Class RangoRevaluoControl
    Inherits Form

    ''' <summary>
    ''' Copies this button's Tag into TxtMoneda2 and passes that text to TextoSQL. The handler does
    ''' not test Checked, so it also runs when the button is being cleared.
    ''' </summary>
    Private Sub rbCotizacion2Compra_CheckedChanged(sender As Object, e As EventArgs) Handles rbCotizacion2Compra.CheckedChanged
        TxtMoneda2.Text = rbCotizacion2Compra.Tag
        TxtMoneda2.TextoSQL(TxtMoneda2.Text)
    End Sub
    ''' <summary>
    ''' Same as the Compra handler but takes the Venta button's Tag; switching between the two
    ''' buttons runs both handlers.
    ''' </summary>
    Private Sub rbCotizacion2Venta_CheckedChanged(sender As Object, e As EventArgs) Handles rbCotizacion2Venta.CheckedChanged
        TxtMoneda2.Text = rbCotizacion2Venta.Tag
        TxtMoneda2.TextoSQL(TxtMoneda2.Text)
    End Sub
    ''' <summary>
    ''' Binds TextBox7 and Label20 to the default currency row and then loads the quotation through
    ''' MonedaCotizacion. Errors are caught and shown with Mensaje rather than raised to the caller.
    ''' </summary>
    Private Sub MonedaPredeterminada()
        Dim ErrorCarga As Boolean = False
        Try

            'MONEDA PREDETERMINADA 

            Dim Ds_MonedaP As New DataSet

            ' Returns a DataSet whose table is named "Table", which is why every binding path
            ' below starts with "Table.".
            Ds_MonedaP = sentFuncion.Predeterminado("CODMONEDA", "NUMMONEDA", "DESMONEDA", "MONEDA", EmpCodigo, "PRIORIDAD")

            ' Bindings are cleared first because WinForms throws when a second binding is added
            ' for the same property, so a repeated call would otherwise fail.
            TextBox7.DataBindings.Clear()
            Label20.DataBindings.Clear()

            Label20.DataBindings.Add(New Binding("Text", Ds_MonedaP, "Table.DESMONEDA"))
            ' TextBox7 shows the currency number in Text and keeps its internal code in Tag.
            ' decimalmoneda relies on the number in Text.
            TextBox7.DataBindings.Add(New Binding("Text", Ds_MonedaP, "Table.NUMMONEDA"))
            TextBox7.DataBindings.Add(New Binding("Tag", Ds_MonedaP, "Table.CODMONEDA"))

            MonedaCotizacion()

        Catch ex As Exception
            ErrorCarga = True
            Mensaje(ex.Message)
        Finally
            ' Finally runs even after an error. The no-default message is shown only when the
            ' lookup did not fail and TextBox7 is still empty. If the error comes before
            ' MonedaCotizacion, that call is skipped.
            If Not ErrorCarga AndAlso TextBox7.Text = "" Then Mensaje("No existe una moneda predeterminada, por favor ingrese una")
        End Try
    End Sub
    ''' <summary>
    ''' Sets the shared decimales and candecimales fields from the currency now in TextBox7, then
    ''' applies candecimales to both amount boxes.
    ''' </summary>
    Public Sub decimalmoneda()

        ' Looks up the DECIMALES column of the MONEDA row whose NUMMONEDA equals TextBox7.Text for
        ' the current company. An empty TextBox7 means no default currency was loaded first.
        decimales = sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "NUMMONEDA", TextBox7.Text, EmpCodigo)

        ' This is an on/off switch: zero gives whole amounts, and any other value gives the fixed
        ' CANDECIMALESIMPORTE precision rather than the stored count.
        If decimales = 0 Then
            candecimales = 0
        Else
            candecimales = CANDECIMALESIMPORTE
        End If

        ' Bindings are dropped before the decimal setting changes, so nothing bound can write a
        ' value back into these boxes afterwards.
        TxtMoneda1.DataBindings.Clear()
        TxtMoneda2.DataBindings.Clear()

        TxtMoneda1.TxtMonedaDecimales = candecimales
        TxtMoneda2.TxtMonedaDecimales = candecimales

    End Sub

    '----------------- CONTROL DE CENTROS DE COSTO -------------
    Public Sub SubCargarCentroDeCostos()
        Dim NuevoCentro As New SentCentroCostos.CentroCostos

        'Combo Desde
        Dim DsComboDesdeCC As DataSet = NuevoCentro.ComBoCentroDeCostos(EmpCodigo)

        ' Holds the row count after the append. With 5 centres it is 6, so Rows(5) is the new row;
        ' with an empty table it is 1, and Rows(0) is the new row.
        Dim cantcentro As Integer = DsComboDesdeCC.Tables("Table").Rows.Count + 1
        Dim dr As DataRow
        dr = DsComboDesdeCC.Tables("Table").NewRow
        DsComboDesdeCC.Tables("Table").Rows.Add(dr)

        DsComboDesdeCC.Tables("Table").Rows(cantcentro - 1).Item("DESCENTRO") = "-- TODOS --"
        DsComboDesdeCC.Tables("Table").Rows(cantcentro - 1).Item("NUMCENTRO") = "0"

        ComboDCC.DataSource = DsComboDesdeCC
        ComboDCC.DisplayMember = "Table.DESCENTRO"
        ComboDCC.ValueMember = "Table.NUMCENTRO"
        ComboDCC.SelectedIndex = ComboDCC.Items.Count - 1


        'Combo Hasta
        Dim DsComboHastaCC As DataSet = DsComboDesdeCC.Copy

        ComboHCC.DataSource = DsComboHastaCC
        ComboHCC.DisplayMember = "Table.DESCENTRO"
        ComboHCC.ValueMember = "Table.NUMCENTRO"
        ComboHCC.SelectedIndex = ComboHCC.Items.Count - 1
    End Sub

    'SUCURSAL 
    Public Sub SubCargarSucursal()
        Dim NuevaSucursal As New SentSucursal.Sucursal

        'Combo Desde
        Dim DsComboDesdeS As DataSet = NuevaSucursal.ComBoSucursal(EmpCodigo)
        ' One more than the branch count, so cantsucu - 1 indexes the row added just below, for
        ' example index 3 when there were 3 branches.
        Dim cantsucu As Integer = DsComboDesdeS.Tables("Table").Rows.Count + 1
        Dim dr As DataRow
        dr = DsComboDesdeS.Tables("Table").NewRow
        DsComboDesdeS.Tables("Table").Rows.Add(dr)

        DsComboDesdeS.Tables("Table").Rows(cantsucu - 1).Item("DESSUCURSAL") = "-- TODOS --"
        DsComboDesdeS.Tables("Table").Rows(cantsucu - 1).Item("NUMSUCURSAL") = "0"

        ComboDS.DataSource = DsComboDesdeS
        ComboDS.DisplayMember = "Table.DESSUCURSAL"
        ComboDS.ValueMember = "Table.NUMSUCURSAL"
        ComboDS.SelectedIndex = ComboDS.Items.Count - 1


        'Combo Hasta
        Dim DsComboHastaS As DataSet = DsComboDesdeS.Copy

        ComboHS.DataSource = DsComboHastaS
        ComboHS.DisplayMember = "Table.DESSUCURSAL"
        ComboHS.ValueMember = "Table.NUMSUCURSAL"
        ComboHS.SelectedIndex = ComboHS.Items.Count - 1
    End Sub

#Region "Cotizacion 3"

    ''' <summary>
    ''' Lets through only minus, dot, comma, digits, backspace and Enter; every other key is
    ''' swallowed by setting Handled.
    ''' </summary>
    Private Sub TxtMoneda3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMoneda3.KeyPress
        Dim AsciiNumber As Short = Asc(e.KeyChar)
        ' Chr(Keys.Back) is the backspace character (8). Without it the user could not delete
        ' typed characters.
        Dim Cadena As Object = "-.,0123456789" & Chr(Keys.Back) & Chr(13)
        If InStr(Cadena, Chr(AsciiNumber)) = 0 Then
            AsciiNumber = 0
        Else
            ' Enter moves focus to cmdRango2 but is not marked handled, so the key still reaches
            ' the box.
            If AsciiNumber = 13 Then
                cmdRango2.Focus()
            End If
        End If
        If AsciiNumber = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Together with FlatCheckBox2 this acts as an either/or choice. Checking this box clears and
    ''' locks TxtMoneda3; unchecking it does nothing, so both boxes can end up unchecked.
    ''' </summary>
    Private Sub FlatCheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles FlatCheckBox1.CheckedChanged
        If FlatCheckBox1.Checked = True Then
            ' Unchecking FlatCheckBox2 re-enters its handler, which returns at once because it
            ' only acts when checked, so the two handlers cannot loop.
            FlatCheckBox2.Checked = False
            TxtMoneda3.Text = ""
            TxtMoneda3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The opposite choice: this box opens TxtMoneda3 for a typed value and puts the cursor there.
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
    ''' Checking this box forces FlatCheckBox4 on. Unchecking it leaves FlatCheckBox4 as it was.
    ''' </summary>
    Private Sub FlatCheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles FlatCheckBox3.CheckedChanged
        If FlatCheckBox3.Checked = True Then
            FlatCheckBox4.Checked = True
        End If
    End Sub

#End Region

    '------ EVENTOS DE CONTROLES 
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

#Region "GRUPO 1"

    ' -------------------  EVENTOS CONTROL---------------
    '--- CUENTA BIEN (CUENTA ACTIVO)
    Private Sub TxtConta1_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtConta1.KeyDown
        ' Up and Down arrows walk a fixed chain: TxtMoneda2, TxtConta1, TxtConta2, TxtConta3.
        ' Changing field order means editing each neighbour's KeyDown.
        Select Case e.KeyCode
            Case Keys.Up
                TxtMoneda2.Focus()
            Case Keys.Down
                TxtConta2.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Unlike the group 2 boxes, no character filter applies here; only Enter and '*' are treated
    ''' specially.
    ''' </summary>
    Private Sub TxtConta1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtConta1.KeyPress
        Dim AsciiNumber As Short = Asc(e.KeyChar)

        If AsciiNumber = 13 Then
            TxtConta2.Focus()
        End If
        ' '*' (42) opens the account search. A zero Campo_clave_tablas afterwards means nothing
        ' was picked, and the box keeps its value.
        If AsciiNumber = 42 Then
            MdBuscador.Buscar_Tabla_Ultimo("PLANCUENTAS PL INNER JOIN ACTIVOFiJO af ON AF.CUENTAACTIVO = PL.CODPLANCUENTA ---", " RTRIM(PL.DESPLANCUENTA)", " DISTINCT PL.CODPLANCUENTA", "PL.NUMPLANCUENTA", "Buscar Cuenta del Bien", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TxtConta1.Tag = Campo_clave_tablas
                TxtConta1.SetText(Campo_numero_tablas)
                Label19.Text = Campo_descripcion_tablas
            End If
            ' The '*' is swallowed whether or not a result was picked, so it never lands in the
            ' account mask.
            e.Handled = True
        End If

        If AsciiNumber = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Runs when focus leaves the box. It resolves the typed account to its key in Tag and shows
    ''' its description; an empty Cuenta leaves Tag untouched.
    ''' </summary>
    Private Sub TxtConta1_Validated(sender As Object, e As EventArgs) Handles TxtConta1.Validated
        Label19.Text = ""

        If TxtConta1.Cuenta <> "" Then
            ' The extra "and asentable = 1" is appended after the company code, so only accounts
            ' marked asentable are found. Any other account yields 0.
            TxtConta1.Tag = sentFuncion.Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", TxtConta1.Cuenta, EmpCodigo & " and asentable = 1")
            If TxtConta1.Tag = 0 Then
                Mensaje("La cuenta contable no existe, Verifique!!!")
                ' On a miss the account is reset to "0" and the visible text cleared, so a later
                ' read of Tag or Cuenta does not carry the rejected number.
                TxtConta1.Cuenta = "0"
                TxtConta1.Text = ""
                TxtConta1.Mask = TxtConta1.Mask
            Else
                TxtConta1.SetText(TxtConta1.Cuenta)
                ' The description is fetched by the key just stored in Tag, not by the typed
                ' number.
                Label19.Text = sentFuncion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", TxtConta1.Tag, EmpCodigo)
            End If
        End If
    End Sub

    '--- HASTA CUENTA BIEN (CUENTA ACTIVO)
    Private Sub TxtConta2_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtConta2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtConta1.Focus()
            Case Keys.Down
                TxtConta3.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Mirrors TxtConta1_KeyPress but fills TxtConta2 and Label13.
    ''' </summary>
    Private Sub TxtConta2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtConta2.KeyPress
        Dim AsciiNumber As Short = Asc(e.KeyChar)

        If AsciiNumber = 13 Then
            TxtConta3.Focus()
        End If
        If AsciiNumber = 42 Then
            MdBuscador.Buscar_Tabla_Ultimo("PLANCUENTAS PL INNER JOIN ACTIVOFiJO af ON AF.CUENTAACTIVO = PL.CODPLANCUENTA ---", "RTRIM(PL.DESPLANCUENTA)", "DISTINCT PL.CODPLANCUENTA", "PL.NUMPLANCUENTA", "Buscar Cuenta del Bien", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TxtConta2.Tag = Campo_clave_tablas
                TxtConta2.SetText(Campo_numero_tablas)
                Label13.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If

        If AsciiNumber = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same lookup as TxtConta1_Validated, plus the range check, which only runs when the Hasta
    ''' account exists.
    ''' </summary>
    Private Sub TxtConta2_Validated(sender As Object, e As EventArgs) Handles TxtConta2.Validated
        Label13.Text = ""

        If TxtConta2.Cuenta <> "" Then
            TxtConta2.Tag = sentFuncion.Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", TxtConta2.Cuenta, EmpCodigo & " and asentable = 1")
            If TxtConta2.Tag = 0 Then
                Mensaje("La cuenta contable no existe, Verifique!!!")
                TxtConta2.Cuenta = "0"
                TxtConta2.Text = ""
                TxtConta2.Mask = TxtConta2.Mask
            Else
                TxtConta2.SetText(TxtConta2.Cuenta)
                Label13.Text = sentFuncion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", TxtConta2.Tag, EmpCodigo)

                ' Only warns and moves focus back to the Desde box; both values are kept as typed.
                If TxtConta1.Cuenta > TxtConta2.Cuenta Then
                    Mensaje("El Desde Cuenta del Bien es mayor que el Hasta Cuenta del Bien. Favor verificar.")
                    TxtConta1.Focus()
                End If
            End If
        End If
    End Sub
#End Region


#Region "GRUPO 2"

    ' -------------------  EVENTOS CONTROL---------------
    '--- CATEGORIA ACTIVO
    Private Sub TextBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox3.KeyDown
        ' Group 2 arrow chain: TxtConta4, TextBox3, TextBox4, TextBox5, TextBox9, TextBox6,
        ' TextBox8, TextBox12, TextBox10.
        Select Case e.KeyCode
            Case Keys.Up
                TxtConta4.Focus()
            Case Keys.Down
                TextBox4.Focus()
        End Select
    End Sub
    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim AsciiNumber As Short = Asc(e.KeyChar)

        ' Any character missing from the shared StringCadena is turned into 0 and swallowed at the
        ' end. Enter and '*' get their special handling only if StringCadena contains them.
        If InStr(StringCadena, Chr(AsciiNumber)) = 0 Then
            AsciiNumber = 0
        Else
            If AsciiNumber = 13 Then
                TextBox4.Focus()
            End If
            If AsciiNumber = 42 Then
                MdBuscador.Buscar_Tabla_Ultimo("CATEGORIAactivo", "desCATEGORIAactivo", "CODCATEGORIAactivo", "NUMCATEGORIAactivo", "Buscar Categoria", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox3.Tag = Campo_clave_tablas
                    TextBox3.Text = Campo_numero_tablas
                    Label21.Text = Campo_descripcion_tablas
                End If
                ' Zeroing here swallows the '*' after the search, so it is not typed into the box.
                AsciiNumber = 0
            End If
        End If

        If AsciiNumber = 0 Then
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Looks up the typed category number for the current company. A zero Tag means it does not
    ''' exist, and the text is cleared.
    ''' </summary>
    Private Sub TextBox3_Validated(sender As Object, e As EventArgs) Handles TextBox3.Validated
        TextBox3.Tag = sentFuncion.Validar_Tabla("codCATEGORIAactivo", "CATEGORIAactivo", "NUMCATEGORIAactivo", TextBox3.Text, EmpCodigo)
        If TextBox3.Tag <> 0 Then
            Label21.Text = sentFuncion.Descripcion_Tabla("descategoriaactivo", "categoriaactivo", "NUMCATEGORIAactivo", TextBox3.Text.Trim, EmpCodigo)
        Else
            Mensaje("Categoria no existe. Favor verificar.")
            TextBox3.Text = ""
        End If
    End Sub

    '--- CATEGORIA ACTIVO
    Private Sub TextBox4_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox4.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox3.Focus()
            Case Keys.Down
                TextBox5.Focus()
        End Select
    End Sub
    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim AsciiNumber As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(AsciiNumber)) = 0 Then
            AsciiNumber = 0
        Else
            If AsciiNumber = 13 Then
                TextBox5.Focus()
            End If
            If AsciiNumber = 42 Then
                MdBuscador.Buscar_Tabla_Ultimo("CATEGORIAactivo", "desCATEGORIAactivo", "CODCATEGORIAactivo", "NUMCATEGORIAactivo", "Buscar Categoria", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox4.Tag = Campo_clave_tablas
                    TextBox4.Text = Campo_numero_tablas
                    Label22.Text = Campo_descripcion_tablas
                End If
                AsciiNumber = 0
            End If
        End If

        If AsciiNumber = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox4_Validated(sender As Object, e As EventArgs) Handles TextBox4.Validated
        TextBox4.Tag = sentFuncion.Validar_Tabla("codCATEGORIAactivo", "CATEGORIAactivo", "NUMCATEGORIAactivo", TextBox4.Text, EmpCodigo)
        If TextBox4.Tag <> 0 Then
            Label22.Text = sentFuncion.Descripcion_Tabla("descategoriaactivo", "categoriaactivo", "NUMCATEGORIAactivo", TextBox4.Text.Trim, EmpCodigo)
            ' The check compares trimmed text, character by character, not numbers. A Hasta of
            ' "10" against a Desde of "9" triggers the message because "1" sorts before "9".
            If TextBox4.Text.Trim < TextBox3.Text.Trim Then
                Mensaje("El Desde Categoria es mayor que el Hasta Categoria. Favor verificar.")
                TextBox3.Focus()
            End If
        Else
            Mensaje("Categoria no existe. Favor verificar.")
            TextBox4.Text = ""
        End If
    End Sub


    '--- SUB CATEGORIA ACTIVO
    Private Sub TextBox5_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
            Case Keys.Down
                TextBox9.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Same filter-and-search cycle as the category boxes, but searching SUBCATEGORIAACTIVO and
    ''' filling Label23.
    ''' </summary>
    Private Sub TextBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox5.KeyPress
        Dim AsciiNumber As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(AsciiNumber)) = 0 Then
            AsciiNumber = 0
        Else
            If AsciiNumber = 13 Then
                TextBox9.Focus()
            End If
            If AsciiNumber = 42 Then
                MdBuscador.Buscar_Tabla_Ultimo("SUBCATEGORIAACTIVO", "desSUBCATEGORIAACTIVO", "CODSUBCATEGORIAACTIVO", "NUMsubCATEGORIAACTIVO", "Buscar Sub Categoria", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox5.Tag = Campo_clave_tablas
                    TextBox5.Text = Campo_numero_tablas
                    Label23.Text = Campo_descripcion_tablas
                End If
                AsciiNumber = 0
            End If
        End If

        If AsciiNumber = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox5_Validated(sender As Object, e As EventArgs) Handles TextBox5.Validated
        ' The code is stored in Tag and the description fetched by the trimmed number. On a miss
        ' the text is cleared so the box holds no invalid number.
        TextBox5.Tag = sentFuncion.Validar_Tabla("codSUBCATEGORIAACTIVO", "SUBCATEGORIAACTIVO", "NUMsubCATEGORIAACTIVO", TextBox5.Text, EmpCodigo)
        If TextBox5.Tag <> 0 Then
            Label23.Text = sentFuncion.Descripcion_Tabla("desSUBcategoriaACTIVO", "SUBcategoriaACTIVO", "NUMSUBCATEGORIAACTIVO", TextBox5.Text.Trim, EmpCodigo)
        Else
            Mensaje("Sub Categoria no existe. Favor verificar.")
            TextBox5.Text = ""
        End If
    End Sub

    '--- SUB CATEGORIA ACTIVO
    Private Sub TextBox9_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox9.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox5.Focus()
            Case Keys.Down
                TextBox6.Focus()
        End Select
    End Sub
    Private Sub TextBox9_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox9.KeyPress
        Dim AsciiNumber As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(AsciiNumber)) = 0 Then
            AsciiNumber = 0
        Else
            If AsciiNumber = 13 Then
                TextBox6.Focus()
            End If
            If AsciiNumber = 42 Then
                MdBuscador.Buscar_Tabla_Ultimo("SUBCATEGORIAACTIVO", "desSUBCATEGORIAACTIVO", "CODSUBCATEGORIAACTIVO", "NUMsubCATEGORIAACTIVO", "Buscar Sub Categoria", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox9.Tag = Campo_clave_tablas
                    TextBox9.Text = Campo_numero_tablas
                    Label24.Text = Campo_descripcion_tablas
                End If
                AsciiNumber = 0
            End If
        End If

        If AsciiNumber = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox9_Validated(sender As Object, e As EventArgs) Handles TextBox9.Validated
        TextBox9.Tag = sentFuncion.Validar_Tabla("codSUBCATEGORIAACTIVO", "SUBCATEGORIAACTIVO", "NUMsubCATEGORIAACTIVO", TextBox9.Text, EmpCodigo)
        If TextBox9.Tag <> 0 Then
            Label24.Text = sentFuncion.Descripcion_Tabla("desSUBcategoriaACTIVO", "SUBcategoriaACTIVO", "NUMSUBCATEGORIAACTIVO", TextBox9.Text.Trim, EmpCodigo)
            ' As with categories, the Hasta text is compared as text against the Desde text. The
            ' user is sent back to TextBox5 but nothing is cleared.
            If TextBox9.Text.Trim < TextBox5.Text.Trim Then
                Mensaje("El Desde Sub Categoria es mayor que el Hasta Sub Categoria. Favor verificar.")
                TextBox5.Focus()
            End If
        Else
            Mensaje("Sub Categoria no existe. Favor verificar.")
            TextBox9.Text = ""
            ' This box also blanks its label on a miss, so no description from an earlier valid
            ' value remains.
            Label24.Text = ""
        End If
    End Sub

    '---- Piso
    Private Sub TextBox6_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox6.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox9.Focus()
            Case Keys.Down
                TextBox8.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Floor box: the same StringCadena filter, with Enter moving to TextBox8 and '*' searching the
    ''' PISO table.
    ''' </summary>
    Private Sub TextBox6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox6.KeyPress

        Dim AsciiNumber As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(AsciiNumber)) = 0 Then
            AsciiNumber = 0
        Else
            If AsciiNumber = 13 Then
                TextBox8.Focus()
            End If
            If AsciiNumber = 42 Then
                MdBuscador.Buscar_Tabla_Ultimo("PISO", "DESPISO", "CODPISO", "NUMPISO", "Buscar Piso", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox6.Tag = Campo_clave_tablas
                    TextBox6.Text = Campo_numero_tablas
                    Label25.Text = Campo_descripcion_tablas
                End If
                AsciiNumber = 0
            End If
        End If

        If AsciiNumber = 0 Then
            e.Handled = True
        End If

    End Sub
    Private Sub TextBox6_Validated(sender As Object, e As EventArgs) Handles TextBox6.Validated
        ' Resolves the floor number to CODPISO in Tag. Zero clears the box and shows the not-found
        ' message.
        TextBox6.Tag = sentFuncion.Validar_Tabla("CODPISO", "PISO", "NUMPISO", TextBox6.Text, EmpCodigo)
        If TextBox6.Tag <> 0 Then
            Label25.Text = sentFuncion.Descripcion_Tabla("DESPISO", "PISO", "NUMPISO", TextBox6.Text.Trim, EmpCodigo)
        Else
            Mensaje("Piso no existe. Favor verificar.")
            TextBox6.Text = ""
        End If
    End Sub
    Private Sub TextBox8_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox8.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox6.Focus()
            Case Keys.Down
                TextBox12.Focus()
        End Select
    End Sub
    Private Sub TextBox8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox8.KeyPress
        Dim AsciiNumber As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(AsciiNumber)) = 0 Then
            AsciiNumber = 0
        Else
            If AsciiNumber = 13 Then
                TextBox12.Focus()
            End If
            If AsciiNumber = 42 Then
                MdBuscador.Buscar_Tabla_Ultimo("PISO", "DESPISO", "CODPISO", "NUMPISO", "Buscar Piso", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox8.Tag = Campo_clave_tablas
                    TextBox8.Text = Campo_numero_tablas
                    Label26.Text = Campo_descripcion_tablas
                End If
                AsciiNumber = 0
            End If
        End If

        If AsciiNumber = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox8_Validated(sender As Object, e As EventArgs) Handles TextBox8.Validated
        TextBox8.Tag = sentFuncion.Validar_Tabla("CODPISO", "PISO", "NUMPISO", TextBox8.Text, EmpCodigo)
        If TextBox8.Tag <> 0 Then
            Label26.Text = sentFuncion.Descripcion_Tabla("DESPISO", "PISO", "NUMPISO", TextBox8.Text.Trim, EmpCodigo)
            ' Text-order check between the Hasta floor and the Desde floor in TextBox6. It only
            ' warns and returns focus to TextBox6.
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
    ''' Last link of the group 2 arrow chain: Up returns to TextBox8 and Down moves on to TextBox10.
    ''' </summary>
    Private Sub TextBox12_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox12.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox8.Focus()
            Case Keys.Down
                TextBox10.Focus()
        End Select
    End Sub

#End Region


End Class
End Namespace
