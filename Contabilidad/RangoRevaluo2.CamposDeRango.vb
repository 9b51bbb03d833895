' Handles keyboard entry, lookups and validation for five from/to range pairs: brand, asset
' colour, product status, company department and depreciation account. The fields share one cycle.
' KeyPress filters characters, moves focus on Enter and opens a lookup on '*', and KeyDown moves
' between fields with the arrow keys. Validated resolves the typed number to a table key stored in
' Tag and shows its description in a paired label. Lookups read the Campo_*_tablas globals that
' Buscar_Tabla_Ultimo fills, validation filters by the company code in EmpCodigo, and the from/to
' order is checked only when the upper field of a pair validates.
Namespace Contabilidad
Partial Public Class RangoRevaluo2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Description labels pair with inputs as follows: Label31 with TextBox12, Label30 with
    ''' TextBox10, Label29 with TextBox11, Label47 with TextBox17, Label44 with TextBox13, Label43
    ''' with TextBox14, Label37 with TextBox15, Label38 with TextBox16, Label41 with TxtConta3 and
    ''' Label42 with TxtConta4. WithEvents is what lets the Handles clauses below attach to these
    ''' fields.
    ''' </summary>
    Friend WithEvents TxtConta2 As TextConta.TxtConta
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TxtConta4 As TextConta.TxtConta
    Friend WithEvents TxtConta3 As TextConta.TxtConta
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label

    ''' <summary>
    ''' Lower brand bound. A character not found in StringCadena becomes key 0 and is swallowed, so
    ''' Enter and '*' only act when StringCadena contains them. Enter jumps to TextBox10, and '*'
    ''' opens the brand lookup filtered by company.
    ''' </summary>
    Private Sub TextBox12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox12.KeyPress
        Dim key As Int16 = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(key)) = 0 Then
            key = 0
        Else
            If key = 13 Then
                TextBox10.Focus()
            End If
            If key = 42 Then
                Buscar_Tabla_Ultimo("MARCA", "DESMARCA", "CODMARCA", "NUMMARCA", "Buscar Marca", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                ' A nonzero key means a row was picked; otherwise the box keeps its previous Tag,
                ' text and label.
                If Campo_clave_tablas <> 0 Then
                    TextBox12.Tag = Campo_clave_tablas
                    TextBox12.Text = Campo_numero_tablas
                    Label31.Text = Campo_descripcion_tablas
                End If
                ' The asterisk is discarded whether or not a row was chosen, so it never lands in
                ' the box.
                key = 0
            End If
        End If
        ' Handled = True stops the control from inserting the character.
        If key = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Validar_Tabla returns the brand key for this number and company, or 0 when none exists, in
    ''' which case the text is cleared and Tag stays 0. The number is passed untrimmed here but
    ''' trimmed for the description lookup.
    ''' </summary>
    Private Sub TextBox12_Validated(sender As Object, e As System.EventArgs) Handles TextBox12.Validated
        TextBox12.Tag = sentFuncion.Validar_Tabla("CODMARCA", "MARCA", "NUMMARCA", TextBox12.Text, EmpCodigo)
        If TextBox12.Tag <> 0 Then
            Label31.Text = sentFuncion.Descripcion_Tabla("DESMARCA", "MARCA", "NUMMARCA", TextBox12.Text.Trim, EmpCodigo)
        Else
            Mensaje("Marca no existe. Favor verificar.")
            TextBox12.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Up and Down arrows walk the range fields in the order TextBox12, TextBox10, TextBox11,
    ''' TextBox17, TextBox13, TextBox14, TextBox15, TextBox16.
    ''' </summary>
    Private Sub TextBox10_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox10.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox12.Focus()
            Case Keys.Down
                TextBox11.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Upper brand bound, with the same filtering and lookup as TextBox12. Enter advances to the
    ''' first colour box, and a pick fills Label30.
    ''' </summary>
    Private Sub TextBox10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox10.KeyPress
        Dim key As Int16 = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(key)) = 0 Then
            key = 0
        Else
            If key = 13 Then
                TextBox11.Focus()
            End If
            If key = 42 Then
                Buscar_Tabla_Ultimo("MARCA", "DESMARCA", "CODMARCA", "NUMMARCA", "Buscar Marca", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox10.Tag = Campo_clave_tablas
                    TextBox10.Text = Campo_numero_tablas
                    Label30.Text = Campo_descripcion_tablas
                End If
                key = 0
            End If
        End If
        If key = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Resolves the upper brand; it is compared with the lower one only when it exists.
    ''' </summary>
    Private Sub TextBox10_Validated(sender As Object, e As System.EventArgs) Handles TextBox10.Validated
        TextBox10.Tag = sentFuncion.Validar_Tabla("codmarca", "MARCA", "NUMMARCA", TextBox10.Text, EmpCodigo)
        If TextBox10.Tag <> 0 Then
            Label30.Text = sentFuncion.Descripcion_Tabla("DESMARCA", "MARCA", "NUMMARCA", TextBox10.Text.Trim, EmpCodigo)
            ' This is a comparison of trimmed strings, not numbers. With a lower bound of '9' and
            ' an upper bound of '10', '1' sorts before '9', so the message appears; equal values
            ' pass. Focus returns to the lower box, but neither value is cleared.
            If TextBox10.Text.Trim < TextBox12.Text.Trim Then
                Mensaje("El Desde Marca es mayor que el Hasta Marca. Favor verificar.")
                TextBox12.Focus()
            End If
        Else
            Mensaje("Marca no existe. Favor verificar.")
            TextBox10.Text = ""
        End If
    End Sub

    Private Sub TextBox11_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox11.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox10.Focus()
            Case Keys.Down
                TextBox17.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Lower colour bound. '*' searches COLORACTIVO for the current company and shows the
    ''' description in Label29.
    ''' </summary>
    Private Sub TextBox11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox11.KeyPress
        Dim key As Int16 = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(key)) = 0 Then
            key = 0
        Else
            If key = 13 Then
                TextBox17.Focus()
            End If
            If key = 42 Then
                Buscar_Tabla_Ultimo("COLORACTIVO", "DESCOLORACTIVO", "CODCOLORACTIVO", "NUMCOLORACTIVO", "Buscar Color Activo", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox11.Tag = Campo_clave_tablas
                    TextBox11.Text = Campo_numero_tablas
                    Label29.Text = Campo_descripcion_tablas
                End If
                key = 0
            End If
        End If
        If key = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The trimmed number is validated against COLORACTIVO, and an unknown colour clears the box.
    ''' </summary>
    Private Sub TextBox11_Validated(sender As Object, e As System.EventArgs) Handles TextBox11.Validated
        TextBox11.Tag = sentFuncion.Validar_Tabla("codCOLORACTIVO", "COLORACTIVO", "NUMCOLORACTIVO", TextBox11.Text.Trim, EmpCodigo)
        If TextBox11.Tag <> 0 Then
            Label29.Text = sentFuncion.Descripcion_Tabla("DESCOLORACTIVO", "COLORACTIVO", "NUMCOLORACTIVO", TextBox11.Text.Trim, EmpCodigo)
        Else
            Mensaje("Color no existe. Favor verificar.")
            TextBox11.Text = ""
        End If

    End Sub

    Private Sub TextBox17_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox17.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox11.Focus()
            Case Keys.Down
                TextBox13.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Upper colour bound. Enter goes on to the first status box, and a lookup pick fills Label47.
    ''' </summary>
    Private Sub TextBox17_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox17.KeyPress
        Dim key As Int16 = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(key)) = 0 Then
            key = 0
        Else
            If key = 13 Then
                TextBox13.Focus()
            End If
            If key = 42 Then
                Buscar_Tabla_Ultimo("COLORACTIVO", "DESCOLORACTIVO", "codCOLORACTIVO", "NUMCOLORACTIVO", "Buscar Color Activo", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox17.Tag = Campo_clave_tablas
                    TextBox17.Text = Campo_numero_tablas
                    Label47.Text = Campo_descripcion_tablas
                End If
                key = 0
            End If
        End If
        If key = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox17_Validated(sender As Object, e As System.EventArgs) Handles TextBox17.Validated
        TextBox17.Tag = sentFuncion.Validar_Tabla("codCOLORACTIVO", "COLORACTIVO", "NUMCOLORACTIVO", TextBox17.Text.Trim, EmpCodigo)
        If TextBox17.Tag <> 0 Then
            Label47.Text = sentFuncion.Descripcion_Tabla("DESCOLORACTIVO", "COLORACTIVO", "NUMCOLORACTIVO", TextBox17.Text.Trim, EmpCodigo)
            ' Same string ordering as the brands: an upper bound of '10' against a lower bound of
            ' '2' counts as lower, so the warning appears and focus goes back to TextBox11.
            If TextBox17.Text.Trim < TextBox11.Text.Trim Then
                Mensaje("El Desde Color es mayor que el Hasta Color. Favor verificar.")
                TextBox11.Focus()
            End If
        Else
            Mensaje("Color no existe. Favor verificar.")
            TextBox17.Text = ""

        End If

    End Sub

    Private Sub TextBox13_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox13.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox17.Focus()
            Case Keys.Down
                TextBox14.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Lower status bound. '*' searches ESTADOPRODUCTO, and a pick fills Label44.
    ''' </summary>
    Private Sub TextBox13_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox13.KeyPress
        Dim key As Int16 = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(key)) = 0 Then
            key = 0
        Else
            If key = 13 Then
                TextBox14.Focus()
            End If
            If key = 42 Then
                Buscar_Tabla_Ultimo("ESTADOPRODUCTO", "DESESTADOPRODUCTO", "codESTADOPRODUCTO", "NUMESTADOPRODUCTO", "Buscar Estado", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox13.Tag = Campo_clave_tablas
                    TextBox13.Text = Campo_numero_tablas
                    Label44.Text = Campo_descripcion_tablas
                End If
                key = 0
            End If
        End If
        If key = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' An unknown status leaves Tag at 0 and empties the box.
    ''' </summary>
    Private Sub TextBox13_Validated(sender As Object, e As System.EventArgs) Handles TextBox13.Validated
        TextBox13.Tag = sentFuncion.Validar_Tabla("codESTADOPRODUCTO", "ESTADOPRODUCTO", "NUMESTADOPRODUCTO", TextBox13.Text.Trim, EmpCodigo)
        If TextBox13.Tag <> 0 Then
            Label44.Text = sentFuncion.Descripcion_Tabla("DESESTADOPRODUCTO", "ESTADOPRODUCTO", "NUMESTADOPRODUCTO", TextBox13.Text.Trim, EmpCodigo)
        Else
            Mensaje("Estado no existe. Favor verificar.")
            TextBox13.Text = ""
        End If
    End Sub

    Private Sub TextBox14_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox14.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox13.Focus()
            Case Keys.Down
                TextBox15.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Upper status bound. Enter moves on to the first department box.
    ''' </summary>
    Private Sub TextBox14_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox14.KeyPress
        Dim key As Int16 = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(key)) = 0 Then
            key = 0
        Else
            If key = 13 Then
                TextBox15.Focus()
            End If
            If key = 42 Then
                Buscar_Tabla_Ultimo("ESTADOPRODUCTO", "DESESTADOPRODUCTO", "codESTADOPRODUCTO", "NUMESTADOPRODUCTO", "Buscar Estado", "CODEMPRESA =", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox14.Tag = Campo_clave_tablas
                    TextBox14.Text = Campo_numero_tablas
                    Label43.Text = Campo_descripcion_tablas
                End If
                key = 0
            End If
        End If
        If key = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox14_Validated(sender As Object, e As System.EventArgs) Handles TextBox14.Validated
        TextBox14.Tag = sentFuncion.Validar_Tabla("codESTADOPRODUCTO", "ESTADOPRODUCTO", "NUMESTADOPRODUCTO", TextBox14.Text.Trim, EmpCodigo)
        If TextBox14.Tag <> 0 Then
            Label43.Text = sentFuncion.Descripcion_Tabla("DESESTADOPRODUCTO", "ESTADOPRODUCTO", "NUMESTADOPRODUCTO", TextBox14.Text.Trim, EmpCodigo)
            ' Text ordering applies here too, and the values are kept for the user to correct.
            If TextBox14.Text.Trim < TextBox13.Text.Trim Then
                Mensaje("El Desde Estado es mayor que el Hasta Estado. Favor verificar.")
                TextBox13.Focus()
            End If
        Else
            Mensaje("Estado no existe. Favor verificar.")
            TextBox14.Text = ""
        End If
    End Sub

    Private Sub TextBox15_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox15.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox14.Focus()
            Case Keys.Down
                TextBox16.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Lower department bound. Unlike the boxes above, no StringCadena filter applies, so every
    ''' character is accepted and key is only 0 for a null character. The lookup passes an empty
    ''' filter string where the other lookups pass 'CODEMPRESA ='.
    ''' </summary>
    Private Sub TextBox15_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox15.KeyPress
        Dim key As Int16 = Asc(e.KeyChar)
        If key = 13 Then TextBox16.Focus()
        If key = 0 Then : e.Handled = True : End If
        If key = 42 Then
            Buscar_Tabla_Ultimo("DEPARTAMENTOEMPRESA", "RTRIM(DESDEPARTAMENTO)", "CODDEPARTAMENTO", "NUMDEPARTAMENTO", "Buscar Ubicacion", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox15.Tag = Campo_clave_tablas
                TextBox15.Text = Campo_numero_tablas
                Label37.Text = Campo_descripcion_tablas
            End If
            ' '*' is swallowed even when the lookup is cancelled.
            e.Handled = True
        End If
        If key = 0 Then : e.Handled = True : End If
    End Sub
    ''' <summary>
    ''' The department is validated by trimmed number within EmpCodigo, and its description is read
    ''' from DESDEPARTAMENTO.
    ''' </summary>
    Private Sub TextBox15_Validated(sender As Object, e As System.EventArgs) Handles TextBox15.Validated
        TextBox15.Tag = sentFuncion.Validar_Tabla("CODDEPARTAMENTO", "DEPARTAMENTOEMPRESA", "NUMDEPARTAMENTO", TextBox15.Text.Trim, EmpCodigo)
        If TextBox15.Tag <> 0 Then
            Label37.Text = sentFuncion.Descripcion_Tabla("DESDEPARTAMENTO", "DEPARTAMENTOEMPRESA", "NUMDEPARTAMENTO", TextBox15.Text.Trim, EmpCodigo)
        Else
            Mensaje("Departamento no existe. Favor verificar.")
            TextBox15.Text = ""
        End If
    End Sub

    Private Sub TextBox16_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox16.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox15.Focus()
            Case Keys.Down
                TextBox1.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Upper department bound. Enter leaves the range boxes for cmdRango2, while the Down arrow
    ''' goes to TextBox1.
    ''' </summary>
    Private Sub TextBox16_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox16.KeyPress
        Dim key As Int16 = Asc(e.KeyChar)
        If key = 13 Then cmdRango2.Focus()
        If key = 0 Then : e.Handled = True : End If
        If key = 42 Then
            Buscar_Tabla_Ultimo("DEPARTAMENTOEMPRESA", "RTRIM(DESDEPARTAMENTO)", "CODDEPARTAMENTO", "NUMDEPARTAMENTO", "Buscar Ubicacion", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox16.Tag = Campo_clave_tablas
                TextBox16.Text = Campo_numero_tablas
                Label38.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If key = 0 Then : e.Handled = True : End If
    End Sub
    Private Sub TextBox16_Validated(sender As Object, e As System.EventArgs) Handles TextBox16.Validated
        TextBox16.Tag = sentFuncion.Validar_Tabla("CODDEPARTAMENTO", "DEPARTAMENTOEMPRESA", "NUMDEPARTAMENTO", TextBox16.Text.Trim, EmpCodigo)
        If TextBox16.Tag <> 0 Then
            Label38.Text = sentFuncion.Descripcion_Tabla("DESDEPARTAMENTO", "DEPARTAMENTOEMPRESA", "NUMDEPARTAMENTO", TextBox16.Text.Trim, EmpCodigo)
            ' The upper bound is compared as text with TextBox15, the same way as the other pairs.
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
    ''' The account range uses TxtConta controls. The arrows move among TxtConta2, TxtConta3,
    ''' TxtConta4 and TextBox3.
    ''' </summary>
    Private Sub TxtConta3_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtConta3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtConta2.Focus()
            Case Keys.Down
                TxtConta4.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Lower depreciation account. Enter moves on without the StringCadena filter.
    ''' </summary>
    Private Sub TxtConta3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtConta3.KeyPress
        Dim key As Int16 = Asc(e.KeyChar)
        If key = 13 Then TxtConta4.Focus()
        If key = 42 Then
            ' The lookup joins PLANCUENTAS to ACTIVOFiJO on CUENTADEPRECIA, so it lists only
            ' accounts that some asset references as its depreciation account, each once through
            ' DISTINCT.
            Buscar_Tabla_Ultimo("PLANCUENTAS PL INNER JOIN ACTIVOFiJO af ON AF.CUENTADEPRECIA = PL.CODPLANCUENTA ---", "RTRIM(PL.DESPLANCUENTA)", "DISTINCT PL.CODPLANCUENTA", "PL.NUMPLANCUENTA", "Buscar Cuenta de Depreciacion", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TxtConta3.Tag = Campo_clave_tablas
                ' The chosen number goes in through SetText rather than Text.
                TxtConta3.SetText(Campo_numero_tablas)
                Label41.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If key = 0 Then : e.Handled = True : End If
    End Sub
    ''' <summary>
    ''' Label41 is cleared first, so an empty or rejected account leaves no stale description. When
    ''' Cuenta is empty nothing else runs, and Tag keeps its previous value.
    ''' </summary>
    Private Sub TxtConta3_Validated(sender As Object, e As System.EventArgs) Handles TxtConta3.Validated
        Label41.Text = ""
        If TxtConta3.Cuenta <> "" Then
            ' ' and asentable = 1' is appended to the company filter, so only accounts with that
            ' flag pass. This accepts any such account, not only those the lookup lists.
            TxtConta3.Tag = sentFuncion.Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", TxtConta3.Cuenta, EmpCodigo & " and asentable = 1")
            If TxtConta3.Tag = 0 Then
                Mensaje("La cuenta contable no existe, Verifique!!!")
                ' On failure Cuenta is set to '0' rather than to an empty string, the text is
                ' cleared, and the mask is assigned its own value.
                TxtConta3.Cuenta = "0"
                TxtConta3.Text = ""
                TxtConta3.Mask = TxtConta3.Mask
            Else
                TxtConta3.SetText(TxtConta3.Cuenta)
                ' The description is fetched by CODPLANCUENTA using the key in Tag, not by the
                ' typed number as the other fields do.
                Label41.Text = sentFuncion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", TxtConta3.Tag, EmpCodigo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' From the upper account, Down or Enter leaves the range for TextBox3.
    ''' </summary>
    Private Sub TxtConta4_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtConta4.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtConta3.Focus()
            Case Keys.Down
                TextBox3.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Upper depreciation account, with the same joined lookup as TxtConta3. A pick fills Label42.
    ''' </summary>
    Private Sub TxtConta4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtConta4.KeyPress
        Dim key As Int16 = Asc(e.KeyChar)
        If key = 13 Then TextBox3.Focus()
        If key = 42 Then
            Buscar_Tabla_Ultimo("PLANCUENTAS PL INNER JOIN ACTIVOFiJO af ON AF.CUENTADEPRECIA = PL.CODPLANCUENTA ---", " RTRIM(PL.DESPLANCUENTA)", "DISTINCT PL.CODPLANCUENTA", "PL.NUMPLANCUENTA", "Buscar Cuenta de Depreciacion", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TxtConta4.Tag = Campo_clave_tablas
                TxtConta4.SetText(Campo_numero_tablas)
                Label42.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If key = 0 Then : e.Handled = True : End If
    End Sub
    ''' <summary>
    ''' This mirrors TxtConta3_Validated, then adds the range check once the account is accepted.
    ''' </summary>
    Private Sub TxtConta4_Validated(sender As Object, e As System.EventArgs) Handles TxtConta4.Validated
        Label42.Text = ""
        If TxtConta4.Cuenta <> "" Then
            TxtConta4.Tag = sentFuncion.Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", TxtConta4.Cuenta, EmpCodigo & " and asentable = 1")
            If TxtConta4.Tag = 0 Then
                Mensaje("La cuenta contable no existe, Verifique!!!")
                TxtConta4.Cuenta = "0"
                TxtConta4.Text = ""
                TxtConta4.Mask = TxtConta4.Mask
            Else
                TxtConta4.SetText(TxtConta4.Cuenta)
                Label42.Text = sentFuncion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", TxtConta4.Tag, EmpCodigo)
                ' Cuenta values are compared as strings, character by character, so the order
                ' follows the account text rather than its numeric value. A lower bound left at
                ' '0' after a failed check sorts below any account starting with a digit from 1 to
                ' 9, so it never triggers this message.
                If TxtConta3.Cuenta > TxtConta4.Cuenta Then
                    Mensaje("El Desde Cuenta del Bien es mayor que el Hasta Cuenta del Bien. Favor verificar.")
                    TxtConta3.Focus()
                End If
            End If
        End If
    End Sub

End Class
End Namespace
