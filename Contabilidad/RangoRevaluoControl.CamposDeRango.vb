' Handles keyboard entry and validation for the paired from/to fields of a range filter on this
' form: brand, asset colour, product state, department and, through two account controls, a
' chart-of-accounts range. Each field runs the same cycle. KeyDown moves focus with the arrow
' keys. KeyPress filters characters, sends Enter to the next field and opens a search on '*'.
' Validated resolves the typed number to a key kept in Tag and a description shown in a label. The
' search leaves its pick in the shared Campo_clave_tablas, Campo_numero_tablas and
' Campo_descripcion_tablas, which each handler reads right after the call, and the second field of
' each pair warns when the range is reversed.
Imports Funcion
Namespace Contabilidad
Partial Public Class RangoRevaluoControl
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------
    '   Funcion(es) encargada(s) de contener la clase de conexion c/r Base de Datos
    '               Funcion Conexcion
    '------------------------------------------------------------------------------------------------

    Private Sub TextBox12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox12.KeyPress

        ' Int16 holds the character code; every later test in this handler reads this variable
        ' rather than e.KeyChar, so rewriting it to 0 changes what happens to the key.
        Dim numeroAscii As Int16
        numeroAscii = Asc(e.KeyChar)

        '13 = ENTER
        If InStr(StringCadena, Chr(numeroAscii)) = 0 Then
            ' A character missing from StringCadena becomes code 0 and is swallowed at the end.
            ' Because this runs before the Enter and '*' tests, those keys only act if
            ' StringCadena contains them too.
            numeroAscii = 0
        End If

        ' Enter moves to TextBox10, the upper end of the brand range. Handled is left False for
        ' Enter, so the text box still receives the key.
        If numeroAscii = 13 Then
            TextBox10.Focus()
        End If

        If numeroAscii = Asc("*") Then

            ' Opens the brand search filtered by CODEMPRESA; the chosen row comes back through the
            ' shared Campo_*_tablas fields, not as a return value.
            Buscar_Tabla_Ultimo("MARCA", "DESMARCA", "CODMARCA", "NUMMARCA", "Buscar Marca", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")

            ' A zero key means nothing was picked, so the field keeps its previous number, key and
            ' label.
            If Campo_clave_tablas <> 0 Then
                TextBox12.Tag = Campo_clave_tablas
                TextBox12.Text = Campo_numero_tablas
                Label31.Text = Campo_descripcion_tablas
            End If

            ' Zeroing here makes the final check swallow the '*', so it never lands in the text.
            numeroAscii = 0

        End If

        If numeroAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox12_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox12.Validated

        ' Validar_Tabla matches the typed number against NUMMARCA for the current company and
        ' returns a key into Tag; every Validated handler here treats 0 as not found.
        TextBox12.Tag = sentFuncion.Validar_Tabla("CODMARCA", "MARCA", "NUMMARCA", TextBox12.Text, EmpCodigo)

        If TextBox12.Tag <> 0 Then
            Label31.Text = sentFuncion.Descripcion_Tabla("DESMARCA", "MARCA", "NUMMARCA", TextBox12.Text.Trim, EmpCodigo)
        Else
            Mensaje("Marca no existe. Favor verificar.")
            ' Only the text is cleared; Label31 keeps whatever description it showed before, and
            ' Tag stays 0.
            TextBox12.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Up and Down follow the same order Enter uses: TextBox12, TextBox10, TextBox11, TextBox17,
    ''' TextBox13, TextBox14, TextBox15, TextBox16, so arrows and Enter agree on the sequence.
    ''' </summary>
    Private Sub TextBox10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox10.KeyDown

        If e.KeyCode = Keys.Up Then
            TextBox12.Focus()
        End If

        If e.KeyCode = Keys.Down Then
            TextBox11.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same filter, Enter and '*' scheme as TextBox12, for the upper brand bound; Enter advances to
    ''' TextBox11.
    ''' </summary>
    Private Sub TextBox10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox10.KeyPress

        Dim numeroAscii As Int16
        numeroAscii = Asc(e.KeyChar)

        '13 = ENTER
        If InStr(StringCadena, Chr(numeroAscii)) = 0 Then
            numeroAscii = 0
        End If

        If numeroAscii = 13 Then
            TextBox11.Focus()
        End If

        If numeroAscii = Asc("*") Then

            Buscar_Tabla_Ultimo("MARCA", "DESMARCA", "CODMARCA", "NUMMARCA", "Buscar Marca", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")

            If Campo_clave_tablas <> 0 Then
                TextBox10.Tag = Campo_clave_tablas
                TextBox10.Text = Campo_numero_tablas
                Label30.Text = Campo_descripcion_tablas
            End If

            numeroAscii = 0

        End If

        If numeroAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Resolves the upper brand bound and, only when it is valid, checks the range order against
    ''' TextBox12.
    ''' </summary>
    Private Sub TextBox10_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox10.Validated

        TextBox10.Tag = sentFuncion.Validar_Tabla("codmarca", "MARCA", "NUMMARCA", TextBox10.Text, EmpCodigo)


        If TextBox10.Tag <> 0 Then
            Label30.Text = sentFuncion.Descripcion_Tabla("DESMARCA", "MARCA", "NUMMARCA", TextBox10.Text.Trim, EmpCodigo)
            ' The trimmed texts are compared as strings: with TextBox12 = "B" and TextBox10 = "A",
            ' "A" < "B" is true, so the warning appears.
            If TextBox10.Text.Trim < TextBox12.Text.Trim Then
                Mensaje("El Desde Marca es mayor que el Hasta Marca. Favor verificar.")
                ' Focus goes back to the lower bound, but neither value is changed; the user must
                ' correct the range.
                TextBox12.Focus()
            End If
        Else
            Mensaje("Marca no existe. Favor verificar.")
            TextBox10.Text = ""
        End If

    End Sub


    Private Sub TextBox11_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox11.KeyDown

        If e.KeyCode = Keys.Up Then
            TextBox10.Focus()
        End If

        If e.KeyCode = Keys.Down Then
            ' Down leaves the colour lower bound for TextBox17, its upper bound, matching the
            ' Enter route.
            TextBox17.Focus()
        End If

    End Sub


    ''' <summary>
    ''' The colour pair (TextBox11 lower, TextBox17 upper) repeats the brand scheme against the
    ''' COLORACTIVO table.
    ''' </summary>
    Private Sub TextBox11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox11.KeyPress

        Dim numeroAscii As Int16
        numeroAscii = Asc(e.KeyChar)

        '13 = ENTER
        If InStr(StringCadena, Chr(numeroAscii)) = 0 Then
            numeroAscii = 0
        End If

        If numeroAscii = 13 Then
            TextBox17.Focus()
        End If

        If numeroAscii = Asc("*") Then

            Buscar_Tabla_Ultimo("COLORACTIVO", "DESCOLORACTIVO", "CODCOLORACTIVO", "NUMCOLORACTIVO", "Buscar Color Activo", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")

            If Campo_clave_tablas <> 0 Then
                TextBox11.Tag = Campo_clave_tablas
                TextBox11.Text = Campo_numero_tablas
                Label29.Text = Campo_descripcion_tablas
            End If

            numeroAscii = 0

        End If

        If numeroAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox11_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox11.Validated

        ' Unlike the brand fields, the colour text is trimmed before validation, so surrounding
        ' spaces do not cause a miss.
        TextBox11.Tag = sentFuncion.Validar_Tabla("codCOLORACTIVO", "COLORACTIVO", "NUMCOLORACTIVO", TextBox11.Text.Trim, EmpCodigo)

        If TextBox11.Tag <> 0 Then
            Label29.Text = sentFuncion.Descripcion_Tabla("DESCOLORACTIVO", "COLORACTIVO", "NUMCOLORACTIVO", TextBox11.Text.Trim, EmpCodigo)
        Else
            Mensaje("Color no existe. Favor verificar.")
            ' On a miss the text is emptied but Label29 is not, so the old description can remain
            ' on screen.
            TextBox11.Text = ""
        End If

    End Sub

    Private Sub TextBox17_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox17.KeyDown

        If e.KeyCode = Keys.Up Then
            TextBox11.Focus()
        End If

        If e.KeyCode = Keys.Down Then
            TextBox13.Focus()
        End If

    End Sub

    Private Sub TextBox17_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox17.KeyPress

        Dim numeroAscii As Int16
        numeroAscii = Asc(e.KeyChar)

        '13 = ENTER
        If InStr(StringCadena, Chr(numeroAscii)) = 0 Then
            numeroAscii = 0
        End If

        If numeroAscii = 13 Then
            TextBox13.Focus()
        End If

        If numeroAscii = Asc("*") Then

            Buscar_Tabla_Ultimo("COLORACTIVO", "DESCOLORACTIVO", "codCOLORACTIVO", "NUMCOLORACTIVO", "Buscar Color Activo", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")

            If Campo_clave_tablas <> 0 Then
                TextBox17.Tag = Campo_clave_tablas
                TextBox17.Text = Campo_numero_tablas
                Label47.Text = Campo_descripcion_tablas
            End If

            numeroAscii = 0

        End If

        If numeroAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox17_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox17.Validated

        TextBox17.Tag = sentFuncion.Validar_Tabla("codCOLORACTIVO", "COLORACTIVO", "NUMCOLORACTIVO", TextBox17.Text.Trim, EmpCodigo)

        If TextBox17.Tag <> 0 Then
            Label47.Text = sentFuncion.Descripcion_Tabla("DESCOLORACTIVO", "COLORACTIVO", "NUMCOLORACTIVO", TextBox17.Text.Trim, EmpCodigo)
            ' Same string ordering as the brand pair: TextBox11 = "B", TextBox17 = "A" triggers
            ' the warning and sends focus to TextBox11.
            If TextBox17.Text.Trim < TextBox11.Text.Trim Then
                Mensaje("El Desde Color es mayor que el Hasta Color. Favor verificar.")
                TextBox11.Focus()
            End If
        Else
            Mensaje("Color no existe. Favor verificar.")
            TextBox17.Text = ""
        End If

    End Sub


    Private Sub TextBox13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox13.KeyDown

        If e.KeyCode = Keys.Up Then
            TextBox17.Focus()
        End If

        If e.KeyCode = Keys.Down Then
            TextBox14.Focus()
        End If

    End Sub

    ''' <summary>
    ''' The state pair (TextBox13 lower, TextBox14 upper) follows the same scheme against
    ''' ESTADOPRODUCTO.
    ''' </summary>
    Private Sub TextBox13_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox13.KeyPress

        Dim numeroAscii As Int16
        numeroAscii = Asc(e.KeyChar)

        '13 = ENTER
        If InStr(StringCadena, Chr(numeroAscii)) = 0 Then
            numeroAscii = 0
        End If

        If numeroAscii = 13 Then
            TextBox14.Focus()
        End If

        If numeroAscii = Asc("*") Then

            ' Only the table and column names differ from the colour search; the CODEMPRESA filter
            ' is passed the same way.
            Buscar_Tabla_Ultimo("ESTADOPRODUCTO", "DESESTADOPRODUCTO", "codESTADOPRODUCTO", "NUMESTADOPRODUCTO", "Buscar Estado", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")

            If Campo_clave_tablas <> 0 Then
                TextBox13.Tag = Campo_clave_tablas
                TextBox13.Text = Campo_numero_tablas
                Label44.Text = Campo_descripcion_tablas
            End If

            numeroAscii = 0

        End If

        If numeroAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox13_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox13.Validated

        ' Trimmed text again; the key found goes to Tag and decides which branch runs.
        TextBox13.Tag = sentFuncion.Validar_Tabla("codESTADOPRODUCTO", "ESTADOPRODUCTO", "NUMESTADOPRODUCTO", TextBox13.Text.Trim, EmpCodigo)

        If TextBox13.Tag <> 0 Then
            Label44.Text = sentFuncion.Descripcion_Tabla("DESESTADOPRODUCTO", "ESTADOPRODUCTO", "NUMESTADOPRODUCTO", TextBox13.Text.Trim, EmpCodigo)
        Else
            Mensaje("Estado no existe. Favor verificar.")
            TextBox13.Text = ""
        End If

    End Sub

    Private Sub TextBox14_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox14.KeyDown

        If e.KeyCode = Keys.Up Then
            TextBox13.Focus()
        End If

        If e.KeyCode = Keys.Down Then
            TextBox15.Focus()
        End If

    End Sub

    Private Sub TextBox14_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox14.KeyPress

        Dim numeroAscii As Int16
        numeroAscii = Asc(e.KeyChar)

        '13 = ENTER
        If InStr(StringCadena, Chr(numeroAscii)) = 0 Then
            numeroAscii = 0
        End If

        If numeroAscii = 13 Then
            TextBox15.Focus()
        End If

        If numeroAscii = Asc("*") Then

            Buscar_Tabla_Ultimo("ESTADOPRODUCTO", "DESESTADOPRODUCTO", "codESTADOPRODUCTO", "NUMESTADOPRODUCTO", "Buscar Estado", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")

            If Campo_clave_tablas <> 0 Then
                TextBox14.Tag = Campo_clave_tablas
                TextBox14.Text = Campo_numero_tablas
                Label43.Text = Campo_descripcion_tablas
            End If

            numeroAscii = 0

        End If

        If numeroAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox14_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox14.Validated

        TextBox14.Tag = sentFuncion.Validar_Tabla("codESTADOPRODUCTO", "ESTADOPRODUCTO", "NUMESTADOPRODUCTO", TextBox14.Text.Trim, EmpCodigo)

        If TextBox14.Tag <> 0 Then
            Label43.Text = sentFuncion.Descripcion_Tabla("DESESTADOPRODUCTO", "ESTADOPRODUCTO", "NUMESTADOPRODUCTO", TextBox14.Text.Trim, EmpCodigo)
            ' Range order for states is checked only here, when the upper bound loses focus after
            ' a valid entry; editing TextBox13 later does not re-run it.
            If TextBox14.Text.Trim < TextBox13.Text.Trim Then
                Mensaje("El Desde Estado es mayor que el Hasta Estado. Favor verificar.")
                TextBox13.Focus()
            End If
        Else
            Mensaje("Estado no existe. Favor verificar.")
            TextBox14.Text = ""
        End If

    End Sub

    Private Sub TextBox15_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox15.KeyDown

        If e.KeyCode = Keys.Up Then
            TextBox14.Focus()
        End If

        If e.KeyCode = Keys.Down Then
            TextBox16.Focus()
        End If

    End Sub


    ''' <summary>
    ''' The department fields skip the StringCadena filter, so every typed character is accepted and
    ''' only a Chr(0) key would reach the swallow check.
    ''' </summary>
    Private Sub TextBox15_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox15.KeyPress

        Dim numeroAscii As Int16
        numeroAscii = Asc(e.KeyChar)

        If numeroAscii = 13 Then
            TextBox16.Focus()
        End If

        If numeroAscii = 0 Then
            e.Handled = True
        End If

        If numeroAscii = Asc("*") Then

            ' The department search passes no CODEMPRESA filter, unlike the other searches, and
            ' asks for the description already right-trimmed.
            Buscar_Tabla_Ultimo("DEPARTAMENTOEMPRESA", "RTRIM(DESDEPARTAMENTO)", "CODDEPARTAMENTO", "NUMDEPARTAMENTO", "Buscar Ubicacion", "", "", "", "", "", "", "", "", "", "", "")

            If Campo_clave_tablas <> 0 Then
                TextBox15.Tag = Campo_clave_tablas
                TextBox15.Text = Campo_numero_tablas
                Label37.Text = Campo_descripcion_tablas
            End If
            ' Here the '*' is swallowed by setting Handled directly instead of zeroing
            ' numeroAscii.
            e.Handled = True
        End If

        If numeroAscii = 0 Then
            e.Handled = True
        End If


    End Sub


    Private Sub TextBox15_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox15.Validated

        ' Validation still passes EmpCodigo, so a department found by the unfiltered search can
        ' still fail here if it belongs to another company.
        TextBox15.Tag = sentFuncion.Validar_Tabla("CODDEPARTAMENTO", "DEPARTAMENTOEMPRESA", "NUMDEPARTAMENTO", TextBox15.Text.Trim, EmpCodigo)

        If TextBox15.Tag <> 0 Then
            Label37.Text = sentFuncion.Descripcion_Tabla("DESDEPARTAMENTO", "DEPARTAMENTOEMPRESA", "NUMDEPARTAMENTO", TextBox15.Text.Trim, EmpCodigo)
        Else
            Mensaje("Departamento no existe. Favor verificar.")
            TextBox15.Text = ""
        End If

    End Sub

    Private Sub TextBox16_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox16.KeyDown

        If e.KeyCode = Keys.Up Then
            TextBox15.Focus()
        End If

        If e.KeyCode = Keys.Down Then
            ' Down goes to TextBox1, while Enter in this field moves to cmdRango2, so the two
            ' routes part here.
            TextBox1.Focus()
        End If

    End Sub

    Private Sub TextBox16_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox16.KeyPress

        Dim numeroAscii As Int16
        numeroAscii = Asc(e.KeyChar)

        If numeroAscii = 13 Then
            ' Enter leaves the range fields for the cmdRango2 button.
            cmdRango2.Focus()
        End If

        If numeroAscii = 0 Then
            e.Handled = True
        End If

        If numeroAscii = Asc("*") Then

            Buscar_Tabla_Ultimo("DEPARTAMENTOEMPRESA", "RTRIM(DESDEPARTAMENTO)", "CODDEPARTAMENTO", "NUMDEPARTAMENTO", "Buscar Ubicacion", "", "", "", "", "", "", "", "", "", "", "")

            If Campo_clave_tablas <> 0 Then
                TextBox16.Tag = Campo_clave_tablas
                TextBox16.Text = Campo_numero_tablas
                Label38.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If

        If numeroAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox16_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox16.Validated


        TextBox16.Tag = sentFuncion.Validar_Tabla("CODDEPARTAMENTO", "DEPARTAMENTOEMPRESA", "NUMDEPARTAMENTO", TextBox16.Text.Trim, EmpCodigo)

        If TextBox16.Tag <> 0 Then
            Label38.Text = sentFuncion.Descripcion_Tabla("DESDEPARTAMENTO", "DEPARTAMENTOEMPRESA", "NUMDEPARTAMENTO", TextBox16.Text.Trim, EmpCodigo)

            ' String ordering again: TextBox15 = "B", TextBox16 = "A" shows the warning and
            ' returns focus to TextBox15.
            If TextBox16.Text.Trim < TextBox15.Text.Trim Then
                Mensaje("El Desde Departamento es mayor que el Hasta Departamento. Favor verificar.")
                TextBox15.Focus()
            End If
        Else
            Mensaje("Departamento no existe. Favor verificar.")
            TextBox16.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' The account range uses controls exposing Cuenta and SetText; arrows move between TxtConta2,
    ''' TxtConta3 and TxtConta4.
    ''' </summary>
    Private Sub TxtConta3_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtConta3.KeyDown
        If e.KeyCode = Keys.Up Then
            TxtConta2.Focus()
        End If
        If e.KeyCode = Keys.Down Then
            TxtConta4.Focus()
        End If
    End Sub

    Private Sub TxtConta3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtConta3.KeyPress
        Dim numeroAscii As Int16

        numeroAscii = Asc(e.KeyChar)

        ' No StringCadena filter applies to the account fields; Enter simply advances to
        ' TxtConta4.
        If numeroAscii = 13 Then
            TxtConta4.Focus()
        End If

        If numeroAscii = Asc("*") Then

            ' The search lists only accounts used as CUENTADEPRECIA by some ACTIVOFiJO row;
            ' DISTINCT stops an account shared by several assets from appearing more than once.
            Buscar_Tabla_Ultimo("PLANCUENTAS PL INNER JOIN ACTIVOFiJO af ON AF.CUENTADEPRECIA = PL.CODPLANCUENTA ---", "RTRIM(PL.DESPLANCUENTA)", "DISTINCT PL.CODPLANCUENTA", "PL.NUMPLANCUENTA", "Buscar Cuenta de Depreciacion", "", "", "", "", "", "", "", "", "", "", "")

            If Campo_clave_tablas <> 0 Then
                TxtConta3.Tag = Campo_clave_tablas
                ' The number is placed through SetText, the same call Validated uses to redisplay
                ' Cuenta.
                TxtConta3.SetText(Campo_numero_tablas)
                Label41.Text = Campo_descripcion_tablas
            End If

            e.Handled = True

        End If

        If numeroAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtConta3_Validated(sender As Object, e As EventArgs) Handles TxtConta3.Validated
        ' Blanking the label first means an empty account leaves it blank and a failed lookup
        ' never keeps a stale description.
        Label41.Text = ""

        ' An empty Cuenta skips validation entirely, leaving Tag as it was.
        If TxtConta3.Cuenta <> "" Then
            ' The condition appended after EmpCodigo limits the match to accounts with asentable =
            ' 1, so an account the '*' search lists can still fail here.
            TxtConta3.Tag = sentFuncion.Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", TxtConta3.Cuenta, EmpCodigo & " and asentable = 1")

            If TxtConta3.Tag = 0 Then
                Mensaje("La cuenta contable no existe, Verifique!!!")
                ' On a miss Cuenta is set to "0", not empty, before the visible text is cleared.
                TxtConta3.Cuenta = "0"
                TxtConta3.Text = ""
                TxtConta3.Mask = TxtConta3.Mask
            Else
                TxtConta3.SetText(TxtConta3.Cuenta)
                ' The description is fetched by CODPLANCUENTA using the key now in Tag, not by the
                ' typed number as the other fields do.
                Label41.Text = sentFuncion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", TxtConta3.Tag, EmpCodigo)
            End If
        End If
    End Sub

    Private Sub TxtConta4_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtConta4.KeyDown
        If e.KeyCode = Keys.Up Then
            TxtConta3.Focus()
        End If
        If e.KeyCode = Keys.Down Then
            ' Both Down and Enter continue from the account range to TextBox3.
            TextBox3.Focus()
        End If
    End Sub

    Private Sub TxtConta4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtConta4.KeyPress
        Dim numeroAscii As Int16

        numeroAscii = Asc(e.KeyChar)

        If numeroAscii = 13 Then
            TextBox3.Focus()
        End If

        If numeroAscii = Asc("*") Then

            ' Same depreciation-account search as TxtConta3; the result fills TxtConta4 and
            ' Label42.
            Buscar_Tabla_Ultimo("PLANCUENTAS PL INNER JOIN ACTIVOFiJO af ON AF.CUENTADEPRECIA = PL.CODPLANCUENTA ---", " RTRIM(PL.DESPLANCUENTA)", "DISTINCT PL.CODPLANCUENTA", "PL.NUMPLANCUENTA", "Buscar Cuenta de Depreciacion", "", "", "", "", "", "", "", "", "", "", "")

            If Campo_clave_tablas <> 0 Then
                TxtConta4.Tag = Campo_clave_tablas
                TxtConta4.SetText(Campo_numero_tablas)
                Label42.Text = Campo_descripcion_tablas
            End If

            e.Handled = True

        End If

        If numeroAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtConta4_Validated(sender As Object, e As EventArgs) Handles TxtConta4.Validated
        Label42.Text = ""

        If TxtConta4.Cuenta <> "" Then
            ' Same postable-account restriction as TxtConta3, applied to the upper bound.
            TxtConta4.Tag = sentFuncion.Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", TxtConta4.Cuenta, EmpCodigo & " and asentable = 1")

            If TxtConta4.Tag = 0 Then
                Mensaje("La cuenta contable no existe, Verifique!!!")
                TxtConta4.Cuenta = "0"
                TxtConta4.Text = ""
                TxtConta4.Mask = TxtConta4.Mask
            Else
                TxtConta4.SetText(TxtConta4.Cuenta)
                Label42.Text = sentFuncion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", TxtConta4.Tag, EmpCodigo)
                ' Compares the Cuenta strings: TxtConta3 "2" and TxtConta4 "1" gives "2" > "1", so
                ' the warning appears and focus returns to TxtConta3. This runs only once
                ' TxtConta4 has resolved to a valid account.
                If TxtConta3.Cuenta > TxtConta4.Cuenta Then
                    Mensaje("El Desde Cuenta del Bien es mayor que el Hasta Cuenta del Bien. Favor verificar.")
                    TxtConta3.Focus()
                End If
            End If
        End If
    End Sub

End Class
End Namespace
