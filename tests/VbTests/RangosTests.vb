Imports Contabilidad

''' <summary>
''' Los formularios de rango del menu de MDIContabilidad: cada uno arma su informe de TalnoTec con lo
''' que tiene cargado, sobre las filas que escribe la prueba (empresa 9018, ejercicio 2024).
''' </summary>
<Collection("SentBaseDatos")>
Public Class RangosTests

    Const Emp As Long = 9018

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this cleanup and reseeding runs before every
    ''' test. Each test then sees the company header, the fiscal year and nothing else until it
    ''' writes its own rows.
    ''' </summary>
    Public Sub New()
        Preparar()
        ' Dependent rows are deleted before the rows they point to. DETASIENTO and
        ' CONVENTASDETALLE go through subqueries on ASIENTOS and CONVENTAS, so those subqueries
        ' must still find their parents, or the detail lines would survive. MAGICIVA is matched by
        ' CODIVA because Compra and Venta always file their lines under IVA code 9018. PLANES is
        ' matched by model 9018, the model the importer test writes to.
        For Each t As String In {"DETASIENTO WHERE CODASIENTO IN (SELECT CODASIENTO FROM ASIENTOS WHERE CODEMPRESA = @p0)", "ASIENTOS WHERE CODEMPRESA = @p0",
                                 "MAGICIVA WHERE CODIVA = @p0", "CONCOMPRAS WHERE CODEMPRESA = @p0", "PROVEEDOR WHERE CODEMPRESA = @p0", "TIPOCOMPROBANTE WHERE CODEMPRESA = @p0",
                                 "IVA WHERE CODEMPRESA = @p0", "PLANCUENTAS WHERE CODEMPRESA = @p0", "CONPARAMETRO WHERE CODEMPRESA = @p0", "CONINVENTARIO WHERE CODEMPRESA = @p0",
                                 "CONVENTASDETALLE WHERE CODCONVENTAS IN (SELECT CODCONVENTAS FROM CONVENTAS WHERE CODEMPRESA = @p0)", "CONVENTAS WHERE CODEMPRESA = @p0",
                                 "CLIENTES WHERE CODEMPRESA = @p0", "TIPOGASTODET WHERE CODEMPRESA = @p0", "TIPOGASTO WHERE CODEMPRESA = @p0", "MONEDA WHERE CODEMPRESA = @p0",
                                 "PLANES WHERE CODMODELO = @p0", "EMPRESA WHERE CODEMPRESA = @p0"}
            ' Each table clause is appended to "DELETE FROM" with Emp bound as @p0. Rows left over
            ' from earlier runs are removed whether or not they exist.
            Ejecutar("DELETE FROM " & t, Emp)
        Next
        Ejecutar("INSERT INTO EMPRESA(CODEMPRESA, NOMCONTRIBUYENTE, RUCCONTRIBUYENTE) VALUES (@p0, 'Empresa de prueba', '80000005-6')", Emp)
        ' Declares fiscal year 2024 for the company; every report range in the tests falls within
        ' it except the 2023 purchase test.
        Ejecutar("INSERT INTO CONPARAMETRO(CODEMPRESA, INICIO, FIN) VALUES (@p0, @p1, @p2)", Emp, New Date(2024, 1, 1), New Date(2024, 12, 31))
        ' The tests never hand the company to a form, so these shared fields are set here, before
        ' any form is created in a test body.
        Principal.EmpCodigo = Emp
        Principal.EmpDescripcion = "Empresa de prueba"
    End Sub

    ''' <summary>Caja (1010101001) al debe y Proveedores (2010101001) al haber, 500, asiento 7 del 15/03/2024.</summary>
    Private Sub Asiento()
        ' CODPLANCUENTA 901801 and 901802 are the keys the DETASIENTO lines below reference, not
        ' the account numbers the reports show.
        Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE, NIVELCUENTA) VALUES (901801, @p0, '1010101001', 'Caja', 1, 5)", Emp)
        Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE, NIVELCUENTA) VALUES (901802, @p0, '2010101001', 'Proveedores', 1, 5)", Emp)
        ' NUMASIENTO is 7, which the ledger tests filter on. The single date parameter fills both
        ' FECHAASIENTO and FECGRA.
        Ejecutar("INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " &
                 "VALUES (901801, 1, 1, 1, 1, 7, @p0, @p1, 1, 1, 0, 0, 0, @p1, 0)", Emp, New Date(2024, 3, 15))
        ' A balanced entry: 500 debit on Caja (901801) and 500 credit on Proveedores (901802),
        ' both in header 901801.
        Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES (901801, 901801, 901801, 500, 0, 'Pago', 0)")
        Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES (901802, 901801, 901802, 0, 500, 'Pago', 0)")
    End Sub

    ''' <summary>Compra 001-001-901801 del 10/03/2024: base 1000 con IVA 10%.</summary>
    Private Sub Compra()
        ' The voucher type key and the company are both 9018. Purchases and sales later reference
        ' voucher 9018 through @p0.
        Ejecutar("INSERT INTO TIPOCOMPROBANTE(CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE, OTROS) VALUES (@p0, @p0, 'FAC', 'Factura', 0)", Emp)
        ' A 10 percent rate with coefficient 1.1: base 1000 × 1.1 = 1100 gross, which is the
        ' IMPORTEGRABADA and MAGICIVA amount below.
        Ejecutar("INSERT INTO IVA(CODIVA, CODEMPRESA, NUMIVA, DESIVA, PORCENTAJEIVA, COHEFICIENTE, CUENTADEBE, CUENTAHABER) VALUES (@p0, @p0, '10', 'IVA 10%', 10, 1.1, 11, 22)", Emp)
        Ejecutar("INSERT INTO PROVEEDOR(CODPROVEEDOR, CODEMPRESA, NUMPROVEEDOR, APELLIDO, NOMBRE, RUC) VALUES (901801, @p0, '15', 'Proveedor', 'Uno', '80012345-0')", Emp)
        ' NUMCOMPRA 31 is what the purchase subjournal shows as NroAsiento. The totals keep gross
        ' 1100 = base 1000 + IVA 100.
        Ejecutar("INSERT INTO CONCOMPRAS(CODCONCOMPRA, CODEMPRESA, CODPROVEEDOR, CODCOMPROBANTE, CODCENTRO, CODSUCURSAL, CODMONEDA, NUMCOMPRA, NUMCOMPROBANTE, FECCOMPROBANTE, ACCION, " &
                 "COTIZACION1, COTIZACION2, CUENTAD, CUENTAH, IMPORTEEXENTA, IMPORTEGRABADA, IMPORTEBASEIMPO, IMPORTEIVA, NROTIMBRADO) " &
                 "VALUES (901801, @p0, 901801, @p0, 1, 1, 1, 31, '001-001-901801', @p1, 0, 1, 1, 51, 21, 0, 1100, 1000, 100, '12345678')", Emp, New Date(2024, 3, 10))
        ' One VAT line ties purchase 901801 to rate 9018. Line tests add more lines and update the
        ' header totals to match.
        Ejecutar("INSERT INTO MAGICIVA(CODCONCOMPRA, CODIVA, IMPORTE, IMPUESTO) VALUES (901801, @p0, 1100, 100)", Emp)
    End Sub

    ''' <summary>
    ''' Venta 001-001-901801 del 20/03/2024 (tickets 501 a 510): base 1000 con IVA 100, Clientes
    ''' (1010101002) al debe y Ventas (4010101001) al haber.
    ''' </summary>
    Private Sub Venta()
        Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE, NIVELCUENTA) VALUES (901803, @p0, '1010101002', 'Clientes', 1, 5)", Emp)
        Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE, NIVELCUENTA) VALUES (901804, @p0, '4010101001', 'Ventas', 1, 5)", Emp)
        Ejecutar("INSERT INTO CLIENTES(CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, RUC) VALUES (901801, @p0, '20', 'Cliente', 'Uno', '80054321-0')", Emp)
        ' Tickets 501 and 510 are the range the matrix sales book must show. The totals follow the
        ' same 1000 + 100 = 1100 split as the purchase.
        Ejecutar("INSERT INTO CONVENTAS(CODCONVENTAS, CODEMPRESA, CODCLIENTE, CODCOMPROBANTE, CODCENTRO, CODSUCURSAL, CODMONEDA, NUMVENTA, NUMCOMPROBANTE, DESDETICKET, HASTATICKET, " &
                 "FECCOMPROBANTE, ANULADO, ACCION, COTIZACION1, COTIZACION2, IMPORTEEXENTA, IMPORTEGRABADA, IMPORTEBASEIMPO, IMPORTEIVA) " &
                 "VALUES (901801, @p0, 901801, @p0, 1, 1, 1, '001-001-901801', '001-001-901801', '501', '510', @p1, 0, 0, 1, 1, 0, 1100, 1000, 100)", Emp, New Date(2024, 3, 20))
        Ejecutar("INSERT INTO CONVENTASDETALLE(CODCONVENTAS, CONLINEA, CODPLANCUENTA, IMPORTEEXENTO, IMPORTENETOGRAVADO, TIPOMOVIMIENTO, COMENTARIO) VALUES (901801, 1, 901803, 0, 1100, 0, 'Venta')")
        Ejecutar("INSERT INTO CONVENTASDETALLE(CODCONVENTAS, CONLINEA, CODPLANCUENTA, IMPORTEEXENTO, IMPORTENETOGRAVADO, TIPOMOVIMIENTO, COMENTARIO) VALUES (901801, 2, 901804, 0, 1000, 1, 'Venta')")
        Ejecutar("INSERT INTO MAGICIVA(CODCONVENTAS, CODIVA, IMPORTE, IMPUESTO) VALUES (901801, @p0, 1100, 100)", Emp)
    End Sub

    ''' <summary>
    ''' The range 1 to 19 and March include entry 7. Single() requires exactly one row numbered 7,
    ''' so only the Caja line of the entry may come out with these settings.
    ''' </summary>
    <Fact>
    Public Sub LibroMayorMuestraElMovimientoConSuSaldo()
        Asiento()
        Using frm As New RangoLibroMayor
            ' Limpiar runs first, so the selections and texts set afterwards are the ones Informe
            ' reads.
            frm.Limpiar()
            ' Por Nro. de Asiento, como lo deja Texto() al abrir el formulario.
            frm.ComboBox1.SelectedIndex = 0
            frm.Fecha1.Text = "01/03/2024"
            frm.Fecha2.Text = "31/03/2024"
            frm.TextBox3.Text = "1"
            frm.TextBox4.Text = "19"
            Dim filas As DataRow() = frm.Informe().Tables("Detalle").Select("Numero1 = 7")
            Assert.Equal("1010101001", CStr(filas.Single()("Campo1")))
            ' Without CDec the cell is compared as a boxed object, so the column must hold a
            ' Decimal for this to pass.
            Assert.Equal(500D, filas(0)("Numero11"))
        End Using
    End Sub

    ''' <summary>
    ''' Caja starts at 1000 from entry 5 on 10/02, before the range. Entry 7 on 15/03 adds 500,
    ''' giving 1500. Entry 9 on 20/03 credits 500, giving 1000. Sorted by entry number, the running
    ''' balances read {1500, 1000}.
    ''' </summary>
    <Fact>
    Public Sub LibroMayorSumaElSaldoAnteriorEnCadaMovimiento()
        Asiento()
        ' Saldo anterior de Caja: 1000 al debe en febrero; el 20/03 vuelve a salir lo que entro el 15/03.
        Ejecutar("INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " &
                 "VALUES (901802, 1, 1, 1, 1, 5, @p0, @p1, 1, 1, 0, 0, 0, @p1, 0), (901803, 1, 1, 1, 1, 9, @p0, @p2, 1, 1, 0, 0, 0, @p2, 0)", Emp, New Date(2024, 2, 10), New Date(2024, 3, 20))
        Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES " &
                 "(901803, 901802, 901801, 1000, 0, 'Aporte', 0), (901804, 901802, 901802, 0, 1000, 'Aporte', 0), " &
                 "(901805, 901803, 901802, 500, 0, 'Devolucion', 0), (901806, 901803, 901801, 0, 500, 'Devolucion', 0)")
        Using frm As New RangoLibroMayor
            frm.Limpiar()
            frm.ComboBox1.SelectedIndex = 0
            ' Con saldo anterior (arrastre 0).
            frm.CheckBox1.Checked = True
            frm.Fecha1.Text = "01/03/2024"
            frm.Fecha2.Text = "31/03/2024"
            frm.TextBox3.Text = "1"
            frm.TextBox4.Text = "19"
            ' Rows with Numero1 not above zero are excluded, so only the numbered movements of
            ' Caja are compared, in entry order.
            Dim filas As DataRow() = frm.Informe().Tables("Detalle").Select("Campo1 = '1010101001' AND Numero1 > 0", "Numero1")
            Assert.Equal(New Object() {1500D, 1000D}, filas.Select(Function(f) f("Numero5")).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub LibroDiarioPorFechaDeAsiento()
        Asiento()
        Using frm As New RangoLibroDiario
            ' Index 1 makes TextBox3 and TextBox4 take dates instead of entry numbers.
            frm.ComboBox1.SelectedIndex = 1
            frm.TextBox3.Text = "01/03/2024"
            frm.TextBox4.Text = "31/03/2024"
            ' An empty filter returns all rows, sorted by Codigo. Trim removes any padding of the
            ' stored code, and the array comparison also requires exactly two rows.
            Dim filas As DataRow() = frm.Informe().Tables("Detalle").Select("", "Codigo")
            Assert.Equal({"1010101001", "2010101001"}, filas.Select(Function(f) CStr(f("Codigo")).Trim).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub ControlDeAsientosPorNumeroDentroDelPeriodo()
        Asiento()
        Using frm As New RangoControlDeAsientos
            ' Item 0 plus numbers 7 to 7 in March returns both lines of entry 7. The same form and
            ' numbers with April dates must return none, so the period applies on top of the
            ' number range.
            frm.CheckedListBox1.SetItemChecked(0, True)
            frm.TextBox1.Text = "7"
            frm.TextBox2.Text = "7"
            frm.Fecha1.Text = "01/03/2024"
            frm.Fecha2.Text = "31/03/2024"
            Assert.Equal(2, frm.Informe().Tables("Detalle").Rows.Count)
            frm.Fecha1.Text = "01/04/2024"
            frm.Fecha2.Text = "30/04/2024"
            Assert.Equal(0, frm.Informe().Tables("Detalle").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ControlDeAsientosPorFechaDejaMarcadoSoloEseCriterio()
        Asiento()
        Using frm As New RangoControlDeAsientos
            frm.CheckedListBox1.SetItemChecked(0, True)
            ' Checking item 1 after item 0 must leave only index 1 checked, which the assertion
            ' verifies before dates are typed.
            frm.CheckedListBox1.SetItemChecked(1, True)
            Assert.Equal({1}, frm.CheckedListBox1.CheckedIndices.Cast(Of Integer)().ToArray())
            frm.TextBox1.Text = "01/03/2024"
            frm.TextBox2.Text = "31/03/2024"
            Assert.Equal(2, frm.Informe().Tables("Detalle").Rows.Count)
        End Using
    End Sub

    ''' <summary>Detalle del libro de compras de marzo de 2024 que el menu abre con ese titulo.</summary>
    Private Function LibroDeCompras(ByVal titulo As String) As DataTable
        Using frm As New RangoLibroCompras
            ' The MIVA and expense-type tests use the same form and differ only in this title, yet
            ' read different columns. The title must therefore be set before Informe runs.
            frm.Text = titulo
            frm.ComboBox1.SelectedIndex = 0
            frm.ComboBox3.SelectedIndex = 0
            frm.Fecha1.Text = "01/03/2024"
            frm.Fecha2.Text = "31/03/2024"
            Return frm.Informe().Tables("Detalle")
        End Using
    End Function

    <Fact>
    Public Sub LibroDeComprasMivaPorTitulo()
        Compra()
        Dim fila As DataRow = LibroDeCompras("Libro de Compras MIVA").Rows(0)
        Assert.Equal("001-001-901801", fila("Campo2"))
        Assert.Equal({1000D, 100D}, {fila("Numero1"), fila("Numero2")})
    End Sub

    ''' <summary>
    ''' The second line adds base 2000 and IVA 200. The header is updated to match, so the expected
    ''' values are 1000 + 2000 = 3000, 100 + 200 = 300, and 1100 + 2200 = 3300.
    ''' </summary>
    <Fact>
    Public Sub LibroDeComprasMivaSumaElIvaDeCadaLinea()
        Compra()
        ' Una segunda linea al 10%: base 2000 e IVA 200.
        Ejecutar("INSERT INTO MAGICIVA(CODCONCOMPRA, CODIVA, IMPORTE, IMPUESTO) VALUES (901801, @p0, 2200, 200)", Emp)
        Ejecutar("UPDATE CONCOMPRAS SET IMPORTEGRABADA = 3300, IMPORTEBASEIMPO = 3000, IMPORTEIVA = 300 WHERE CODCONCOMPRA = 901801")
        Dim fila As DataRow = LibroDeCompras("Libro de Compras MIVA").Rows(0)
        Assert.Equal({3000D, 300D, 3300D}, {CDec(fila("Numero1")), CDec(fila("Numero2")), CDec(fila("Numero4"))})
    End Sub

    ''' <summary>
    ''' Links the purchase to expense detail 9018 (Papeleria) and a 30 income tax withholding. The
    ''' withholding is expected on its own row, labelled in Campo3, separate from the voucher row.
    ''' </summary>
    <Fact>
    Public Sub LibroDeComprasTipoDeGastoConLaRetencionDeRenta()
        Compra()
        Ejecutar("INSERT INTO TIPOGASTO(CODTIPOGASTO, CODEMPRESA, NUMTIPOGASTO, DESTIPOGASTO) VALUES (@p0, @p0, '1', 'Gastos administrativos')", Emp)
        Ejecutar("INSERT INTO TIPOGASTODET(CODTIPOGASTODET, CODTIPOGASTO, NUMTIPOGASTODET, DESTIPOGASTODET, CODEMPRESA) VALUES (@p0, @p0, '101', 'Papeleria', @p0)", Emp)
        Ejecutar("UPDATE CONCOMPRAS SET CODTIPOGASTODET = @p0, IMPORTERETENCIONRENTA = 30 WHERE CODCONCOMPRA = 901801", Emp)
        Dim detalle As DataTable = LibroDeCompras("Libro de Compras - Tipo de Gasto")
        Dim fila As DataRow = detalle.Select("Campo2 = '001-001-901801'").Single()
        Assert.Equal({"Papeleria", "1000"}, {CStr(fila("Campo10")), CStr(CDec(fila("Numero1")))})
        Assert.Equal(30D, CDec(detalle.Select("Campo3 = 'IMPORTE RETENCION RENTA'").Single()("Numero3")))
    End Sub

    ''' <summary>
    ''' The second purchase falls in March 2023 with a withholding of 20, and the range spans both
    ''' Marches. Two separate rows must come back, sorted 20 then 30; merging the two months would
    ''' yield a single row of 50.
    ''' </summary>
    <Fact>
    Public Sub LibroDeComprasTipoDeGastoSeparaElMismoMesDeDosAnios()
        Compra()
        Ejecutar("INSERT INTO TIPOGASTO(CODTIPOGASTO, CODEMPRESA, NUMTIPOGASTO, DESTIPOGASTO) VALUES (@p0, @p0, '1', 'Gastos administrativos')", Emp)
        Ejecutar("INSERT INTO TIPOGASTODET(CODTIPOGASTODET, CODTIPOGASTO, NUMTIPOGASTODET, DESTIPOGASTODET, CODEMPRESA) VALUES (@p0, @p0, '101', 'Papeleria', @p0)", Emp)
        ' La misma compra en marzo de 2023, con otra retencion de renta.
        Ejecutar("INSERT INTO CONCOMPRAS(CODCONCOMPRA, CODEMPRESA, CODPROVEEDOR, CODCOMPROBANTE, CODCENTRO, CODSUCURSAL, CODMONEDA, NUMCOMPRA, NUMCOMPROBANTE, FECCOMPROBANTE, ACCION, " &
                 "COTIZACION1, COTIZACION2, CUENTAD, CUENTAH, IMPORTEEXENTA, IMPORTEGRABADA, IMPORTEBASEIMPO, IMPORTEIVA, NROTIMBRADO) " &
                 "VALUES (901802, @p0, 901801, @p0, 1, 1, 1, 32, '001-001-901802', @p1, 0, 1, 1, 51, 21, 0, 1100, 1000, 100, '12345678')", Emp, New Date(2023, 3, 10))
        ' The CASE gives 30 to the 2024 purchase and 20 to every other purchase of the company;
        ' here that is only 901802.
        Ejecutar("UPDATE CONCOMPRAS SET CODTIPOGASTODET = @p0, IMPORTERETENCIONRENTA = CASE CODCONCOMPRA WHEN 901801 THEN 30 ELSE 20 END WHERE CODEMPRESA = @p0", Emp)
        Using frm As New RangoLibroCompras
            frm.Text = "Libro de Compras - Tipo de Gasto"
            frm.ComboBox1.SelectedIndex = 0
            frm.ComboBox3.SelectedIndex = 0
            frm.Fecha1.Text = "01/03/2023"
            frm.Fecha2.Text = "31/03/2024"
            Dim rentas As DataRow() = frm.Informe().Tables("Detalle").Select("Campo3 = 'IMPORTE RETENCION RENTA'", "Numero3")
            Assert.Equal({20D, 30D}, rentas.Select(Function(f) CDec(f("Numero3"))).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub LibroDeComprasIvaFiltraPorFechaYComprobante()
        Compra()
        Using frm As New RangoLibroComprasIva
            frm.Limpiar()
            frm.Fecha1.Text = "01/03/2024"
            frm.Fecha2.Text = "31/03/2024"
            Assert.Equal("001-001-901801", frm.Informe().Tables("Detalle").Rows(0)("Campo2"))
            ' Re-running Informe with a voucher number no purchase has must return zero rows,
            ' which shows TextBox3 narrows the result.
            frm.TextBox3.Text = "001-001-901802"
            Assert.Equal(0, frm.Informe().Tables("Detalle").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SubDiarioDeComprasPorFechaDeCompra()
        Compra()
        Using frm As New RangoSubDiarioCompra
            frm.Limpiar()
            ' Texto runs after Limpiar and before the dates are typed, so it cannot overwrite
            ' them.
            frm.Texto()
            frm.Fecha1.Text = "01/03/2024"
            frm.Fecha2.Text = "31/03/2024"
            Dim fila As DataRow = frm.Informe().Tables("Detalle").Rows.Cast(Of DataRow)().Single()
            ' Single() allows exactly one detail row. NroAsiento echoes NUMCOMPRA 31 and Debito
            ' equals the 100 of VAT.
            Assert.Equal({"31", "100"}, {CStr(fila("NroAsiento")), CStr(CDec(fila("Debito")))})
        End Using
    End Sub

    <Fact>
    Public Sub SubDiarioDeVentasPorFechaDeVenta()
        Venta()
        Using frm As New RangoSubDiarioVenta
            frm.Limpiar()
            frm.Texto()
            frm.Fecha1.Text = "01/03/2024"
            frm.Fecha2.Text = "31/03/2024"
            ' Sorted by line: the first row must be the customer debit of 1100. The remaining
            ' credits are sorted by amount, so their row order does not matter. They must be
            ' exactly the 100 of VAT and the 1000 of sales.
            Dim filas As DataRow() = frm.Informe().Tables("Detalle").Select("", "Linea")
            Assert.Equal({"1010101002", "1100"}, {CStr(filas(0)("Codigo")), CStr(CDec(filas(0)("Debito")))})
            ' Al haber, Ventas y el IVA de MAGICIVA.
            Assert.Equal({100D, 1000D}, filas.Skip(1).Select(Function(f) CDec(f("Haber"))).OrderBy(Function(x) x).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub LibroDeVentasFactorConEspacioNoSeCae()
        Using frm As New RangoLibroVentasNotaCredito
            frm.TxtMoneda1.Text = "1 000"
            ' The handler is non-public, so it is fetched by reflection and invoked with the usual
            ' sender and EventArgs pair. Input with a space must leave "0" in the box and throw
            ' nothing.
            GetType(RangoLibroVentasNotaCredito).GetMethod("TxtMoneda1_Validated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {frm.TxtMoneda1, EventArgs.Empty})
            Assert.Equal("0", frm.TxtMoneda1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LibroDeVentasMatricialConLosTicketsDeLaVenta()
        Venta()
        ' The sale uses CODMONEDA 1, so a currency with that key is written, and both Principal
        ' currency fields point at its code.
        Ejecutar("INSERT INTO MONEDA(CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, PRIORIDAD) VALUES (1, @p0, 'GS', 'Guaranies', 1)", Emp)
        Principal.MONEDA1 = "GS"
        Principal.MONEDA2 = "GS"
        Using frm As New RangoLibroVentasNotaCredito
            frm.Text = "Libro de Ventas"
            ' Button.PerformClick raises Click only when the button can be selected, so the form
            ' is shown first.
            frm.Show()
            frm.Fecha1.Text = "01/03/2024"
            frm.Fecha2.Text = "31/03/2024"
            frm.cmdMatricial.PerformClick()
            ' The viewer the click opened is kept in the form's non-public field "frm" and is read
            ' by reflection.
            Dim ver As VerInformes = CType(GetType(RangoLibroVentasNotaCredito).GetField("frm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), VerInformes)
            Dim informe As Object = ver.CrystalReportViewer1.ReportSource
            ' The DataSet behind the report is read from the non-public Datos property of the
            ' report source, through the ReportDocument type.
            Dim datos As DataSet = CType(GetType(CrystalDecisions.CrystalReports.Engine.ReportDocument).GetProperty("Datos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(informe), DataSet)
            Dim fila As DataRow = datos.Tables("Detalle").Rows.Cast(Of DataRow)().Single()
            Assert.Equal({"501", "510"}, {CStr(fila("Campo8")), CStr(fila("Campo9"))})
            Assert.Equal(1000D, CDec(fila("Numero1")))
            ' Using disposes only the range form, so the viewer it opened is closed here.
            ver.Close()
        End Using
    End Sub

    ''' <summary>Detalle del balance de tipo ComboBox1 de 2024 con el asiento de prueba.</summary>
    Private Function Balance(ByVal tipo As Integer, Optional ByVal cuentaResultado As String = "") As DataTable
        ' Writes the entry itself, so balance tests do not call Asiento.
        Asiento()
        Using frm As New RangoBalances
            frm.Limpiar()
            ' Selects the balance type. The shown tests use 0 for sums and balances, 1 for the tax
            ' balance and 2 for the general balance.
            frm.ComboBox1.SelectedIndex = tipo
            frm.Fecha1.Text = "01/01/2024"
            frm.Fecha2.Text = "31/12/2024"
            ' Empty unless a result account number is passed.
            frm.TextBox5.Text = cuentaResultado
            Return frm.Informe().Tables("Detalle")
        End Using
    End Function

    <Fact>
    Public Sub BalanceDeSumasYSaldos()
        Dim caja As DataRow = Balance(0).Select("Campo2 = '1010101001'")(0)
        ' Caja has only the 500 debit, so both compared columns are 500. The values are compared
        ' uncast, so they must be Decimal.
        Assert.Equal({500D, 500D}, {caja("Numero3"), caja("Numero5")})
    End Sub

    <Fact>
    Public Sub BalanceImpositivoConLasSumasDeLaCuenta()
        Dim caja As DataRow = Balance(1).Select("Campo2 = '1010101001'").Single()
        Assert.Equal({500D, 500D}, {CDec(caja("Numero1")), CDec(caja("Numero5"))})
    End Sub

    ''' <summary>
    ''' Balance de tipo ComboBox1 con la cuenta de resultado 3010101002 escrita por su numero: la
    ''' cuenta dada trae su saldo de 500 y la de resultado su fila.
    ''' </summary>
    Private Sub BalanceConCuentaDeResultado(ByVal tipo As Integer, ByVal cuenta As String)
        ' The result account is written before Balance adds the entry, and it is then passed by
        ' its account number.
        Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE, NIVELCUENTA) VALUES (901805, @p0, '3010101002', 'Resultado del ejercicio', 1, 5)", Emp)
        Dim detalle As DataTable = Balance(tipo, "3010101002")
        Assert.Equal(500D, CDec(detalle.Select("Campo2 = '" & cuenta & "'").Single()("Numero5")))
        Assert.Equal("Resultado", CStr(detalle.Select("Campo2 = '3010101002'").Single()("Campo15")))
    End Sub

    <Fact>
    Public Sub BalanceGeneralConLaCuentaDeResultadoPorSuNumero()
        BalanceConCuentaDeResultado(2, "2010101001")
    End Sub

    ''' <summary>
    ''' NUMERO3 200 must come back unchanged as Numero3 in the first detail row.
    ''' </summary>
    <Fact>
    Public Sub LibroInventarioDeLaEmpresa()
        Ejecutar("INSERT INTO CONINVENTARIO(CODEMPRESA, DESCONINVENTARIO, NUMERO1, NUMERO2, NUMERO3) VALUES (@p0, 'Mercaderias', 10, 20, 200)", Emp)
        Using frm As New RangoConInventario
            frm.CheckBox3.Checked = True
            Dim fila As DataRow = frm.Informe().Tables("Detalle").Rows(0)
            Assert.Equal("Mercaderias", fila("Campo1"))
            Assert.Equal(200D, CDec(fila("Numero3")))
        End Using
    End Sub

    <Fact>
    Public Sub ImportadorCopiaElPlanAlModelo()
        Asiento()
        Using frm As New Importador
            ' Importar returns 2 for company 9018, matching the two accounts Asiento writes. The
            ' constructor's PLANES delete keeps this count from depending on earlier runs.
            Assert.Equal(2, frm.Importar(CInt(Emp)))
        End Using
        ' Ejecutar returns the scalar here. Trim removes any padding of the stored description
        ' before comparing.
        Assert.Equal("Proveedores", CStr(Ejecutar("SELECT DESPLANCUENTAMOD FROM PLANES WHERE CODMODELO = @p0 AND NUMPLANCUENTAMOD = '2010101001'", Emp)).Trim)
    End Sub

End Class
