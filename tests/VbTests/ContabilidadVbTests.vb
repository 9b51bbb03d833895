Imports Contabilidad

''' <summary>
''' Pruebas de la parte Visual Basic de Contabilidad: metas de recaudacion (ClaseMeta), plan de
''' cuentas (PlanesCuenta y el de PlanCuentas2), el buscador general (MdBuscador) y las condiciones
''' del formulario de revaluo.
''' </summary>
<Collection("SentBaseDatos")>
Public Class ContabilidadVbTests

    ''' <summary>
    ''' Company code for the test rows. Each test removes rows with this CODEMPRESA before and after
    ''' its work, so tests start from a known state. Empresa + 1 stands for a second company whose
    ''' rows must stay out of the results.
    ''' </summary>
    Const Empresa As Long = 9020

    <Fact>
    Public Sub ClaseMetaGrabaLasMetasDelAnhoConLaComaDecimal()
        Preparar()
        ' Year 2090 rows are cleared first so the single month inserted below is the only detail
        ' row, and Rows(0) later reads that row.
        Ejecutar("DELETE FROM METARECAUDACION_BI WHERE CODANHO = 2090")
        Dim detalles As New DataTable
        ' The columns have no type, so every value stays text, including the amounts written with
        ' the comma decimal.
        For Each columna As String In New String() {"CodAnho", "Mes", "DesMes", "VERDE", "AMARILLO", "ROJO"}
            detalles.Columns.Add(columna)
        Next
        ' The amounts use dots for thousands and a comma for decimals. The asserts below expect
        ' "1.234.567,50" to be stored as 1234567.5 and "500" as 500.
        detalles.Rows.Add("2090", "3", "MARZO", "1.234.567,50", "1.000,00", "500")
        Dim metas As New ClaseMeta
        ' The test expects Insertar to return 1L when given this one-row table.
        Assert.Equal(1L, metas.Insertar(detalles, "0", 1, Empresa))
        Dim fila As DataRow = metas.DsRecorrerDetalle(2090, CInt(Empresa)).Rows(0)
        Assert.Equal(1234567.5D, CDec(fila("VERDE")))
        Assert.Equal(500D, CDec(fila("ROJO")))
        ' Eliminar gets the same table and year. It is asserted True and also serves as the
        ' cleanup for the 2090 rows.
        Assert.True(metas.Eliminar(detalles, "2090", 1, Empresa))
    End Sub

    <Fact>
    Public Sub ClaseMetaGrabarColumnasActualizaElDetalleExistente()
        Preparar()
        Ejecutar("DELETE FROM TIPOGASTODET WHERE CODEMPRESA = @p0", Empresa)
        Dim detalle As New DataTable
        detalle.Columns.Add("Codigo")
        detalle.Columns.Add("Descripcion")
        detalle.Rows.Add("101", "Papeleria")
        Dim metas As New ClaseMeta
        ' GrabarColumnas is called twice with the same Codigo "101". The count below must be 1, so
        ' the second call has to update the existing detail row rather than add another.
        Assert.True(metas.GrabarColumnas(CInt(Empresa), 1, Empresa, detalle))
        detalle.Rows(0)("Descripcion") = "Papeleria y utiles"
        Assert.True(metas.GrabarColumnas(CInt(Empresa), 1, Empresa, detalle))
        Assert.Equal(1, CInt(Ejecutar("SELECT COUNT(*) FROM TIPOGASTODET WHERE CODEMPRESA = @p0", Empresa)))
        Assert.Equal("Papeleria y utiles", CStr(Ejecutar("SELECT DESTIPOGASTODET FROM TIPOGASTODET WHERE CODEMPRESA = @p0", Empresa)))
        Ejecutar("DELETE FROM TIPOGASTODET WHERE CODEMPRESA = @p0", Empresa)
    End Sub

    <Fact>
    Public Sub ClaseMetaLeeElDetalleDelTipoDeGasto()
        Preparar()
        Ejecutar("DELETE FROM TIPOGASTODET WHERE CODEMPRESA = @p0", Empresa)
        ' @p0 fills the detail code, the expense type and the company, all as 9020. Only
        ' NUMTIPOGASTODET and the description are set apart.
        Ejecutar("INSERT INTO TIPOGASTODET(CODTIPOGASTODET, CODTIPOGASTO, NUMTIPOGASTODET, DESTIPOGASTODET, CODEMPRESA) VALUES (@p0, @p0, '101', 'Papeleria', @p0)", Empresa)
        Dim filas As DataTable = New ClaseMeta().DsRecorrerDescripcionDet(Empresa, Empresa).Tables(0)
        ' The rows are deleted before the asserts run, so a failing assert does not leave test
        ' data behind.
        Ejecutar("DELETE FROM TIPOGASTODET WHERE CODEMPRESA = @p0", Empresa)
        Assert.Equal(1, filas.Rows.Count)
        Assert.Equal("101", CStr(filas.Rows(0)("NUMTIPOGASTODET")))
        Assert.Equal("Papeleria", CStr(filas.Rows(0)("DESTIPOGASTODET")))
    End Sub

    <Fact>
    Public Sub Hechauka221ExportaLaCantidadDeRegistrosQueMuestraLaCarga()
        Preparar()
        ' Principal.EmpCodigo is set before the form is created, so the form runs against the test
        ' company.
        Principal.EmpCodigo = Empresa
        ' These fixed table names are spliced into the DELETE text. That is why the loop only ever
        ' runs over this literal list.
        Dim tablas As String() = {"EMPRESA", "CLIENTES", "CONVENTAS", "TIPOCOMPROBANTE"}
        For Each t As String In tablas
            Ejecutar("DELETE FROM " & t & " WHERE CODEMPRESA = @p0", Empresa)
        Next
        Ejecutar("INSERT INTO EMPRESA(CODEMPRESA, NOMCONTRIBUYENTE, RUCCONTRIBUYENTE, NOMREPRESENTANTE, RUCREPRESENTANTE) VALUES (@p0, 'Comercial SA', '80012345-6', 'Ana Perez', '1234567-8')", Empresa)
        Ejecutar("INSERT INTO TIPOCOMPROBANTE(CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE, OTROS) VALUES (@p0, @p0, 'FC', 'Factura', 0)", Empresa)
        Ejecutar("INSERT INTO CLIENTES(CODCLIENTE, CODEMPRESA, NUMCLIENTE, NOMBRE, APELLIDO, RUC, CLIENTEEXENTO) VALUES (@p0, @p0, '1', 'Embajada', '', '77777701-0', 1)", Empresa)
        ' This one sale carries 50000 as exempt amount. Its voucher date falls inside the range
        ' typed into TextBox1 and TextBox2 below.
        Ejecutar("INSERT INTO CONVENTAS(CODCONVENTAS, CODEMPRESA, CODCLIENTE, CODCOMPROBANTE, NUMVENTA, FECCOMPROBANTE, ANULADO, EXPORTACION, IMPORTEGRABADA, IMPORTEEXENTA, COTIZACION1, MODALIDADPAGO) VALUES (@p0, @p0, @p0, @p0, '1', @p1, 0, 0, 0, 50000, 1, '0')", Empresa, New Date(2024, 3, 10))
        ' A GUID in the folder name keeps repeated runs from sharing a folder. The folder is
        ' deleted with its contents after the form is closed.
        Dim carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "Hechauka221_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(carpeta)
        ' cmdCargar_Click_1 and Exportar are not public, so they are found by reflection with
        ' these flags.
        Dim privado As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim cabecera As String()
        Dim cargados As String
        Using frm As New Hechauka221_JALVORIA
            frm.TextBox1.Text = "01/03/2024"
            frm.TextBox2.Text = "31/03/2024"
            ' The handler is invoked with no sender and EventArgs.Empty. Only its loading work is
            ' needed.
            GetType(Hechauka221_JALVORIA).GetMethod("cmdCargar_Click_1", privado).Invoke(frm, {Nothing, EventArgs.Empty})
            ' The loaded-record count shown on the form is saved before exporting, so it can be
            ' compared with the file.
            cargados = frm.TxtMoneda1.Text
            frm.TextBox3.Text = carpeta
            GetType(Hechauka221_JALVORIA).GetMethod("Exportar", privado).Invoke(frm, Nothing)
            ' The export is read back as the first file in the folder. Its first line is split on
            ' tabs to get the header fields.
            cabecera = IO.File.ReadAllLines(IO.Directory.GetFiles(carpeta)(0))(0).Split(ControlChars.Tab)
        End Using
        IO.Directory.Delete(carpeta, True)
        For Each t As String In tablas
            Ejecutar("DELETE FROM " & t & " WHERE CODEMPRESA = @p0", Empresa)
        Next
        Assert.Equal(2D, CDec(cargados))
        ' Header field 11, the twelfth tab-separated value, must equal the count shown after
        ' loading, which is 2 here.
        Assert.Equal(CDec(cargados), CDec(cabecera(11)))
    End Sub

    <Fact>
    Public Sub PlanesCuentaInsertaLeeYElimina()
        Preparar()
        Ejecutar("DELETE FROM PLANCUENTAS WHERE CODEMPRESA = @p0", Empresa)
        Dim plan As New PlanesCuenta
        ' Insertar returns the new account code. The code is reused to read the account back and
        ' to delete it.
        Dim codigo As Long = plan.Insertar(1, 1, 10101, CInt(Empresa), "Caja", 1, 1, 3, 0)
        Assert.True(codigo > 0)
        Dim fila As DataRow = plan.DsRecorrerDescripcion(codigo, Empresa).Tables(0).Rows(0)
        ' Stored values are trimmed before comparing, so padding in the columns cannot fail the
        ' test.
        Assert.Equal("10101", CStr(fila("NUMPLANCUENTA")).Trim)
        Assert.Equal("Caja", CStr(fila("DESPLANCUENTA")).Trim)
        Assert.True(plan.Eliminar(CStr(codigo)))
        ' After Eliminar the company must have no accounts left.
        Assert.Equal(0, plan.DsRecorrerCodigo(Empresa).Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub PlanCuentasGrabaLaCuentaConSusEnlaces()
        Preparar()
        Ejecutar("DELETE FROM PLANCUENTAS WHERE CODEMPRESA = @p0", Empresa)
        Dim plan As New SentPlanCuentas.PlanCuentas
        ' The links for Insertar2 travel in this table, one CODPLANCUENTA per linked account. It
        ' stays empty for the first account.
        Dim detalle As New DataTable("dtDetalle")
        detalle.Columns.Add("CODPLANCUENTA", GetType(Long))
        Assert.True(plan.Insertar2("10102", "Banco", "3", 0, 1, 1, Empresa, detalle))
        ' Rows(0) is the company's only account at this point.
        Dim banco As Long = CLng(plan.DsRecorrerCodigo(Empresa).Rows(0)("CODPLANCUENTA"))
        detalle.Rows.Add(banco)
        Assert.True(plan.Insertar2("1010201", "Banco Uno", "4", 1, 1, 1, Empresa, detalle))
        ' Rows(1) is taken as the account just added. This relies on DsRecorrerCodigo listing
        ' "10102" before "1010201".
        Dim cuenta As Long = CLng(plan.DsRecorrerCodigo(Empresa).Rows(1)("CODPLANCUENTA"))
        ' DsRecorrerDetalle of the new account must return the account it was linked to, "Banco".
        Assert.Equal("Banco", CStr(plan.DsRecorrerDetalle(cuenta, "").Rows(0)("DESPLANCUENTA")))
        Assert.True(plan.Eliminar2(cuenta, "1010201", "Banco Uno", "4", 1, 1, 1, Empresa))
        Assert.Equal(0L, CLng(Ejecutar("SELECT COUNT(*) FROM PLANCUENTASDETALLE WHERE CODPLANCUENTASANITARIOS = @p0", cuenta)))
        ' A second Eliminar2 on the deleted account must return False.
        Assert.False(plan.Eliminar2(cuenta, "1010201", "Banco Uno", "4", 1, 1, 1, Empresa))
    End Sub

    <Fact>
    Public Sub BuscadorMuestraLasCuentasDeLaEmpresaPorNumero()
        Preparar()
        Ejecutar("DELETE FROM PLANCUENTAS WHERE CODEMPRESA IN (@p0, @p1)", Empresa, Empresa + 1)
        Dim plan As New PlanesCuenta
        plan.Insertar(1, 1, 20202, CInt(Empresa), "Banco", 1, 1, 3, 0)
        plan.Insertar(1, 1, 10101, CInt(Empresa), "Caja", 1, 1, 3, 0)
        ' This account belongs to the other company and must not appear in the search.
        plan.Insertar(1, 1, 10100, CInt(Empresa) + 1, "Otra empresa", 1, 1, 3, 0)
        Dim filas As New DataTable
        Using cnn As New SqlClient.SqlConnection(BD.ABD.CadenaConexion)
            Dim sql As String = MdBuscador.ArmarConsulta("PLANCUENTAS", "DESPLANCUENTA", "CODPLANCUENTA", "RTRIM(NUMPLANCUENTA)", "", Empresa, "RTRIM(NIVELCUENTA)", "Nivel")
            ' Call is needed so Fill can be invoked on a new adapter without a variable.
            Call New SqlClient.SqlDataAdapter(sql, cnn).Fill(filas)
        End Using
        Ejecutar("DELETE FROM PLANCUENTAS WHERE CODEMPRESA IN (@p0, @p1)", Empresa, Empresa + 1)
        Assert.Equal(2, filas.Rows.Count)
        ' "10101" comes first even though it was inserted after "20202", so the rows must be
        ' ordered by number.
        Assert.Equal("10101", CStr(filas.Rows(0)("NUMERO")))
        Assert.Equal("Banco", CStr(filas.Rows(1)("DESCRIPCION")).Trim)
        ' The extra expression passed to ArmarConsulta comes back as a column under the alias
        ' given, "Nivel".
        Assert.Equal("3", CStr(filas.Rows(1)("Nivel")))
    End Sub

    <Fact>
    Public Sub BuscadorSinEleccionDejaClaveCero()
        Dim elegido As New Parametros
        elegido.CodBuscar = "15"
        elegido.NumBuscar = " 101 "
        elegido.DesBuscar = "Caja"
        ' With True, the chosen number is copied trimmed, so " 101 " becomes "101".
        MdBuscador.Asignar(True, elegido)
        Assert.Equal("101", MdBuscador.Campo_numero_tablas)
        ' With False, the key falls back to "0" and the description to "".
        MdBuscador.Asignar(False, elegido)
        Assert.Equal("0", MdBuscador.Campo_clave_tablas)
        Assert.Equal("", MdBuscador.Campo_descripcion_tablas)
    End Sub

    <Fact>
    Public Sub ModulosValidaElSistemaEscritoSinTomarloComoSql()
        Preparar()
        Ejecutar("DELETE FROM SISTEMAS WHERE CODEMPRESA = @p0", Empresa)
        Ejecutar("INSERT INTO SISTEMAS (CODSISTEMAS, CODEMPRESA, NUMSISTEMAS, DESSISTEMAS) VALUES (902001, @p0, '7', 'Contabilidad')", Empresa)
        Principal.EmpCodigo = Empresa
        Dim validar = GetType(Modulos).GetMethod("TextBox3_Validated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using frm As New Modulos
            frm.TextBox3.Text = "7"
            validar.Invoke(frm, {Nothing, EventArgs.Empty})
            Assert.Equal("Contabilidad", frm.Label3.Text)
            ' This text contains quotes that would match every row if pasted into the query. It
            ' must find no system, leaving the label empty and Grabar disabled.
            frm.TextBox3.Text = "x' OR '1'='1"
            validar.Invoke(frm, {Nothing, EventArgs.Empty})
            Assert.Equal("", frm.Label3.Text)
            Assert.False(frm.cmdGrabar.Enabled)
        End Using
        Ejecutar("DELETE FROM SISTEMAS WHERE CODEMPRESA = @p0", Empresa)
    End Sub

    ''' <summary>La cuenta 1010201 (902001) de la empresa, enlazada ya con la cuenta 902002 del otro plan.</summary>
    Private Sub CuentaEnlazada()
        Preparar()
        ' Links are deleted before the accounts, because the subquery finds them through the
        ' company's PLANCUENTAS rows.
        Ejecutar("DELETE FROM PLANCUENTASDETALLE WHERE CODPLANCUENTASANITARIOS IN (SELECT CODPLANCUENTA FROM PLANCUENTAS WHERE CODEMPRESA = @p0)", Empresa)
        Ejecutar("DELETE FROM PLANCUENTAS WHERE CODEMPRESA = @p0", Empresa)
        Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE, NIVELCUENTA) VALUES (902001, @p0, '1010201', 'Banco Uno', 1, 4)", Empresa)
        ' The link row has no company column. It is cleaned through account 902001 at the start
        ' here and by the tests that use it.
        Ejecutar("INSERT INTO PLANCUENTASDETALLE(CODPLANCUENTASANITARIOS, CODPLANCUENTAELRIVO) VALUES (902001, 902002)")
        Principal.EmpCodigo = Empresa
    End Sub

    <Fact>
    Public Sub PlanCuentasAceptaElEnlaceQueYaEsDeLaCuentaModificada()
        CuentaEnlazada()
        Using frm As New PlanCuentas2
            ' Show raises the form's Load before Modificar is called.
            frm.Show()
            GetType(PlanCuentas2).GetMethod("Modificar", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, Nothing)
            frm.TextBox1.Text = "2010101"
            ' The Tag carries 902002, the account already linked to the one being modified.
            frm.TextBox1.Tag = 902002
            ' KeyPress with ChrW(13) stands for pressing Enter in the account box.
            GetType(PlanCuentas2).GetMethod("TextBox1_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {frm.TextBox1, New Windows.Forms.KeyPressEventArgs(ChrW(13))})
            ' The text is kept rather than cleared, so a link that already belongs to the modified
            ' account is accepted.
            Assert.Equal("2010101", frm.TextBox1.Text)
        End Using
        Ejecutar("DELETE FROM PLANCUENTASDETALLE WHERE CODPLANCUENTASANITARIOS = 902001")
    End Sub

    <Fact>
    Public Sub PlanCuentasCancelarLaModificacionMuestraLaCuentaGrabada()
        CuentaEnlazada()
        Using frm As New PlanCuentas2
            frm.Show()
            GetType(PlanCuentas2).GetMethod("Modificar", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, Nothing)
            frm.TextBox2.Text = "Banco Dos"
            ' Cancelling after editing the description must bring back the saved value "Banco
            ' Uno".
            frm.cmdCancelar.PerformClick()
            Assert.Equal("Banco Uno", frm.TextBox2.Text.Trim)
        End Using
        Ejecutar("DELETE FROM PLANCUENTASDETALLE WHERE CODPLANCUENTASANITARIOS = 902001")
    End Sub

    <Fact>
    Public Sub PlanesCuentaCierraLaConexionConElLectorCompleto()
        Preparar()
        Dim plan As New PlanesCuenta
        ' Closing the reader returned by Completo must also close the class's connection. The
        ' private field cnn is read by reflection to check it.
        plan.Completo(Empresa).Close()
        Dim cnn = CType(GetType(PlanesCuenta).GetField("cnn", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(plan), SqlClient.SqlConnection)
        Assert.Equal(ConnectionState.Closed, cnn.State)
    End Sub

    <Fact>
    Public Sub ModulosGrabarLaModificacionSinModuloMostradoNoSeCae()
        Preparar()
        Principal.EmpCodigo = Empresa
        Using frm As New Modulos
            ' This caption is set on cmdGrabar before Grabar runs. After Grabar it must read
            ' "&Grabar".
            frm.cmdGrabar.Text = "&Grabar Mod."
            ' TextBox1 is left empty while modifying, yet Grabar must finish without throwing.
            frm.TextBox1.Text = ""
            frm.TextBox2.Text = "Compras"
            frm.TextBox3.Text = "7"
            frm.TextBox3.Tag = 902001
            frm.Grabar()
            Assert.Equal("&Grabar", frm.cmdGrabar.Text)
        End Using
    End Sub

End Class
