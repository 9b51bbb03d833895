' Part of a date-range form for fixed-asset revaluation work: it sets captions from the window
' title, resets inputs, loads defaults and colours, and turns the range fields into SQL filter
' fragments before a report runs. On load, system parameters, branches and cost centres are read,
' the schema path is resolved, and then captions, cleared fields, saved colours, fiscal-period
' dates and the default currency are applied, in that order. Mostrar calls ArmarCondicion to fill
' the shared condiciones, condicionBien and condicionDepre strings, validates and normalises the
' dates into fecini and fecfin, and dispatches on Me.Text to a report routine. Choosing a currency
' in TextBox7 looks up its id, stores it in Tag and loads that day's exchange rates into
' TxtMoneda1 and TxtMoneda2.
Imports System.Xml
Namespace Contabilidad
Partial Public Class RangoRevaluo2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the action button caption and heading from the window title; a title other than these
    ''' five leaves cmdRango2 and Label1 as the designer set them. The range labels below are set
    ''' the same way for every title.
    ''' </summary>
    Sub Texto()
        If Me.Text = "Proceso de Revaluo" Then

            Me.cmdRango2.Text = "Procesar"
            Me.Label1.Text = "Proceso de Revaluo"
        End If
        If Me.Text = "Anulación de Revaluo" Then

            Me.cmdRango2.Text = "Anular"
            Me.Label1.Text = "Anulación de Revaluo"
        End If

        If Me.Text = "Hoja de Trabajo 2" Then

            Me.cmdRango2.Text = "Mostrar"
            Me.Label1.Text = "Hoja de Trabajo Nuevo Formato"
        End If

        If Me.Text = "Hoja de Trabajo 3" Then

            Me.cmdRango2.Text = "Mostrar"
            Me.Label1.Text = "Hoja de Trabajo 3"
        End If

        If Me.Text = "Revaluo Impositivo" Then

            Me.cmdRango2.Text = "Mostrar"
            Me.Label1.Text = "Revaluo Impositivo"
        End If

        Me.Label2.Text = "Desde"
        Me.Label3.Text = "Hasta"

        Me.Label5.Text = "Desde Cta. del Bien*"
        Me.Label14.Text = "Hasta Cta. del Bien*"

        Me.Label39.Text = "Desde Cta. de Depreciacion*"
        Me.Label40.Text = "Hasta Cta. de Depreciacion*"

        Me.Label17.Text = "Desde Categoria*"
        Me.Label16.Text = "Hasta Categoria*"

        Me.Label15.Text = "Desde Sub Categoria*"
        Me.Label28.Text = "Hasta Sub Categoria*"


        Me.Label27.Text = "Desde Piso*"
        Me.Label18.Text = "Hasta Piso*"

        Me.Label34.Text = "Desde Marca*"
        Me.Label33.Text = "Hasta Marca*"

        Me.Label32.Text = "Desde Color*"
        Me.Label48.Text = "Hasta Color*"

        Me.Label46.Text = "Desde Estado*"
        Me.Label45.Text = "Hasta Estado*"

        Me.Label35.Text = "Desde Ubicacion*"
        Me.Label36.Text = "Hasta Ubicacion*"


    End Sub
    ''' <summary>
    ''' Empties every filter input and description label, and puts the account boxes back to the
    ''' "x.xx.xx.xx.xxx" placeholder with Tag 0. ArmarCondicion reads that placeholder as "no
    ''' limit". Because TextBox1 and TextBox2 are also emptied, the fiscal-period dates must be
    ''' loaded after this runs.
    ''' </summary>
    Sub Limpiar()

        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        Me.TextBox7.Text = ""

        TxtMoneda1.Text = ""
        TxtMoneda2.Text = ""
        TxtMoneda3.Text = ""
        ' The coefficient box starts disabled with four decimals, and cargacoeficiente is reset so
        ' a previous run's choice does not carry over.
        TxtMoneda3.Enabled = False
        TxtMoneda3.TxtMonedaDecimales = 4

        Me.TextBox3.Text = ""
        Me.TextBox4.Text = ""

        Me.TextBox5.Text = ""
        Me.TextBox9.Text = ""
        Me.TextBox6.Text = ""

        Me.TextBox8.Text = ""
        Me.TextBox12.Text = ""
        Me.TextBox10.Text = ""

        Me.TextBox11.Text = ""
        Me.TextBox17.Text = ""
        Me.TextBox13.Text = ""

        Me.TextBox14.Text = ""
        Me.TextBox15.Text = ""
        Me.TextBox16.Text = ""

        Me.Label19.Text = ""
        Me.Label13.Text = ""
        Me.Label41.Text = ""
        Me.Label42.Text = ""
        Me.Label21.Text = ""
        Me.Label22.Text = ""
        Me.Label23.Text = ""
        Me.Label24.Text = ""
        Me.Label25.Text = ""
        Me.Label26.Text = ""
        Me.Label31.Text = ""
        Me.Label30.Text = ""
        Me.Label29.Text = ""
        Me.Label47.Text = ""
        Me.Label44.Text = ""
        Me.Label43.Text = ""

        Me.Label37.Text = ""
        Me.Label38.Text = ""

        TxtConta1.Text = "x.xx.xx.xx.xxx"
        TxtConta1.Tag = 0
        TxtConta2.Text = "x.xx.xx.xx.xxx"
        TxtConta2.Tag = 0

        TxtConta3.Text = "x.xx.xx.xx.xxx"
        TxtConta3.Tag = 0

        TxtConta4.Text = "x.xx.xx.xx.xxx"
        TxtConta4.Tag = 0
        cargacoeficiente = False

    End Sub
    'Carga de Parametros del Sistema
    Private Sub CargarDatosParametros()

        ' Rows come from FormularioDeComunicacion for the current company. The revaluation account
        ' is checked before the depreciation account, and Exit Do stops at the first one found
        ' missing, so only one message is shown.
        Dim dr As SqlClient.SqlDataReader
        dr = talnoTec.FormularioDeComunicacion(EmpCodigo)
        Do While dr.Read
            Try
                Dim cuentaRevaluo As String = dr("CUENTAREVALUO")
                Dim cuentaDepreciacion As String = dr("CUENTADEPRECIACION")
                ' Comparing the text with 0 converts it to a number. Non-numeric text, or a null
                ' column read into a String, throws; the empty Catch swallows it and reading
                ' continues with the next row.
                If cuentaRevaluo = 0 Then
                    Mensaje("Debe cargar la cuenta de Revaluo en Parametros del Sistema")
                    Exit Do
                End If
                If cuentaDepreciacion = 0 Then
                    Mensaje("Debe cargar la cuenta de Depreciación en Parametros del Sistema")
                    Exit Do
                End If
            Catch ex As Exception
            End Try
        Loop
        dr.Close()
    End Sub
    Private Sub RangoRevaluo2_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        CargarDatosParametros()
        SubCargarSucursal()
        SubCargarCentroDeCostos()

        ' Finds the schema file next to the application. If the path ends in "bin", four
        ' characters (the separator and "bin") are removed, so "C:\App\bin" becomes
        ' "C:\App\DsBalance.xsd". A path shorter than three characters throws in Substring, but
        ' the Finally block still appends the file name.
        Direccion = sentSistema.AppPath(False)
        Try
            If Direccion.Substring(Direccion.Length - 3, 3) = "bin" Then
                Direccion = Direccion.Substring(0, Direccion.Length - 4)
            End If
        Catch ex As Exception
        Finally
            Direccion = Direccion & "\DsBalance.xsd"
        End Try
        '-----------------------
        'Captura de todos los controles del form
        AsignarEventos(Me)

        ' The order matters: Limpiar clears the date boxes that PeriodoFiscal then fills.
        ' monedapre is read from TextBox7.Tag only after MonedaPredeterminada has run.
        Call Texto()
        Call Limpiar()
        Call Configuraciones()
        Call PeriodoFiscal()
        MonedaPredeterminada()
        monedapre = TextBox7.Tag
        decimalmoneda()
        ' The checkbox defaults and the disabled coefficient box are set last so they override
        ' anything the earlier calls changed.
        FlatCheckBox1.Checked = True ' Opcion en Proceso de Revaluo para calculo de Revaluo
        FlatCheckBox3.Checked = False
        FlatCheckBox4.Checked = True
        TxtMoneda3.Enabled = False
    End Sub
    ''' <summary>
    ''' Reads ElriVo.xml next to the assembly. If the file, the configuration/Usuario element, or a
    ''' key or value attribute is missing, this throws. Color.FromName gives a colour with ARGB 0
    ''' for an unknown name.
    ''' </summary>
    Sub Configuraciones()
        ' The file is looked for in the folder of the executing assembly, not in the current
        ' working directory.
        Dim assem As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim ubicacion As String = assem.Location
        Dim rutaCompletaArchivo As String = ubicacion
        ' Obtiene la ruta del archivo
        rutaCompletaArchivo = System.IO.Path.GetDirectoryName(ubicacion)
        Dim archivo As New System.IO.FileInfo(rutaCompletaArchivo & "\ElriVo.xml")
        ' Carga el documento 
        Dim xdoc As XmlDocument = New XmlDocument
        xdoc.Load(archivo.FullName)
        Dim nodo As XmlNode

        ' Only "add" children are inspected; other node types, such as comments, are skipped by
        ' the Name test.
        For Each nodo In xdoc("configuration")("Usuario")
            If nodo.Name = "add" Then

                If nodo.Attributes.GetNamedItem("key").Value = "RangoRevaluoColor1" Then
                    TopLeftColor.Color = ColorDesdeNombre(nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "RangoRevaluoColor2" Then
                    BottomRightColor.Color = ColorDesdeNombre(nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If

            End If
        Next

    End Sub
    ''' <summary>
    ''' Writes the current Color1 and Color2 values back into the same two keys of ElriVo.xml, so
    ''' Configuraciones picks them up the next time the form loads. The whole document is saved, and
    ''' any other keys are kept as they were read.
    ''' </summary>
    Private Sub RangoRevaluo2_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim assem As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim ubicacion As String = assem.Location
        Dim rutaCompletaArchivo As String = ubicacion
        ' Obtiene la ruta del archivo
        rutaCompletaArchivo = System.IO.Path.GetDirectoryName(ubicacion)
        Dim archivo As New System.IO.FileInfo(rutaCompletaArchivo & "\ElriVo.xml")
        ' Carga el documento 
        Dim xdoc As XmlDocument = New XmlDocument
        xdoc.Load(archivo.FullName)
        Dim nodo As XmlNode

        For Each nodo In xdoc("configuration")("Usuario")
            If nodo.Name = "add" Then
                If nodo.Attributes.GetNamedItem("key").Value = "RangoRevaluoColor1" Then
                    nodo.Attributes.GetNamedItem("value").Value = Color1
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "RangoRevaluoColor2" Then
                    nodo.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next
        xdoc.Save(archivo.FullName)
    End Sub
    Private Sub cmdRango_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRango2.Click
        Mostrar()
    End Sub


    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal; for example a'b
    ''' becomes a''b. Nothing is returned unchanged.
    ''' </summary>
    Private Function ValorLiteral(ByVal valor As String) As String
        If valor Is Nothing Then Return valor
        Return valor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds the three shared filter strings from scratch on every call. Each pair of boxes
    ''' yields BETWEEN when both are filled, &lt;= when only the upper one is, &gt;= when only the
    ''' lower one is, and nothing when both are empty. All values are quoted as string literals.
    ''' </summary>
    Sub ArmarCondicion()
        condiciones = ""
        condicionBien = ""
        condicionDepre = ""

        ' Account limits use the mask-free value in Cuenta, while the placeholder test uses the
        ' displayed Text. condicionBien and condicionDepre get bare predicates with no leading
        ' AND, because each starts out empty and holds at most one range.
        If TxtConta1.Text.Trim <> "x.xx.xx.xx.xxx" And TxtConta2.Text.Trim <> "x.xx.xx.xx.xxx" Then
            condicionBien = condicionBien & "  PC.NUMPLANCUENTA BETWEEN '" & ValorLiteral(TxtConta1.Cuenta) & "' AND '" _
            & ValorLiteral(TxtConta2.Cuenta) & "' "
        End If

        If TxtConta1.Text.Trim = "x.xx.xx.xx.xxx" And TxtConta2.Text.Trim <> "x.xx.xx.xx.xxx" Then
            condicionBien = condicionBien & "  PC.NUMPLANCUENTA <= '" _
            & ValorLiteral(TxtConta2.Cuenta) & "' "
        End If
        If TxtConta1.Text.Trim <> "x.xx.xx.xx.xxx" And TxtConta2.Text.Trim = "x.xx.xx.xx.xxx" Then
            condicionBien = condicionBien & " PC.NUMPLANCUENTA >= '" & ValorLiteral(TxtConta1.Cuenta) & "'  "
        End If

        If TxtConta3.Text.Trim <> "x.xx.xx.xx.xxx" And TxtConta4.Text.Trim <> "x.xx.xx.xx.xxx" Then
            condicionDepre = condicionDepre & " PC.NUMPLANCUENTA BETWEEN '" & ValorLiteral(TxtConta3.Cuenta) & "' AND '" _
            & ValorLiteral(TxtConta4.Cuenta) & "' "
        End If

        If TxtConta3.Text.Trim = "x.xx.xx.xx.xxx" And TxtConta4.Text.Trim <> "x.xx.xx.xx.xxx" Then
            condicionDepre = condicionDepre & " PC.NUMPLANCUENTA <= '" _
            & ValorLiteral(TxtConta4.Cuenta) & "' "
        End If
        If TxtConta3.Text.Trim <> "x.xx.xx.xx.xxx" And TxtConta4.Text.Trim = "x.xx.xx.xx.xxx" Then
            condicionDepre = condicionDepre & " PC.NUMPLANCUENTA >= '" & ValorLiteral(TxtConta3.Cuenta) & "'  "
        End If

        ' Every fragment in condiciones starts with " AND ", so it can only follow an existing
        ' predicate. For example, TextBox3 empty and TextBox4 "05" add " AND
        ' CAT.NUMCATEGORIAACTIVO <= '05' ".
        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND CAT.NUMCATEGORIAACTIVO BETWEEN   '" & ValorLiteral(TextBox3.Text.Trim) & "' AND '" _
            & ValorLiteral(TextBox4.Text.Trim) & "' "
        End If
        If TextBox3.Text.Trim.Length = 0 And TextBox4.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND CAT.NUMCATEGORIAACTIVO <= '" & ValorLiteral(TextBox4.Text.Trim) & "' "
        End If
        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length = 0 Then
            condiciones = condiciones & " AND CAT.NUMCATEGORIAACTIVO >= '" & ValorLiteral(TextBox3.Text.Trim) & "' "
        End If


        If TextBox5.Text.Trim.Length <> 0 And TextBox9.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND SC.NUMSUBCATEGORIAACTIVO BETWEEN   '" & ValorLiteral(TextBox5.Text.Trim) & "' AND '" _
            & ValorLiteral(TextBox9.Text.Trim) & "' "
        End If

        If TextBox5.Text.Trim.Length = 0 And TextBox9.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND SC.NUMSUBCATEGORIAACTIVO <= '" & ValorLiteral(TextBox9.Text.Trim) & "' "
        End If

        If TextBox5.Text.Trim.Length <> 0 And TextBox9.Text.Trim.Length = 0 Then
            condiciones = condiciones & " AND SC.NUMSUBCATEGORIAACTIVO >= '" & ValorLiteral(TextBox5.Text.Trim) & "' "
        End If

        ' Floor range: TextBox6 is the lower limit and TextBox8 the upper one. The pairs that
        ' follow are TextBox12/TextBox10 for brand, TextBox11/TextBox17 for colour and
        ' TextBox13/TextBox14 for state.
        If TextBox6.Text.Trim.Length <> 0 And TextBox8.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND P.NUMPISO BETWEEN   '" & ValorLiteral(TextBox6.Text.Trim) & "' AND '" _
            & ValorLiteral(TextBox8.Text.Trim) & "' "
        End If

        If TextBox6.Text.Trim.Length = 0 And TextBox8.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND P.NUMPISO <= '" & ValorLiteral(TextBox8.Text.Trim) & "' "
        End If

        If TextBox6.Text.Trim.Length <> 0 And TextBox8.Text.Trim.Length = 0 Then
            condiciones = condiciones & " AND P.NUMPISO >= '" & ValorLiteral(TextBox6.Text.Trim) & "' "
        End If

        If TextBox12.Text.Trim.Length <> 0 And TextBox10.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND M.NUMMARCA BETWEEN  '" & ValorLiteral(TextBox12.Text.Trim) & "' AND '" _
            & ValorLiteral(TextBox10.Text.Trim) & "' "
        End If

        If TextBox12.Text.Trim.Length = 0 And TextBox10.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND M.NUMMARCA <= '" & ValorLiteral(TextBox10.Text.Trim) & "' "
        End If

        If TextBox12.Text.Trim.Length <> 0 And TextBox10.Text.Trim.Length = 0 Then
            condiciones = condiciones & " AND M.NUMMARCA >= '" & ValorLiteral(TextBox12.Text.Trim) & "' "
        End If

        If TextBox11.Text.Trim.Length <> 0 And TextBox17.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND CA.NUMCOLORACTIVO BETWEEN  '" & ValorLiteral(TextBox11.Text.Trim) & "' AND '" _
            & ValorLiteral(TextBox17.Text.Trim) & "' "
        End If

        If TextBox11.Text.Trim.Length = 0 And TextBox17.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND CA.NUMCOLORACTIVO <= '" & ValorLiteral(TextBox17.Text.Trim) & "' "
        End If

        If TextBox11.Text.Trim.Length <> 0 And TextBox17.Text.Trim.Length = 0 Then
            condiciones = condiciones & " AND CA.NUMCOLORACTIVO >= '" & ValorLiteral(TextBox11.Text.Trim) & "' "
        End If

        If TextBox13.Text.Trim.Length <> 0 And TextBox14.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND EP.NUMESTADOPRODUCTO BETWEEN '" & ValorLiteral(TextBox13.Text.Trim) & "' AND '" _
            & ValorLiteral(TextBox14.Text.Trim) & "' "
        End If

        If TextBox13.Text.Trim.Length = 0 And TextBox14.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND EP.NUMESTADOPRODUCTO <= '" & ValorLiteral(TextBox14.Text.Trim) & "' "
        End If

        If TextBox13.Text.Trim.Length <> 0 And TextBox14.Text.Trim.Length = 0 Then
            condiciones = condiciones & " AND EP.NUMESTADOPRODUCTO >= '" & ValorLiteral(TextBox13.Text.Trim) & "' "
        End If

        ' The last pair, TextBox15 and TextBox16, filters on D.NUMDEPARTAMENTO.
        If TextBox15.Text.Trim.Length <> 0 And TextBox16.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND D.NUMDEPARTAMENTO BETWEEN '" & ValorLiteral(TextBox15.Text.Trim) & "' AND '" _
            & ValorLiteral(TextBox16.Text.Trim) & "' "
        End If

        If TextBox15.Text.Trim.Length = 0 And TextBox16.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND D.NUMDEPARTAMENTO <= '" & ValorLiteral(TextBox16.Text.Trim) & "' "
        End If

        If TextBox15.Text.Trim.Length <> 0 And TextBox16.Text.Trim.Length = 0 Then
            condiciones = condiciones & " AND D.NUMDEPARTAMENTO >= '" & ValorLiteral(TextBox15.Text.Trim) & "' "
        End If

    End Sub

    Sub Mostrar()

        ' The filters are built before the dates are checked, so they are refreshed even when
        ' validation later stops the run.
        Call ArmarCondicion()

        Dim tipo As String

        If TextBox1.Text.Trim = "" Then
            Call Mensaje("El campo esde Debe de tener datos para la búsqueda")
            TextBox1.Focus()
            Exit Sub
        End If

        If TextBox2.Text.Trim = "" Then
            Mensaje("El campo Hasta debe de tener datos para la búsqueda")
            TextBox2.Focus()
            Exit Sub
        End If


        If Not IsDate(Me.TextBox1.Text) Then
            Mensaje("El campo Desde no es una fecha válida")
            TextBox1.Focus()
            Exit Sub
        End If

        ' Round-tripping through CDate rewrites the text in the short-date format of the current
        ' culture, so fecini and fecfin get a uniform string.
        Me.TextBox1.Text = CDate(Me.TextBox1.Text)

        If Not IsDate(Me.TextBox2.Text) Then
            Mensaje("El campo Hasta no es una fecha válida")
            TextBox2.Focus()
            Exit Sub
        End If

        Me.TextBox2.Text = CDate(Me.TextBox2.Text)

        ' When both checkboxes are ticked, FlatCheckBox1 wins because it is tested second. When
        ' neither is ticked, cargacoeficiente keeps its previous value. With FlatCheckBox2 ticked,
        ' an empty coefficient stops the run, but the flag has already been set to True.
        If Me.FlatCheckBox2.Checked = True Then
            cargacoeficiente = True
            If Me.TxtMoneda3.Text.Length = 0 Then
                Mensaje("No ha ingresado el coeficiente de revaluo")
                Me.TxtMoneda3.Focus()
                Exit Sub
            End If

        End If
        If Me.FlatCheckBox1.Checked = True Then
            cargacoeficiente = False
        End If
        fecini = TextBox1.Text
        fecfin = TextBox2.Text

        ' Only the three report titles start a report here. For "Proceso de Revaluo" and
        ' "Anulación de Revaluo" the method ends after validation, with the dates and flag stored.
        Select Case Me.Text

            Case "Hoja de Trabajo 2" : Call InformeHojaTrabajo2()
            Case "Hoja de Trabajo 3" : Call InformeHojaTrabajo3()
            Case "Revaluo Impositivo" : Call InformeRevaluoImpositivo()

        End Select

    End Sub

    Private Sub RangoRevaluo2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()
        ' Undoes maximising at once, so the form always goes back to its normal size.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub cmdCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only digits, "/", backspace, Enter and "*" get through; any other key is swallowed by
    ''' setting Handled. Enter moves to TextBox2 without being swallowed. "*" fills in today's date
    ''' from funFecha and is itself suppressed.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim caracteres As Object = "0123456789/" & vbBack & vbCr & "*"

        If InStr(caracteres, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then

                Me.TextBox2.Focus()

            End If
            If KeyAscii = 42 Then
                Me.TextBox1.Text = funFecha()
                Call Mensaje("Fecha de hoy cargada como fecha Desde")
                e.Handled = True
            End If
        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If


    End Sub


    ''' <summary>
    ''' Same key filter as TextBox1, but Enter moves on to the currency box TextBox7 and "*" fills
    ''' the Hasta date.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim caracteres As Object = "0123456789/" & vbBack & vbCr & "*"

        If InStr(caracteres, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                Me.TextBox7.Focus()

            End If
            If KeyAscii = 42 Then
                Me.TextBox2.Text = funFecha()
                Call Mensaje("Fecha de hoy cargada como fecha Hasta")
                e.Handled = True
            End If
        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Loads the company's fiscal period start and end and normalises both through CDate. A value
    ''' that is not a date makes CDate throw.
    ''' </summary>
    Sub PeriodoFiscal()

        TextBox1.Text = sentFuncion.Periodo_Fecha_Inicio(EmpCodigo)
        TextBox1.Text = CDate(TextBox1.Text)

        TextBox2.Text = sentFuncion.Periodo_Fecha_Fin(EmpCodigo)
        TextBox2.Text = CDate(TextBox2.Text)

    End Sub


    Private Sub TextBox7_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox7.TextChanged
    End Sub


    ''' <summary>
    ''' An empty box is left as it is. Otherwise the code is uppercased and looked up. The returned
    ''' id goes into Tag even when it is 0, which means "not found"; MonedaCotizacion later uses
    ''' that Tag as the currency key.
    ''' </summary>
    Private Sub TextBox7_Validated(sender As Object, e As System.EventArgs) Handles TextBox7.Validated
        Dim resultado As Long
        Dim Moneda As String

        If TextBox7.Text.Length = 0 Then Exit Sub

        TextBox7.Text = TextBox7.Text.ToUpper
        Label20.Text = ""

        resultado = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", Me.TextBox7.Text, EmpCodigo)
        TextBox7.Tag = resultado
        If resultado = 0 Then
            Mensaje("Codigo no existe...Verifique!!!")
            TextBox7.Focus()
        Else

            ' Description, decimal places and exchange rates are refreshed only for a code that
            ' exists.
            Moneda = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", Me.TextBox7.Text, EmpCodigo)

            Label20.Text = Moneda
            Call decimalmoneda()
            MonedaCotizacion()
        End If


    End Sub

    ''' <summary>
    ''' Gets the rates for the currency in TextBox7.Tag on the Hasta date. Bindings are cleared
    ''' before being re-added because WinForms refuses a second binding on the same property, and
    ''' this runs on every validation.
    ''' </summary>
    Private Sub MonedaCotizacion()

        Try
            Dim DsCotizacion As New DataSet
            DsCotizacion = sentFuncion.Moneda_Cotizacion(EmpCodigo, TextBox7.Tag, TextBox2.Text)

            TxtMoneda1.DataBindings.Clear()
            TxtMoneda2.DataBindings.Clear()

            rbCotizacion2Venta.DataBindings.Clear()
            rbCotizacion1Venta.DataBindings.Clear()
            rbCotizacion1Compra.DataBindings.Clear()
            rbCotizacion2Compra.DataBindings.Clear()

            ' Each radio button's Tag is bound to one rate column of the dataset's "Table". The
            ' purchase rates are then copied from the Tags into TxtMoneda1 and TxtMoneda2.
            rbCotizacion1Compra.DataBindings.Add(New Binding("Tag", DsCotizacion, "Table.Cotizacion1Compra"))
            rbCotizacion1Venta.DataBindings.Add(New Binding("Tag", DsCotizacion, "Table.Cotizacion1Venta"))

            rbCotizacion2Compra.DataBindings.Add(New Binding("Tag", DsCotizacion, "Table.Cotizacion2Compra"))
            rbCotizacion2Venta.DataBindings.Add(New Binding("Tag", DsCotizacion, "Table.Cotizacion2Venta"))

            ' Checking the first-rate purchase button before reading its Tag makes that rate the
            ' selected one. The second-rate purchase button is checked afterwards for the same
            ' reason.
            rbCotizacion1Compra.Checked = True

            TxtMoneda1.Text = rbCotizacion1Compra.Tag
            TxtMoneda1.TextoSQL(TxtMoneda1.Text)

            rbCotizacion2Compra.Checked = True

            TxtMoneda2.Text = rbCotizacion2Compra.Tag
            TxtMoneda2.TextoSQL(TxtMoneda2.Text)


            rbCotizacion2Compra.Checked = True


        Catch
            ' Any failure while binding or reading leaves both rate boxes empty, and the Finally
            ' block then asks for a rate for the Hasta date. The same warning appears when the
            ' lookup succeeded but returned an empty rate.
            TxtMoneda1.Text = ""
            TxtMoneda2.Text = ""
        Finally
            If TxtMoneda1.Text.Length = 0 Or TxtMoneda2.Text.Length = 0 Then
                Mensaje("No existe una cotización cargada para la fecha " & TextBox2.Text & " , por favor ingrese una")
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Enter moves to TxtMoneda1. "*" opens the lookup; the chosen code is written into TextBox7,
    ''' and then TextBox7.Text is bound to the NUMCODIGO column of the row DsRecorrerTabla returns
    ''' for that code. The KeyAscii = 0 test only matches a NUL character.
    ''' </summary>
    Private Sub TextBox7_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)


        If KeyAscii = 13 Then TxtMoneda1.Focus()

        If KeyAscii = 42 Then
            Dim ds As New DataSet
            buscar_tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA")

            TextBox7.DataBindings.Clear()
            ds.Dispose()
            ds.Clear()
            ds = sentFuncion.DsRecorrerTabla("NUMMONEDA", "MONEDA", "CODMONEDA", TextBox7.Text, EmpCodigo)
            TextBox7.DataBindings.Add(New Binding("Text", ds, "Table.NUMCODIGO"))

            TextBox7.Text = TextBox7.Text.Trim

            e.Handled = True
        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Arrow keys move through TextBox7, TxtMoneda1, TxtMoneda2 and TxtConta1 in a ring; Up from
    ''' TextBox7 jumps to TxtMoneda2.
    ''' </summary>
    Private Sub TextBox7_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        If e.KeyCode = Keys.Down Then TxtMoneda1.Focus()
        If e.KeyCode = Keys.Up Then TxtMoneda2.Focus()
    End Sub
    ''' <summary>
    ''' Shows the generic search dialog filled from Funcion.Buscar with the given table and column
    ''' names. Whatever table is searched, a result is written only into TextBox7, and only when the
    ''' dialog closes with OK. The dialog is disposed in every case.
    ''' </summary>
    Sub buscar_tabla(ByVal nombre_tabla As String, ByVal campo_para_busqueda As String,
                         ByVal nombre_campo_codigo As String, ByVal nombre_campo_numcodigo As String)

        Dim campo2 As String = campo_para_busqueda
        Dim frmBuscar As New Buscar
        Dim objfuncion As New Funcion.Funcion

        frmBuscar.Text = nombre_tabla
        With frmBuscar
            .Cargar_Datos(objfuncion.Buscar(nombre_campo_codigo, nombre_campo_numcodigo, campo2, nombre_tabla, EmpCodigo, 1, ""))
        End With
        frmBuscar.ShowDialog()


        If frmBuscar.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim resultados As Parametros = frmBuscar.ResultadoBusqueda
            TextBox7.Text = resultados.CodBuscar

        End If
        frmBuscar.Dispose()


    End Sub

    Private Sub TxtMoneda1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda1.KeyDown
        If e.KeyCode = Keys.Down Then TxtMoneda2.Focus()
        If e.KeyCode = Keys.Up Then TextBox7.Focus()
    End Sub

    Private Sub TxtMoneda2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda2.KeyDown
        If e.KeyCode = Keys.Down Then TxtConta1.Focus()
        If e.KeyCode = Keys.Up Then TxtMoneda1.Focus()
    End Sub

    ''' <summary>
    ''' Lets through only signs, separators, digits, backspace and Enter, with Enter moving to
    ''' TxtMoneda2.
    ''' </summary>
    Private Sub TxtMoneda1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim caracteres As Object = "-.,0123456789" & vbBack & vbCr

        If InStr(caracteres, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then TxtMoneda2.Focus()
        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' Unlike TxtMoneda1, no character filter is applied here: Enter moves to TxtConta1, and only a
    ''' NUL character is suppressed.
    ''' </summary>
    Private Sub TxtMoneda2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then TxtConta1.Focus()

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
End Class
End Namespace
