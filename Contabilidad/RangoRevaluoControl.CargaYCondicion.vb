' Filters and launches a revaluation report or process over a range of dates, accounts and asset
' attributes. On load the form checks the system parameters, resolves the path to DsBalance.xsd,
' and sets its captions from its own Text. It then clears every filter, reads its panel colours
' from ElriVo.xml, refills the fiscal-period dates and takes the default currency. Clicking
' cmdRango2 runs Mostrar: ArmarCondicion rebuilds the shared fields condiciones, condicionBien and
' condicionDepre, the dates and coefficient are validated, and fecini, fecfin and cargacoeficiente
' are set before InformeHojaTrabajo2 runs. Entering a currency code looks up its exchange rates
' for the Hasta date, and closing the form writes Color1 and Color2 back into the same XML file.
Imports System.Data.SqlClient
Imports System.Data


Namespace Contabilidad
Partial Public Class RangoRevaluoControl
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The form's Text must already hold one of five known captions before this runs; it picks the
    ''' button caption and the title from it. Any other caption leaves cmdRango2 and Label1 as they
    ''' were, but the range labels below are set in every case.
    ''' </summary>
    Public Sub Texto()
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
    ''' Resets every filter to its "no bound" state. Load calls this before PeriodoFiscal and
    ''' MonedaPredeterminada, because this clears the date and currency boxes that those calls then
    ''' fill.
    ''' </summary>
    Public Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox7.Text = ""
        TxtMoneda1.Text = ""
        TxtMoneda2.Text = ""
        TxtMoneda3.Text = ""
        TxtMoneda3.Enabled = False
        TxtMoneda3.TxtMonedaDecimales = 4
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox9.Text = ""
        TextBox6.Text = ""
        TextBox8.Text = ""
        TextBox12.Text = ""
        TextBox10.Text = ""
        TextBox11.Text = ""
        TextBox17.Text = ""
        TextBox13.Text = ""
        TextBox14.Text = ""
        TextBox15.Text = ""
        TextBox16.Text = ""
        Label19.Text = ""
        Label13.Text = ""
        Label41.Text = ""
        Label42.Text = ""
        Label21.Text = ""
        Label22.Text = ""
        Label23.Text = ""
        Label24.Text = ""
        Label25.Text = ""
        Label26.Text = ""
        Label31.Text = ""
        Label30.Text = ""
        Label29.Text = ""
        Label47.Text = ""
        Label44.Text = ""
        Label43.Text = ""
        Label37.Text = ""
        Label38.Text = ""
        ' ArmarCondicion compares against this exact placeholder text to tell an empty account
        ' bound from a chosen one, so the two must stay identical.
        TxtConta1.Text = "x.xx.xx.xx.xxx"
        TxtConta1.Tag = 0
        TxtConta2.Text = "x.xx.xx.xx.xxx"
        TxtConta2.Tag = 0
        TxtConta3.Text = "x.xx.xx.xx.xxx"
        TxtConta3.Tag = 0
        TxtConta4.Text = "x.xx.xx.xx.xxx"
        TxtConta4.Tag = 0
        ' Mostrar sets this flag again from the checkboxes, but only when FlatCheckBox1 or
        ' FlatCheckBox2 is checked.
        cargacoeficiente = False
    End Sub

    ''' <summary>
    ''' Warns when the revaluation or depreciation account parameter is zero, closes the reader and
    ''' returns early. Load carries on afterwards either way, so the warning does not stop the form
    ''' from opening.
    ''' </summary>
    Private Sub CargarDatosParametros()
        Dim dr As SqlClient.SqlDataReader
        dr = talnoTec.FormularioDeComunicacion(EmpCodigo)

        While dr.Read()
            Try
                ' The String values are compared with the number 0 through implicit conversion, so
                ' "0" counts as zero. A null or non-numeric value throws, and the empty Catch
                ' swallows it and moves on to the next row.
                Dim cuentaActivo As String = dr("CUENTAREVALUO")
                Dim cuentaDepre As String = dr("CUENTADEPRECIACION")
                If cuentaActivo = 0 Then
                    Mensaje("Debe cargar la cuenta de Revaluo en Parametros del Sistema")
                    dr.Close()
                    Exit Sub
                End If
                If cuentaDepre = 0 Then
                    Mensaje("Debe cargar la cuenta de Depreciación en Parametros del Sistema")
                    dr.Close()
                    Exit Sub
                End If

            Catch ex As Exception

            End Try
        End While
        ' Reached only when neither account was zero, so the reader is closed on both exit paths.
        dr.Close()
    End Sub

    Private Sub RangoRevaluo2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarDatosParametros()
        SubCargarSucursal()
        SubCargarCentroDeCostos()
        Dim fin As Integer
        ' Direccion ends up pointing at DsBalance.xsd. If the application path ends in "bin", four
        ' characters ("\bin") are cut off so the file is looked for one folder up; for example
        ' "...\Proyecto\bin" becomes "...\Proyecto\DsBalance.xsd".
        Direccion = sentSistema.AppPath(False)
        Try
            ' A path shorter than three characters makes Substring throw. The empty Catch ignores
            ' that, and Finally still appends the file name.
            Dim cadena As String = Direccion.Substring((Direccion.Length - 3), 3)

            If cadena = "bin" Then
                Direccion = Direccion.Substring(0, Direccion.Length - 4)

            End If
        Catch ex As Exception

        Finally
            Direccion += "\DsBalance.xsd"
        End Try
        ' The order matters: Texto reads the caption, Limpiar wipes the fields, then PeriodoFiscal
        ' and MonedaPredeterminada refill the dates and currency that Limpiar cleared.
        AsignarEventos(Me)
        Texto()
        Limpiar()
        Configuraciones()
        PeriodoFiscal()
        MonedaPredeterminada()
        ' monedapre reads TextBox7.Tag, so it depends on MonedaPredeterminada having run just
        ' before.
        monedapre = TextBox7.Tag
        decimalmoneda()
        ' These defaults leave FlatCheckBox1 checked, so a first Mostrar sets cargacoeficiente to
        ' False unless the user changes the boxes.
        FlatCheckBox1.Checked = True
        FlatCheckBox3.Checked = False
        FlatCheckBox4.Checked = True
        TxtMoneda3.Enabled = False
    End Sub
    ''' <summary>
    ''' Loads the two gradient colours from the "add" entries under configuration/Usuario whose key
    ''' is RangoRevaluoColor1 or RangoRevaluoColor2. Each value string is turned into a colour by
    ''' ColorDesdeNombre, and keys that are not present leave the current colours unchanged.
    ''' </summary>
    Public Sub Configuraciones()
        Dim appLocation As String
        Dim appLocation0 As String
        Dim appLocation1 As String

        Dim objAssem As System.Reflection.Assembly

        'OBTENER EL DIRECTORIO DE LA APLICACION
        objAssem = System.Reflection.Assembly.GetExecutingAssembly()
        appLocation = objAssem.Location
        appLocation0 = appLocation
        appLocation1 = IO.Path.GetDirectoryName(appLocation)
        Dim Archivo As New IO.FileInfo(appLocation1 & "\ElriVo.xml")

        Dim Nodo As Xml.XmlNode

        'OBTENER EL ARCHIVO XML
        Dim Doc As New Xml.XmlDocument
        ' ElriVo.xml must sit next to the executing assembly, and the load is not inside a Try.
        Doc.Load(Archivo.FullName)

        'BUSCAR EN LOS NODOS DEL XML
        For Each Nodo In Doc("configuration")("Usuario")
            ' Only elements named "add" are examined; any other child of Usuario is skipped.
            If Nodo.Name = "add" Then
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoRevaluoColor1" Then
                    'Cargar el color del panel
                    TopLeftColor.Color = ColorDesdeNombre(Nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoRevaluoColor2" Then
                    'Cargar el color del panel
                    BottomRightColor.Color = ColorDesdeNombre(Nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Saves the colours on every close, including through cmdCerrar, by overwriting the value
    ''' attribute of the two matching keys. If a key is absent from the file, nothing is added for
    ''' it. The file is loaded without a Try here as well, so a missing file makes the close handler
    ''' throw.
    ''' </summary>
    Private Sub RangoRevaluo2_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim appLocation As String
        Dim appLocation0 As String
        Dim appLocation1 As String

        Dim objAssem As System.Reflection.Assembly

        'OBTENER EL DIRECTORIO DE LA APLICACION
        objAssem = System.Reflection.Assembly.GetExecutingAssembly()
        appLocation = objAssem.Location
        appLocation0 = appLocation
        appLocation1 = IO.Path.GetDirectoryName(appLocation)
        Dim Archivo As New IO.FileInfo(appLocation1 & "\ElriVo.xml")

        Dim Nodo As Xml.XmlNode

        'OBTENER EL ARCHIVO XML
        Dim Doc As New Xml.XmlDocument
        Doc.Load(Archivo.FullName)

        'BUSCAR EN LOS NODOS DEL XML
        For Each Nodo In Doc("configuration")("Usuario")
            If Nodo.Name = "add" Then
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoRevaluoColor1" Then
                    Nodo.Attributes.GetNamedItem("value").Value = Color1
                End If
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoRevaluoColor2" Then
                    Nodo.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next
        ' The whole loaded document is written back, so the other entries in the file are kept as
        ' they were read.
        Doc.Save(Archivo.FullName)
    End Sub

    ''' <summary>
    ''' Whatever caption Texto gave the button (Procesar, Anular or Mostrar), this handler always
    ''' calls Mostrar.
    ''' </summary>
    Private Sub cmdRango_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRango2.Click
        Mostrar()
    End Sub

    ''' <summary>
    ''' Builds three SQL fragments from the filter boxes. Each pieces of condiciones starts with "
    ''' AND ", so it must follow an existing predicate, whereas condicionBien and condicionDepre
    ''' have no leading AND. For each from/to pair: both filled gives BETWEEN, only the "to" box
    ''' gives &lt;=, only the "from" box gives &gt;=, and neither adds nothing. For example,
    ''' TextBox3 "02" with TextBox4 empty adds " AND CAT.NUMCATEGORIAACTIVO &gt;= '02' ".
    ''' </summary>
    Public Sub ArmarCondicion()
        condiciones = ""
        condicionBien = ""
        condicionDepre = ""

        ' The placeholder test uses the trimmed Text, but the value put into the SQL comes from
        ' the Cuenta property. Both account fragments filter the same PC.NUMPLANCUENTA alias, and
        ' they are kept in separate fields rather than merged.
        If TxtConta1.Text.Trim() <> "x.xx.xx.xx.xxx" And TxtConta2.Text.Trim() <> "x.xx.xx.xx.xxx" Then
            condicionBien = condicionBien + "  PC.NUMPLANCUENTA BETWEEN '" + ValorSql(TxtConta1.Cuenta) + "' AND '" + ValorSql(TxtConta2.Cuenta) + "' "
        End If
        If TxtConta1.Text.Trim() = "x.xx.xx.xx.xxx" And TxtConta2.Text.Trim() <> "x.xx.xx.xx.xxx" Then
            condicionBien = condicionBien + "  PC.NUMPLANCUENTA <= '" + ValorSql(TxtConta2.Cuenta) + "' "
        End If
        If TxtConta1.Text.Trim() <> "x.xx.xx.xx.xxx" And TxtConta2.Text.Trim() = "x.xx.xx.xx.xxx" Then
            condicionBien = condicionBien + " PC.NUMPLANCUENTA >= '" + ValorSql(TxtConta1.Cuenta) + "'  "
        End If

        If TxtConta3.Text.Trim() <> "x.xx.xx.xx.xxx" And TxtConta4.Text.Trim() <> "x.xx.xx.xx.xxx" Then
            condicionDepre = condicionDepre + " PC.NUMPLANCUENTA BETWEEN '" + ValorSql(TxtConta3.Cuenta) + "' AND '" + ValorSql(TxtConta4.Cuenta) + "' "
        End If
        If TxtConta3.Text.Trim() = "x.xx.xx.xx.xxx" And TxtConta4.Text.Trim() <> "x.xx.xx.xx.xxx" Then
            condicionDepre = condicionDepre + " PC.NUMPLANCUENTA <= '" + ValorSql(TxtConta4.Cuenta) + "' "
        End If
        If TxtConta3.Text.Trim() <> "x.xx.xx.xx.xxx" And TxtConta4.Text.Trim() = "x.xx.xx.xx.xxx" Then
            condicionDepre = condicionDepre + " PC.NUMPLANCUENTA >= '" + ValorSql(TxtConta3.Cuenta) + "'  "
        End If

        ' Values are quoted, so the bounds are compared as literals. Reversed bounds (from greater
        ' than to) produce a BETWEEN that matches no rows, and nothing here checks for that.
        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length <> 0 Then
            condiciones = condiciones + " AND CAT.NUMCATEGORIAACTIVO BETWEEN   '" + ValorSql(TextBox3.Text.Trim()) + "' AND '" + ValorSql(TextBox4.Text.Trim()) + "' "
        End If
        If TextBox3.Text.Trim.Length = 0 And TextBox4.Text.Trim.Length <> 0 Then
            condiciones = condiciones + " AND CAT.NUMCATEGORIAACTIVO <= '" + ValorSql(TextBox4.Text.Trim()) + "' "
        End If
        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length = 0 Then
            condiciones = condiciones + " AND CAT.NUMCATEGORIAACTIVO >= '" + ValorSql(TextBox3.Text.Trim()) + "' "
        End If

        If TextBox5.Text.Trim.Length <> 0 And TextBox9.Text.Trim.Length <> 0 Then
            condiciones = condiciones + " AND SC.NUMSUBCATEGORIAACTIVO BETWEEN   '" + ValorSql(TextBox5.Text.Trim()) + "' AND '" + ValorSql(TextBox9.Text.Trim()) + "' "
        End If
        If TextBox5.Text.Trim.Length = 0 And TextBox9.Text.Trim.Length <> 0 Then
            condiciones = condiciones + " AND SC.NUMSUBCATEGORIAACTIVO <= '" + ValorSql(TextBox9.Text.Trim()) + "' "
        End If
        If TextBox5.Text.Trim.Length <> 0 And TextBox9.Text.Trim.Length = 0 Then
            condiciones = condiciones + " AND SC.NUMSUBCATEGORIAACTIVO >= '" + ValorSql(TextBox5.Text.Trim()) + "' "
        End If
        If TextBox6.Text.Trim.Length <> 0 And TextBox8.Text.Trim.Length <> 0 Then
            condiciones = condiciones + " AND P.NUMPISO BETWEEN   '" + ValorSql(TextBox6.Text.Trim()) + "' AND '" + ValorSql(TextBox8.Text.Trim()) + "' "
        End If
        If TextBox6.Text.Trim.Length = 0 And TextBox8.Text.Trim.Length <> 0 Then
            condiciones = condiciones + " AND P.NUMPISO <= '" + ValorSql(TextBox8.Text.Trim()) + "' "
        End If
        If TextBox6.Text.Trim.Length <> 0 And TextBox8.Text.Trim.Length = 0 Then
            condiciones = condiciones + " AND P.NUMPISO >= '" + ValorSql(TextBox6.Text.Trim()) + "' "
        End If
        If TextBox12.Text.Trim.Length <> 0 And TextBox10.Text.Trim.Length <> 0 Then
            condiciones = condiciones + " AND M.NUMMARCA BETWEEN  '" + ValorSql(TextBox12.Text.Trim()) + "' AND '" + ValorSql(TextBox10.Text.Trim()) + "' "
        End If
        If TextBox12.Text.Trim.Length = 0 And TextBox10.Text.Trim.Length <> 0 Then
            condiciones = condiciones + " AND M.NUMMARCA <= '" + ValorSql(TextBox10.Text.Trim()) + "' "
        End If
        If TextBox12.Text.Trim.Length <> 0 And TextBox10.Text.Trim.Length = 0 Then
            condiciones = condiciones + " AND M.NUMMARCA >= '" + ValorSql(TextBox12.Text.Trim()) + "' "
        End If
        If TextBox11.Text.Trim.Length <> 0 And TextBox17.Text.Trim.Length <> 0 Then
            condiciones = condiciones + " AND CA.NUMCOLORACTIVO BETWEEN  '" + ValorSql(TextBox11.Text.Trim()) + "' AND '" + ValorSql(TextBox17.Text.Trim()) + "' "
        End If
        If TextBox11.Text.Trim.Length = 0 And TextBox17.Text.Trim.Length <> 0 Then
            condiciones = condiciones + " AND CA.NUMCOLORACTIVO <= '" + ValorSql(TextBox17.Text.Trim()) + "' "
        End If
        If TextBox11.Text.Trim.Length <> 0 And TextBox17.Text.Trim.Length = 0 Then
            condiciones = condiciones + " AND CA.NUMCOLORACTIVO >= '" + ValorSql(TextBox11.Text.Trim()) + "' "
        End If
        If TextBox13.Text.Trim.Length <> 0 And TextBox14.Text.Trim.Length <> 0 Then
            condiciones = condiciones + " AND EP.NUMESTADOPRODUCTO BETWEEN '" + ValorSql(TextBox13.Text.Trim()) + "' AND '" + ValorSql(TextBox14.Text.Trim()) + "' "
        End If
        If TextBox13.Text.Trim.Length = 0 And TextBox14.Text.Trim.Length <> 0 Then
            condiciones = condiciones + " AND EP.NUMESTADOPRODUCTO <= '" + ValorSql(TextBox14.Text.Trim()) + "' "
        End If
        If TextBox13.Text.Trim.Length <> 0 And TextBox14.Text.Trim.Length = 0 Then
            condiciones = condiciones + " AND EP.NUMESTADOPRODUCTO >= '" + ValorSql(TextBox13.Text.Trim()) + "' "
        End If
        ' This pair filters on D.NUMDEPARTAMENTO.
        If TextBox15.Text.Trim.Length <> 0 And TextBox16.Text.Trim.Length <> 0 Then
            condiciones = condiciones + " AND D.NUMDEPARTAMENTO BETWEEN '" + ValorSql(TextBox15.Text.Trim()) + "' AND '" + ValorSql(TextBox16.Text.Trim()) + "' "
        End If
        If TextBox15.Text.Trim.Length = 0 And TextBox16.Text.Trim.Length <> 0 Then
            condiciones = condiciones + " AND D.NUMDEPARTAMENTO <= '" + ValorSql(TextBox16.Text.Trim()) + "' "
        End If
        If TextBox15.Text.Trim.Length <> 0 And TextBox16.Text.Trim.Length = 0 Then
            condiciones = condiciones + " AND D.NUMDEPARTAMENTO >= '" + ValorSql(TextBox15.Text.Trim()) + "' "
        End If
    End Sub

    ''' <summary>
    ''' Every filter value passes through here before it is put inside single quotes. Doubling the
    ''' quotes keeps the literal closed, so 1'2 becomes 1''2. A Nothing value becomes an empty
    ''' literal.
    ''' </summary>
    Private Function ValorSql(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' ArmarCondicion runs before any validation, so the shared condition fields are rebuilt even
    ''' when a check below aborts the run.
    ''' </summary>
    Public Sub Mostrar()
        ArmarCondicion()
        If TextBox1.Text.Trim() = "" Then
            Mensaje("El campo esde Debe de tener datos para la búsqueda")
            TextBox1.Focus()
            Exit Sub
        End If
        If TextBox2.Text.Trim() = "" Then
            Mensaje("El campo Hasta debe de tener datos para la búsqueda")
            TextBox2.Focus()
            Exit Sub
        End If
        If IsDate(TextBox1.Text) = False Then
            Mensaje("El campo Desde no es una fecha válida")
            TextBox1.Focus()
            Exit Sub
        End If
        ' Round-tripping through CDate rewrites the box in the current culture's date format.
        ' TextBox2 is checked only after TextBox1 has already been rewritten.
        TextBox1.Text = CDate(TextBox1.Text)
        If IsDate(TextBox2.Text) = False Then
            Mensaje("El campo Hasta no es una fecha válida")
            TextBox2.Focus()
            Exit Sub
        End If
        TextBox2.Text = CDate(TextBox2.Text)
        ' When FlatCheckBox2 is checked, a coefficient is required in TxtMoneda3, and the run
        ' stops with focus on that box if it is empty.
        If FlatCheckBox2.Checked Then
            cargacoeficiente = True
            If TxtMoneda3.Text.Length = 0 Then
                Mensaje("No ha ingresado el coeficiente de revaluo")
                TxtMoneda3.Focus()
                Exit Sub
            End If
        End If
        ' Checked after FlatCheckBox2, so if both boxes are checked FlatCheckBox1 wins. If neither
        ' is checked, cargacoeficiente keeps the value from Limpiar or from a previous run.
        If FlatCheckBox1.Checked Then
            cargacoeficiente = False
        End If
        ' The normalised date texts are copied into fecini and fecfin before InformeHojaTrabajo2
        ' runs.
        fecini = TextBox1.Text
        fecfin = TextBox2.Text
        InformeHojaTrabajo2()
    End Sub

    ''' <summary>
    ''' Undoes any maximise. Setting WindowState raises Resize again, but the second pass finds
    ''' Normal and stops.
    ''' </summary>
    Private Sub RangoRevaluo2_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub
    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets through only digits, '/', Backspace (8), Enter (13) and '*' (42); every other key is
    ''' swallowed by setting tecla to 0. Enter moves to TextBox2, and '*' puts today's date from
    ''' funFecha into the box and swallows the '*' itself.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim tecla As Short
        tecla = Asc(e.KeyChar)
        Dim numeros As Object
        numeros = "0123456789/" & Chr(8) & Chr(13) & Chr(42)
        If InStr(numeros, Chr(tecla)) = 0 Then
            tecla = 0
        Else
            If tecla = 13 Then
                TextBox2.Focus()
            End If
            If tecla = 42 Then
                TextBox1.Text = funFecha()
                Mensaje("Fecha de hoy cargada como fecha Desde")
                e.Handled = True
            End If
        End If
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter as TextBox1, except that Enter moves on to the currency code box TextBox7.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim tecla As Short
        tecla = Asc(e.KeyChar)
        Dim numeros As Object
        numeros = "0123456789/" & Chr(8) & Chr(13) & Chr(42)
        If InStr(numeros, Chr(tecla)) = 0 Then
            tecla = 0
        Else
            If tecla = 13 Then
                TextBox7.Focus()
            End If
            If tecla = 42 Then
                TextBox2.Text = funFecha()
                Mensaje("Fecha de hoy cargada como fecha Hasta")
                e.Handled = True
            End If
        End If
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Fills the dates from the company's fiscal period and normalises them through CDate. A value
    ''' that is not a date throws here, and nothing in this method catches it, so the error reaches
    ''' Load.
    ''' </summary>
    Public Sub PeriodoFiscal()
        TextBox1.Text = sentFuncion.Periodo_Fecha_Inicio(EmpCodigo)
        TextBox1.Text = CDate(TextBox1.Text)
        TextBox2.Text = sentFuncion.Periodo_Fecha_Fin(EmpCodigo)
        TextBox2.Text = CDate(TextBox2.Text)
    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged

    End Sub

    ''' <summary>
    ''' An empty box exits at once, leaving Label20 and the Tag from the last lookup untouched.
    ''' Otherwise the code is upper-cased and its NUMMONEDA is stored in Tag, where 0 means not
    ''' found and focus returns to the box. On success the description, the decimals and the
    ''' exchange rates are loaded, and MonedaCotizacion relies on the Tag set here.
    ''' </summary>
    Private Sub TextBox7_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.Validated

        If TextBox7.Text.Length = 0 Then Exit Sub
        Dim lNum As Long
        Dim cNom As String
        TextBox7.Text = TextBox7.Text.ToUpper
        Label20.Text = ""
        lNum = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox7.Text, EmpCodigo)
        TextBox7.Tag = lNum
        If lNum = 0 Then
            Mensaje("Codigo no existe...Verifique!!!")
            TextBox7.Focus()
        Else
            cNom = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", TextBox7.Text, EmpCodigo)
            Label20.Text = cNom
            decimalmoneda()
            MonedaCotizacion()
        End If
    End Sub
    ''' <summary>
    ''' Fetches the exchange rates for the currency in TextBox7.Tag at the Hasta date. The old
    ''' bindings are cleared first because adding a second binding to the same property throws. Any
    ''' error is swallowed, but Finally warns whenever either rate box ends up empty, including
    ''' after an exception.
    ''' </summary>
    Private Sub MonedaCotizacion()
        Try
            Dim ds As New DataSet
            ds = sentFuncion.Moneda_Cotizacion(EmpCodigo, TextBox7.Tag, TextBox2.Text)
            TxtMoneda1.DataBindings.Clear()
            TxtMoneda2.DataBindings.Clear()
            rbCotizacion2Venta.DataBindings.Clear()
            rbCotizacion1Venta.DataBindings.Clear()
            rbCotizacion1Compra.DataBindings.Clear()
            rbCotizacion2Compra.DataBindings.Clear()
            ' Each radio button's Tag is bound to one rate column of the "Table" result, and the
            ' button acts as a holder for that rate.
            rbCotizacion1Compra.DataBindings.Add(New Binding("Tag", ds, "Table.Cotizacion1Compra"))
            rbCotizacion1Venta.DataBindings.Add(New Binding("Tag", ds, "Table.Cotizacion1Venta"))
            rbCotizacion2Compra.DataBindings.Add(New Binding("Tag", ds, "Table.Cotizacion2Compra"))
            rbCotizacion2Venta.DataBindings.Add(New Binding("Tag", ds, "Table.Cotizacion2Venta"))
            ' Setting Checked fires CheckedChanged only if the value actually changes, so the
            ' explicit assignment below fills TxtMoneda1 even when the button was already checked.
            rbCotizacion1Compra.Checked = True
            TxtMoneda1.Text = rbCotizacion1Compra.Tag
            TxtMoneda1.TextoSQL(TxtMoneda1.Text)
            ' TxtMoneda2 takes the second purchase rate in the same way, through an explicit
            ' assignment rather than relying on a change event.
            rbCotizacion2Compra.Checked = True
            TxtMoneda2.Text = rbCotizacion2Compra.Tag
            TxtMoneda2.TextoSQL(TxtMoneda2.Text)
            rbCotizacion2Compra.Checked = True
        Catch
        Finally
            If TxtMoneda1.Text.Length = 0 Or TxtMoneda2.Text.Length = 0 Then
                Mensaje("No existe una cotización cargada para la fecha " & TextBox2.Text & " , por favor ingrese una")
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Enter moves to TxtMoneda1. '*' opens the currency search dialog, which writes the chosen
    ''' code into TextBox7. The box is then rebound to the NUMCODIGO column of the first row that
    ''' DsRecorrerTabla returns for that code, trimmed, and the '*' is swallowed.
    ''' </summary>
    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        Dim tecla As Short
        tecla = Asc(e.KeyChar)
        If tecla = 13 Then
            TxtMoneda1.Focus()
        End If
        If tecla = 42 Then
            Dim Ds As New DataSet

            buscar_tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA")
            TextBox7.DataBindings.Clear()
            Ds.Dispose()
            Ds.Clear()
            Ds = sentFuncion.DsRecorrerTabla("NUMMONEDA", "MONEDA", "CODMONEDA", TextBox7.Text, EmpCodigo)
            TextBox7.DataBindings.Add(New Binding("Text", Ds, "Table.NUMCODIGO"))
            TextBox7.Text = TextBox7.Text.Trim
            e.Handled = True
        End If
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Arrow keys cycle the focus: Down goes TextBox7, TxtMoneda1, TxtMoneda2, TxtConta1. Up goes
    ''' TxtMoneda2, TxtMoneda1, TextBox7, and from TextBox7 it wraps back to TxtMoneda2.
    ''' </summary>
    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        If e.KeyCode = Keys.Down Then
            TxtMoneda1.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            TxtMoneda2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Whatever table is searched, a confirmed choice is always written into TextBox7. The dialog
    ''' is filled from a reader built from the given table and field names, and it is disposed after
    ''' use.
    ''' </summary>
    Public Sub buscar_tabla(ByVal nombre_tabla As String, ByVal campo_para_busqueda As String, ByVal nombre_campo_codigo As String, ByVal nombre_campo_numcodigo As String)

        Dim campo_busqueda As String
        campo_busqueda = "" + campo_para_busqueda + ""


        Dim Buscar As New Buscar
        Dim Datos As New Funcion.Funcion
        Dim dr As SqlClient.SqlDataReader
        Dim cod As Long
        Buscar.Text = "" + nombre_tabla + ""

        With Buscar
            dr = Datos.Buscar(nombre_campo_codigo, nombre_campo_numcodigo, campo_busqueda, nombre_tabla, EmpCodigo, 1, "")
            .Cargar_Datos(dr)
        End With

        ' ShowDialog blocks until the search form closes, so DialogResult is read only after the
        ' user has finished.
        Buscar.ShowDialog()
        'El formulario Mostrar puede cargar el código de retorno
        If Buscar.DialogResult = DialogResult.OK Then
            Dim formres As Parametros
            'Recojo el objeto de resultado
            formres = Buscar.ResultadoBusqueda

            'Utilizo los datos devueltos
            TextBox7.Text = formres.CodBuscar

        End If

        Buscar.Dispose()
    End Sub
    Private Sub TxtMoneda1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda1.KeyDown
        If e.KeyCode = Keys.Down Then
            TxtMoneda2.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            TextBox7.Focus()
        End If
    End Sub
    Private Sub TxtMoneda2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda2.KeyDown
        If e.KeyCode = Keys.Down Then
            TxtConta1.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            TxtMoneda1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Accepts only digits, '-', '.', ',', Backspace and Enter, and Enter moves to TxtMoneda2.
    ''' </summary>
    Private Sub TxtMoneda1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda1.KeyPress
        Dim tecla As Short
        tecla = Asc(e.KeyChar)
        Dim numeros As Object
        numeros = "-.,0123456789" & Chr(8) & Chr(13)
        If InStr(numeros, Chr(tecla)) = 0 Then
            tecla = 0
        Else
            If tecla = 13 Then
                TxtMoneda2.Focus()
            End If
        End If
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Unlike TxtMoneda1, this box has no character filter: Enter moves to TxtConta1, and the tecla
    ''' = 0 test catches only a NUL character.
    ''' </summary>
    Private Sub TxtMoneda2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda2.KeyPress
        Dim tecla As Short
        tecla = Asc(e.KeyChar)
        If tecla = 13 Then
            TxtConta1.Focus()
        End If
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' CheckedChanged runs both when the button becomes checked and when it becomes unchecked, and
    ''' on each call it writes this button's Tag rate into TxtMoneda1.
    ''' </summary>
    Private Sub rbCotizacion1Compra_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCotizacion1Compra.CheckedChanged
        TxtMoneda1.Text = rbCotizacion1Compra.Tag
        TxtMoneda1.TextoSQL(TxtMoneda1.Text)
    End Sub

    ''' <summary>
    ''' Switching between purchase and sale raises the handlers of both radio buttons, since one is
    ''' unchecked as the other is checked.
    ''' </summary>
    Private Sub rbCotizacion1Venta_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCotizacion1Venta.CheckedChanged
        TxtMoneda1.Text = rbCotizacion1Venta.Tag
        TxtMoneda1.TextoSQL(TxtMoneda1.Text)
    End Sub

End Class

End Namespace
