Imports TalnoTec

''' <summary>
''' Informes de TalnoTec.Informes sobre el esquema DsBalance.xsd (tablas Cabecera y Detalle) con
''' filas que escribe cada prueba: el COA, el informe de errores de RUC y timbrado, el libro diario y su
''' resumen, el control de asientos, el formulario 800, los libros de ventas con varios IVA, MIMC y por cuenta,
''' el subdiario de ventas, los libros de compras MIVA e IVA, las obligaciones, el saldo de una cuenta, el
''' resultado del periodo, el balance de situacion PNUD, las hojas de trabajo y el revaluo impositivo.
''' </summary>
<Collection("SentBaseDatos")>
Public Class InformesTests

    ''' <summary>
    ''' Every row these tests write or delete belongs to this company code, and several helpers
    ''' reuse it as the key of the single comprobante type and the single 10% IVA rate.
    ''' </summary>
    Const Emp As Long = 9049
    ''' <summary>
    ''' The report methods take this path and read the Cabecera and Detalle tables from the schema,
    ''' so the file must be copied next to the test binaries.
    ''' </summary>
    Private ReadOnly Esquema As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DsBalance.xsd")

    ''' <summary>
    ''' xUnit builds a fresh instance for each test, so this constructor gives every test the same
    ''' starting data: Preparar runs first, then the company's rows are wiped and the minimal
    ''' company, period, comprobante and IVA rows are inserted again.
    ''' </summary>
    Public Sub New()
        Preparar()
        ' The deletes run in dependency order. Entry lines go before their entries, MAGICIVA lines
        ' before the sales they point at, and EMPRESA last, so no row is removed while another row
        ' still refers to it.
        For Each t As String In {"DETASIENTO WHERE CODASIENTO IN (SELECT CODASIENTO FROM ASIENTOS WHERE CODEMPRESA = @p0)", "ASIENTOS WHERE CODEMPRESA = @p0",
                                 "MAGICIVA WHERE CODIVA = @p0", "MAGICIVA WHERE CODCONVENTAS IN (SELECT CODCONVENTAS FROM CONVENTAS WHERE CODEMPRESA = @p0)",
                                 "CONVENTAS WHERE CODEMPRESA = @p0", "CLIENTES WHERE CODEMPRESA = @p0", "CONCOMPRAS WHERE CODEMPRESA = @p0", "PROVEEDOR WHERE CODEMPRESA = @p0", "TIPOCOMPROBANTE WHERE CODEMPRESA = @p0",
                                 "IVA WHERE CODEMPRESA = @p0", "PLANCUENTAS WHERE CODEMPRESA = @p0", "CONPARAMETRO WHERE CODEMPRESA = @p0", "EMPRESA WHERE CODEMPRESA = @p0"}
            ' Each entry is a table name followed by its WHERE clause; Emp fills @p0 in every one.
            Ejecutar("DELETE FROM " & t, Emp)
        Next
        ' The RUC inserted here is the one the purchase book test passes back when it asks for
        ' this company's books.
        Ejecutar("INSERT INTO EMPRESA(CODEMPRESA, NOMCONTRIBUYENTE, RUCCONTRIBUYENTE) VALUES (@p0, 'Empresa de prueba', '80000005-6')", Emp)
        ' The fiscal period covers the whole of 2024, and every date used in these tests falls
        ' inside it.
        Ejecutar("INSERT INTO CONPARAMETRO(CODEMPRESA, INICIO, FIN) VALUES (@p0, @p1, @p2)", Emp, New Date(2024, 1, 1), New Date(2024, 12, 31))
        ' The comprobante code equals Emp, which is why Compra and Venta pass Emp as
        ' CODCOMPROBANTE.
        Ejecutar("INSERT INTO TIPOCOMPROBANTE(CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE, OTROS) VALUES (@p0, @p0, 'FAC', 'Factura', 0)", Emp)
        ' The 10% rate also uses Emp as its code and has coefficient 1.1. Compra's MAGICIVA lines,
        ' the sales with CODIVA set and the UPDATEs that set CODIVA all point at it.
        Ejecutar("INSERT INTO IVA(CODIVA, CODEMPRESA, NUMIVA, DESIVA, PORCENTAJEIVA, COHEFICIENTE, CUENTADEBE, CUENTAHABER) VALUES (@p0, @p0, '10', 'IVA 10%', 10, 1.1, 11, 22)", Emp)
    End Sub

    ''' <summary>
    ''' The supplier code is also used as its number and first name, so each call needs a distinct
    ''' code; only the RUC varies between suppliers.
    ''' </summary>
    Private Sub Proveedor(ByVal cod As Long, ByVal ruc As String)
        Ejecutar("INSERT INTO PROVEEDOR(CODPROVEEDOR, CODEMPRESA, NUMPROVEEDOR, APELLIDO, NOMBRE, RUC) VALUES (@p0, @p1, @p0, 'Proveedor', @p0, @p2)", cod, Emp, ruc)
    End Sub

    ''' <summary>Compra con el IVA 10% detallado en MAGICIVA: base y su IVA.</summary>
    Private Sub Compra(ByVal cod As Long, ByVal proveedor As Long, ByVal base As Decimal, Optional ByVal timbrado As String = "12345678")
        ' For base 1000 this stores gravada 1100 (base * 1.1), IMPORTEBASEIMPO 1000 and IVA 100,
        ' in currency 1 at rate 1 with ACCION 0, dated 10/03/2024. CUENTAD starts at 51 until a
        ' test points it at a real account. Arguments fill @p0, @p1 and so on in order.
        Ejecutar("INSERT INTO CONCOMPRAS(CODCONCOMPRA, CODEMPRESA, CODPROVEEDOR, CODCOMPROBANTE, CODCENTRO, CODSUCURSAL, CODMONEDA, NUMCOMPRA, NUMCOMPROBANTE, FECCOMPROBANTE, ACCION, " &
                 "COTIZACION1, COTIZACION2, CUENTAD, CUENTAH, IMPORTEEXENTA, IMPORTEGRABADA, IMPORTEBASEIMPO, IMPORTEIVA, NROTIMBRADO) " &
                 "VALUES (@p0, @p1, @p2, @p1, 1, 1, 1, @p0, @p3, @p4, 0, 1, 1, 51, 21, 0, @p5, @p6, @p7, @p8)",
                 cod, Emp, proveedor, "001-001-" & cod, New Date(2024, 3, 10), base * 1.1D, base, base / 10, timbrado)
        ' The same amounts are repeated as one MAGICIVA line at the 10% rate, so reports that read
        ' per-line IVA and reports that read the header agree.
        Ejecutar("INSERT INTO MAGICIVA(CODCONCOMPRA, CODIVA, IMPORTE, IMPUESTO) VALUES (@p0, @p1, @p2, @p3)", cod, Emp, base * 1.1D, base / 10)
    End Sub

    ''' <summary>Caja (1010101001) al debe y Proveedores (2010101001) al haber, 500, el 15/03/2024.</summary>
    Private Sub Asiento()
        ' The two accounts use fixed codes 904901 and 904902, and later tests point
        ' CONCOMPRAS.CUENTAD and DETASIENTO lines at these codes.
        Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE, NIVELCUENTA) VALUES (904901, @p0, '1010101001', 'Caja', 1, 5)", Emp)
        Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE, NIVELCUENTA) VALUES (904902, @p0, '2010101001', 'Proveedores', 1, 5)", Emp)
        ' Entry 904901 has number 7, currency 1 with both rates 1, and its recording date equal to
        ' its entry date.
        Ejecutar("INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " &
                 "VALUES (904901, 1, 1, 1, 1, 7, @p0, @p1, 1, 1, 0, 0, 0, @p1, 0)", Emp, New Date(2024, 3, 15))
        ' The two lines balance, 500 debit to Caja against 500 credit to Proveedores. Income and
        ' expense therefore stay at zero, which the result-of-period test relies on.
        Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES (904901, 904901, 904901, 500, 0, 'Pago', 0)")
        Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES (904902, 904901, 904902, 0, 500, 'Pago', 0)")
    End Sub

    ''' <summary>Venta del 20/03/2024 a su propio cliente, con ACCION 0 y sin asiento; codiva es el CODIVA en SQL (NULL: IVA por linea en MAGICIVA).</summary>
    Private Sub Venta(ByVal cod As Long, ByVal moneda As Integer, ByVal cotizacion As Decimal, ByVal codiva As String, ByVal base As Decimal, ByVal iva As Decimal, ByVal exenta As Decimal)
        ' The client takes the sale's code, so each sale brings its own client and two Venta calls
        ' in one test need different codes.
        Ejecutar("INSERT INTO CLIENTES(CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, RUC) VALUES (@p0, @p1, '20', 'Cliente', 'Uno', '80054321-0')", cod, Emp)
        ' codiva is pasted into the SQL text instead of being passed as a parameter, so the
        ' literal NULL reaches the column as SQL NULL. With base 1000 and IVA 100 the row stores
        ' gravada 1100, base 1000 and IVA 100. Both rates get the same cotizacion, and the sale
        ' and comprobante numbers are both "001-001-" plus the code.
        Ejecutar("INSERT INTO CONVENTAS(CODCONVENTAS, CODEMPRESA, CODCLIENTE, CODCOMPROBANTE, CODCENTRO, CODSUCURSAL, CODMONEDA, CODIVA, NUMVENTA, NUMCOMPROBANTE, FECCOMPROBANTE, ANULADO, ACCION, " &
                 "COTIZACION1, COTIZACION2, IMPORTEEXENTA, IMPORTEGRABADA, IMPORTEBASEIMPO, IMPORTEIVA) " &
                 "VALUES (@p0, @p1, @p0, @p1, 1, 1, @p2, " & codiva & ", @p3, @p3, @p4, 0, 0, @p5, @p5, @p6, @p7, @p8, @p9)",
                 cod, Emp, moneda, "001-001-" & cod, New Date(2024, 3, 20), cotizacion, exenta, base + iva, base, iva)
    End Sub

    ''' <summary>Libro de ventas con varios IVA en moneda 1, sin factor de cambio, con candecimales decimales.</summary>
    Private Function LibroVentasMIVA(ByVal candecimales As Integer) As DataRow
        ' Only the decimals argument varies; the rest asks for March 2024 in currency 1 with no
        ' exchange factor. Single makes the helper fail whenever the book returns no detail row or
        ' more than one.
        Dim ds As DataSet = New Informes().InfLibroVentasMIVA(Esquema, Emp, "Empresa de prueba", 1, "", "01/03/2024", "31/03/2024", 0, True, 1, False, 0, 0, 0, 0, "14", candecimales, 0, 1, 1, 0)
        Return ds.Tables("Detalle").Rows.Cast(Of DataRow)().Single()
    End Function

    ''' <summary>
    ''' The two 10% lines add up to base 1500 (1100/1.1 + 550/1.1) and IVA 150. With the exempt 200
    ''' the expected total in Numero4 is 1500 + 150 + 200 = 1850.
    ''' </summary>
    <Fact>
    Public Sub LibroVentasMIVASumaElIvaDeCadaLinea()
        ' Dos lineas al 10% y una exenta (0%) en MAGICIVA.
        Ejecutar("INSERT INTO IVA(CODIVA, CODEMPRESA, NUMIVA, DESIVA, PORCENTAJEIVA, COHEFICIENTE) VALUES (904990, @p0, 'EX', 'Exenta', 0, 1)", Emp)
        ' The header carries NULL as CODIVA, so the IVA can only come from the three MAGICIVA
        ' lines inserted next.
        Venta(904931, 1, 1, "NULL", 1500, 150, 200)
        ' These two lines use Emp as CODIVA, the 10% rate from the constructor.
        Ejecutar("INSERT INTO MAGICIVA(CODCONVENTAS, CODIVA, IMPORTE, IMPUESTO) VALUES (904931, @p0, 1100, 100)", Emp)
        Ejecutar("INSERT INTO MAGICIVA(CODCONVENTAS, CODIVA, IMPORTE, IMPUESTO) VALUES (904931, @p0, 550, 50)", Emp)
        ' This exempt line uses rate 904990, inserted above. Its code is not Emp, so no @p0 is
        ' passed.
        Ejecutar("INSERT INTO MAGICIVA(CODCONVENTAS, CODIVA, IMPORTE, IMPUESTO) VALUES (904931, 904990, 200, 0)")
        Dim fila As DataRow = LibroVentasMIVA(0)
        ' Numero1, Numero2 and Numero4 hold base, IVA and total.
        Assert.Equal({1500D, 150D, 1850D}, {CDec(fila("Numero1")), CDec(fila("Numero2")), CDec(fila("Numero4"))})
    End Sub

    ''' <summary>
    ''' The sale's quote, 7350.5, carries decimals, and the book runs with 2 decimals.
    ''' </summary>
    <Fact>
    Public Sub LibroVentasMIVAConvierteConLaCotizacionConDecimales()
        ' Venta en moneda 2 a 7350,5: base 1000 e IVA 100 en esa moneda.
        Venta(904932, 2, 7350.5D, CStr(Emp), 1000, 100, 0)
        ' The expected base and IVA are the sale's own 1000 and 100.
        Dim fila As DataRow = LibroVentasMIVA(2)
        Assert.Equal({1000D, 100D}, {CDec(fila("Numero1")), CDec(fila("Numero2"))})
    End Sub

    ''' <summary>
    ''' Here the IVA comes from the header's CODIVA instead of MAGICIVA lines, and the total must
    ''' still include the exempt amount: 1000 + 100 + 50 = 1150.
    ''' </summary>
    <Fact>
    Public Sub LibroVentasMIVASumaElIvaDeLaCabecera()
        ' Venta en moneda 1 con el IVA en la cabecera (CODIVA): base 1000, IVA 100 y exenta 50.
        Venta(904933, 1, 1, CStr(Emp), 1000, 100, 50)
        Assert.Equal(1150D, CDec(LibroVentasMIVA(0)("Numero4")))
    End Sub

    <Fact>
    Public Sub SaldoSinFactorDeCambio()
        ' Asiento supplies the two accounts and the balanced 500/500 entry for 2024.
        Asiento()
        ' Account prefix "101" matches only Caja (1010101001). The strings "1" to "8" are the
        ' remaining account prefixes the method asks for.
        Dim saldos As Decimal() = New Informes().Saldo("101", Emp, 1, "01/01/2024", "31/12/2024", "1", "2", "3", "4", "5", "6", "7", "8", 0, 0, 0, 0)
        ' Only positions 1 to 4 of the returned array are checked: 500, 500, 0 and 1.
        Assert.Equal({500D, 500D, 0D, 1D}, {saldos(1), saldos(2), saldos(3), saldos(4)})
    End Sub

    <Fact>
    Public Sub ResultadoDelPeriodoSinIngresosNiEgresos()
        ' The only entry moves money between an asset and a liability, so the period result must
        ' be exactly 0.
        Asiento()
        Assert.Equal(0D, New Informes().CalculoResultado(Esquema, Emp, "Empresa de prueba", 1, "", "01/01/2024", "31/12/2024", "1", "2", "3", "4", "5", "6", "7", "8", 0, 0, 0, 0, "14"))
    End Sub

    <Fact>
    Public Sub BalanceDeSituacionPNUDConElPasivo()
        Asiento()
        ' The Proveedores row, found by its account number in Campo2, must show the 500 credit in
        ' Numero5.
        Dim ds As DataSet = New Informes().InfBalandeDeSituacionPNUD(Esquema, Emp, "Empresa de prueba", 1, "", "01/01/2024", "31/12/2024", "1", "2", "4", "5", "6", "3", "7", "8", "1", "5", 0, 0, 0, 0, "14", 1, 1, 2)
        Assert.Equal(500D, CDec(ds.Tables("Detalle").Select("Campo2 = '2010101001'").Single()("Numero5")))
    End Sub

    ''' <summary>Libro mayor compendio de marzo de 2024 entre las cuentas dadas, en moneda 1 sin factor de cambio.</summary>
    Private Function MayorCompendio(ByVal informes As Informes, ByVal desde As String, ByVal hasta As String) As DataRow()
        ' desde and hasta are account-number strings that bound the accounts included. All detail
        ' rows are returned as an array so callers can count them or pick one out.
        Return informes.InfMayorCompendio(Esquema, Emp, "Empresa de prueba", 1, desde, hasta, "", "01/03/2024", "31/03/2024", 0, 0, 0, 0, "", "", 0, 0, 0, 0, 0, "14", 0, 1, 1, 2).Tables("Detalle").Rows.Cast(Of DataRow)().ToArray()
    End Function

    ''' <summary>
    ''' Asiento is called here only for its two accounts, which give CUENTAD real account codes to
    ''' point at.
    ''' </summary>
    <Fact>
    Public Sub MayorCompendioSoloDeLasCuentasElegidas()
        ' Una compra a Caja (1010101001) y otra a Proveedores (2010101001); el rango 2 a 2010101001 deja la segunda.
        Asiento()
        Proveedor(904901, "80012345-0")
        Compra(904981, 904901, 1000)
        Compra(904982, 904901, 2000)
        ' CUENTAD holds PLANCUENTAS codes, so purchase 904981 goes to Caja and 904982 to
        ' Proveedores.
        Ejecutar("UPDATE CONCOMPRAS SET CUENTAD = 904901 WHERE CODCONCOMPRA = 904981")
        Ejecutar("UPDATE CONCOMPRAS SET CUENTAD = 904902 WHERE CODCONCOMPRA = 904982")
        ' Campo1 holds the purchase code. "1010101001" sorts below "2", so only the Proveedores
        ' purchase falls between "2" and "2010101001".
        Assert.Equal({"904982"}, MayorCompendio(New Informes(), "2", "2010101001").Select(Function(f) CStr(f("Campo1"))).ToArray())
    End Sub

    ''' <summary>
    ''' The purchase is dated 10/03, so the February run finds nothing. The March run on the same
    ''' instance must still return exactly one row, so nothing from the first call may carry into
    ''' the second.
    ''' </summary>
    <Fact>
    Public Sub MayorCompendioDeMarzoDespuesDeOtrasFechas()
        ' El mismo Informes, como la pantalla, primero con febrero y luego con marzo.
        Asiento()
        Proveedor(904901, "80012345-0")
        Compra(904983, 904901, 1000)
        Ejecutar("UPDATE CONCOMPRAS SET CUENTAD = 904901 WHERE CODCONCOMPRA = 904983")
        Dim informes As New Informes()
        ' The result of this first call is discarded; only its effect on the instance matters.
        informes.InfMayorCompendio(Esquema, Emp, "Empresa de prueba", 1, "0", "9", "", "01/02/2024", "29/02/2024", 0, 0, 0, 0, "", "", 0, 0, 0, 0, 0, "14", 0, 1, 1, 2)
        Assert.Single(MayorCompendio(informes, "0", "9"))
    End Sub

    ''' <summary>
    ''' The stored gravada includes the IVA, so the row must show base 1000 in Numero1, IVA 100 in
    ''' Numero2 and the stored 1100 in Numero5.
    ''' </summary>
    <Fact>
    Public Sub MayorCompendioConLaGravadaSinIva()
        ' Compra en moneda 1 con base 1000 e IVA 100: la gravada guardada (1100) lleva el IVA.
        Asiento()
        Proveedor(904901, "80012345-0")
        Compra(904984, 904901, 1000)
        Ejecutar("UPDATE CONCOMPRAS SET CUENTAD = 904901 WHERE CODCONCOMPRA = 904984")
        Dim fila As DataRow = MayorCompendio(New Informes(), "0", "9").Single()
        Assert.Equal({1000D, 100D, 1100D}, {CDec(fila("Numero1")), CDec(fila("Numero2")), CDec(fila("Numero5"))})
    End Sub

    ''' <summary>
    ''' The COA groups purchases by supplier. The first supplier's two purchases sum to base 3000,
    ''' IVA 300 and total 3300, and that row carries 1 in Numero5. The 500000 purchase stays a row
    ''' of its own with 0 there.
    ''' </summary>
    <Fact>
    Public Sub CoaSumaPorProveedorYSeparaLosMenoresDeQuinientosMil()
        Proveedor(904901, "80012345-0")
        Proveedor(904902, "1234567-9")
        Compra(904911, 904901, 1000)
        Compra(904912, 904901, 2000)
        Compra(904913, 904902, 500000)
        Dim ds As DataSet = New Informes().InfCoa(Esquema, Emp, "Empresa de prueba", "01/03/2024", "31/03/2024")
        ' Sorting by Numero1 puts the 3000 supplier first and the 500000 supplier second.
        Dim filas As DataRow() = ds.Tables("Detalle").Select("", "Numero1")
        Assert.Equal(2, filas.Length)
        Assert.Equal({3000D, 300D, 3300D, 1D}, {filas(0)("Numero1"), filas(0)("Numero2"), filas(0)("Numero4"), filas(0)("Numero5")})
        Assert.Equal(0D, filas(1)("Numero5"))
        ' The header names the report month in capitals, taken from the March date range.
        Assert.Equal("MARZO", ds.Tables("Cabecera").Rows(0)("Campo6"))
    End Sub

    ''' <summary>
    ''' Three suppliers cover three RUC forms: two with a dash and a check digit, and one with no
    ''' dash at all. Only the first purchase gets a seven-character timbrado; the others keep the
    ''' default "12345678".
    ''' </summary>
    <Fact>
    Public Sub IcListaLosErroresDeRucYDeTimbrado()
        Proveedor(904901, "80012345-0")
        Proveedor(904902, "80012345-6")
        Proveedor(904903, "80012345")
        Compra(904921, 904901, 1000, "1234567")
        Compra(904922, 904902, 1000)
        Compra(904923, 904903, 1000)
        ' Passing 1 then 0 in the fourth and fifth arguments asks for the RUC check; the call
        ' below swaps them to ask for the timbrado check.
        Dim ruc As DataSet = New Informes().InfIc(Esquema, Emp, "Empresa de prueba", 1, 0, 1, 0, "01/03/2024", "31/03/2024")
        ' Exactly two of the three RUCs are reported, sorted by Campo2: one with a wrong check
        ' digit and the one without any check digit. The remaining RUC passes.
        Assert.Equal({"Dígito verificador incorrecto", "RUC sin dígito verificador"},
                     ruc.Tables("Detalle").Select("", "Campo2").Select(Function(f) CStr(f("Campo6"))).ToArray())
        Dim timbrado As DataSet = New Informes().InfIc(Esquema, Emp, "Empresa de prueba", 0, 1, 1, 0, "01/03/2024", "31/03/2024")
        ' Only the purchase with the short timbrado is listed, and the header's Numero1 counts it.
        Assert.Equal(1, timbrado.Tables("Detalle").Rows.Count)
        Assert.Equal("Timbrado incorrecto", timbrado.Tables("Detalle").Rows(0)("Campo6"))
        Assert.Equal(1D, timbrado.Tables("Cabecera").Rows(0)("Numero1"))
    End Sub

    <Fact>
    Public Sub LibroDiarioPorNumeroSoloDeLaSucursalElegida()
        ' Only the Caja account is needed, because each entry has a single 100 debit line.
        Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE, NIVELCUENTA) VALUES (904901, @p0, '1010101001', 'Caja', 1, 5)", Emp)
        ' Asiento 1 en la sucursal 1 y asiento 2 en la sucursal 2, los dos del 15/03/2024.
        For Each suc As Integer In {1, 2}
            ' The branch also serves as the entry number, and the entry code is 904900 plus the
            ' branch, so the codes are 904901 and 904902.
            Ejecutar("INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " &
                     "VALUES (@p0, 1, 1, 1, @p1, @p1, @p2, @p3, 1, 1, 0, 0, 0, @p3, 0)", 904900 + suc, suc, Emp, New Date(2024, 3, 15))
            ' The line code reuses the entry code, since each entry has exactly one line.
            Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES (@p0, @p0, 904901, 100, 0, 'Venta', 0)", 904900 + suc)
        Next
        ' Por Nro. de Asiento, del 1 al 9 de marzo de 2024, solo la sucursal 2.
        Dim ds As DataSet = New Informes().InfLibroDiario(False, "1", Esquema, Emp, "Empresa de prueba", 1, "", 1, "1", "9", 0, 0, 2, 2, "14",
                                                         "01/03/2024", "31/03/2024", True, 0, 1, 1, 0, 0)
        ' The entry from branch 1 falls inside the number range 1 to 9 too, so only the branch
        ' filter can remove it.
        Assert.Equal({"2"}, ds.Tables("Detalle").Rows.Cast(Of DataRow)().Select(Function(f) CStr(f("NroAsiento"))).ToArray())
    End Sub

    ''' <summary>
    ''' F801, SUCURSAL and USUARIO are not cleared by the constructor, so this test deletes its own
    ''' company's rows first. The branch, user and F801 row all use Emp as their keys.
    ''' </summary>
    <Fact>
    Public Sub Formulario800ConLosDatosDelPago()
        Ejecutar("DELETE FROM F801 WHERE CODEMPRESA = @p0", Emp)
        Ejecutar("DELETE FROM SUCURSAL WHERE CODEMPRESA = @p0", Emp)
        Ejecutar("DELETE FROM USUARIO WHERE CODEMPRESA = @p0", Emp)
        Ejecutar("INSERT INTO SUCURSAL(CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (@p0, @p0, '1', 'Central')", Emp)
        Ejecutar("INSERT INTO USUARIO(CODUSUARIO, CODEMPRESA, DESUSUARIO) VALUES (@p0, @p0, 'prueba')", Emp)
        ' A1 (1500) and I95 (700) are the two amounts the test reads back. CHEQUE, BANCO and
        ' SUCURSAL are the payment data expected in Campo19 to Campo21.
        Ejecutar("INSERT INTO F801(ORDEN801, CODEMPRESA, CODSUCURSAL, CODUSUARIO, RAZONSOCIAL, MES, ANHO, CHEQUE, BANCO, SUCURSAL, A1, I95) " &
                 "VALUES (1, @p0, @p0, @p0, 'Empresa de prueba', '03', '2024', '123', 'Banco Uno', 'Casa Central', 1500, 700)", Emp)
        ' The blank strings fill the long run of positional text arguments of Inf800a, which these
        ' assertions do not depend on.
        Dim vacios As String() = Enumerable.Repeat("", 31).ToArray()
        Dim fila As DataRow = New Informes().Inf800a(Esquema, 1, 0, "", "", "", "", "", "", vacios(0), vacios(1), vacios(2), vacios(3), vacios(4), vacios(5), vacios(6), vacios(7),
                                                     vacios(8), vacios(9), vacios(10), vacios(11), vacios(12), vacios(13), vacios(14), vacios(15), vacios(16), vacios(17), vacios(18), vacios(19), vacios(20),
                                                     vacios(21), vacios(22), vacios(23), vacios(24), vacios(25), vacios(26), vacios(27), "Mil", "quinientos", "", Emp, Emp).Tables("Detalle").Rows(0)
        ' A1 comes out in Numero1 and I95 in Numero28.
        Assert.Equal({1500D, 700D}, {fila("Numero1"), fila("Numero28")})
        ' Cheque, banco y sucursal del pago, también en Campo19 a Campo21.
        Assert.Equal({"123", "Banco Uno", "Casa Central"}, {CStr(fila("Campo19")), CStr(fila("Campo20")), CStr(fila("Campo21"))})
    End Sub

    ''' <summary>
    ''' Tractor 904941 (vida util de 5 años) comprado el 15/03 de anho, con su REVALUO de 2024 y, si se da la
    ''' cuota, el de 2023.
    ''' </summary>
    Private Sub Activo(ByVal anho As Integer, ByVal anterior As Decimal, ByVal acumulada As Decimal, ByVal neto As Decimal, Optional ByVal cuota2023 As Decimal = 0)
        ' Each call rebuilds the asset tables for the company, so only the tractor and its REVALUO
        ' rows exist afterwards.
        For Each t As String In {"REVALUO", "ACTIVOFIJO", "VIDAUTIL", "CENTROCOSTO"}
            Ejecutar("DELETE FROM " & t & " WHERE CODEMPRESA = @p0", Emp)
        Next
        ' Account 904903 is the tractor's asset account through CUENTAACTIVO below.
        Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE, NIVELCUENTA) VALUES (904903, @p0, '1230101001', 'Rodados', 1, 5)", Emp)
        Ejecutar("INSERT INTO CENTROCOSTO(CODCENTRO, CODEMPRESA, NUMCENTRO, DESCENTRO) VALUES (@p0, @p0, '1', 'Planta')", Emp)
        Ejecutar("INSERT INTO VIDAUTIL(CODVIDAUTIL, CODEMPRESA, DESVIDAUTIL, CANTIDADANHO) VALUES (@p0, @p0, 'Rodados', 5)", Emp)
        ' The tractor costs 1000000, has no residual value, and uses the 5-year useful life
        ' through CODVIDAUTIL = Emp.
        Ejecutar("INSERT INTO ACTIVOFIJO(CODACTIVO, CODEMPRESA, CODSUCURSAL, CODCENTRO, CODVIDAUTIL, CUENTAACTIVO, NUMACTIVO, DESACTIVO, FECADQUISICION, COSTO, COHEFIACTUAL, PORCENTAJEVALORRESIDUAL, VALORRESIDUAL) " &
                 "VALUES (904941, @p0, 1, @p0, @p0, 904903, 'A1', 'Tractor', @p1, 1000000, 1, 0, 0)", Emp, New Date(anho, 3, 15))
        ' The 2024 row stores the yearly charge as anterior minus neto. For Activo(2022, 800000,
        ' 200000, 600000) the charge is 200000, DEPREACU starts at 200000 and NETO is 600000.
        Ejecutar("INSERT INTO REVALUO(CODREVALUO, CODACTIVO, CODEMPRESA, COHEFICIENTE, RAVALUOANTERIOR, DEPRECIAACUMULADA, VALORREVALUO, MONTOEJERCICIO, CUOTADEPRE, DEPREACU, NETO, INICIO, FIN) " &
                 "VALUES (904942, 904941, @p0, 1, @p1, @p2, @p1, 0, @p1 - @p3, @p2, @p3, @p4, @p5)", Emp, anterior, acumulada, neto, New Date(2024, 1, 1), New Date(2024, 12, 31))
        ' A zero cuota2023, the default, means no 2023 row.
        If cuota2023 <> 0 Then
            ' The 2023 row is built backwards from the 2024 one. With anterior 800000 and cuota
            ' 200000 it starts from 1000000 and ends with NETO 800000, the value the 2024 row
            ' takes as its previous revaluation.
            Ejecutar("INSERT INTO REVALUO(CODREVALUO, CODACTIVO, CODEMPRESA, COHEFICIENTE, RAVALUOANTERIOR, DEPRECIAACUMULADA, CUOTADEPRE, NETO, INICIO, FIN) " &
                     "VALUES (904943, 904941, @p0, 1, @p1, 0, @p2, @p3, @p4, @p5)", Emp, anterior + cuota2023, cuota2023, anterior, New Date(2023, 1, 1), New Date(2023, 12, 31))
        End If
    End Sub

    ''' <summary>
    ''' Bought in 2018 with five years of life, the asset has neto 0 and a yearly charge of 0 in
    ''' 2024, and its whole cost of 1000000 is already accumulated depreciation.
    ''' </summary>
    <Fact>
    Public Sub HojaTrabajoUltimaGuardaLaDepreciacionAcumuladaDelBienYaDepreciado()
        ' Comprado en 2018 con 5 años de vida: en 2024 ya no le queda valor neto.
        Activo(2018, 0, 1000000, 0)
        Dim ds As DataSet = New Informes().InfHojaTrabajoUltima(Esquema, Emp, "Empresa de prueba", 1, "", "01/01/2024", "31/12/2024", 0, 0, 0, 0, 0, True, "1", False, True)
        ' The single detail row must show the full 1000000 in Numero14.
        Assert.Equal(1000000D, CDec(ds.Tables("Detalle").Rows.Cast(Of DataRow)().Single()("Numero14")))
        ' REVALUO is read back after the report runs, so this checks the DEPREACU left stored
        ' there, which must still be 1000000.
        Assert.Equal(1000000D, CDec(Ejecutar("SELECT DEPREACU FROM REVALUO WHERE CODREVALUO = 904942")))
    End Sub

    <Fact>
    Public Sub HojaTrabajoUltima2ConLaCuotaDelAnioAnterior()
        ' The 2023 row is present here (cuota 200000), unlike the next test.
        Activo(2022, 800000, 200000, 600000, 200000)
        Dim ds As DataSet = New Informes().InfHojaTrabajoUltima_2(Esquema, Emp, "Empresa de prueba", 1, "", "01/01/2024", "31/12/2024", 0, 0, 0, 0, 0, True, "1", False, True)
        Assert.Equal(1, ds.Tables("Detalle").Rows.Count)
        ' The header's Numero1 matches the single detail row.
        Assert.Equal(1D, CDec(ds.Tables("Cabecera").Rows(0)("Numero1")))
    End Sub

    <Fact>
    Public Sub HojaTrabajoUltima2SinCuotasDelAnioAnteriorGuardaElRevaluo()
        ' Sin REVALUO de 2023: no hay cuotas del año anterior que restar al neto.
        Activo(2022, 800000, 200000, 600000)
        ' Same asset as above, without the 2023 row.
        Dim ds As DataSet = New Informes().InfHojaTrabajoUltima_2(Esquema, Emp, "Empresa de prueba", 1, "", "01/01/2024", "31/12/2024", 0, 0, 0, 0, 0, True, "1", False, True)
        ' Numero16 must show the 2024 row's previous revaluation, 800000.
        Assert.Equal(800000D, CDec(ds.Tables("Detalle").Rows.Cast(Of DataRow)().Single()("Numero16")))
        ' The stored DEPREACU must become 400000, which equals the 200000 inserted plus the 200000
        ' yearly charge in CUOTADEPRE.
        Assert.Equal(400000D, CDec(Ejecutar("SELECT DEPREACU FROM REVALUO WHERE CODREVALUO = 904942")))
    End Sub

    <Fact>
    Public Sub HojaTrabajo2024CuentaLasFilasYNoDaPorDepreciadoElBienConValorNeto()
        ' The tractor still has neto 600000, so it must not be marked as fully depreciated.
        Activo(2022, 800000, 200000, 600000)
        Dim ds As DataSet = New Informes().InfHojaTrabajo_2024(Esquema, Emp, "Empresa de prueba", 1, "", "01/01/2024", "31/12/2024", 0, 0, 0, 0, 0, False, "", False, True)
        ' Campo3 must be empty for the tractor.
        Assert.Equal("", ds.Tables("Detalle").Select("Campo1 = 'Tractor'").Single()("Campo3").ToString())
        ' The header's Numero1 must equal the number of detail rows.
        Assert.Equal(ds.Tables("Detalle").Rows.Count, CInt(ds.Tables("Cabecera").Rows(0)("Numero1")))
    End Sub

    <Fact>
    Public Sub RevaluoImpositivoSinAniosRestantesNegativosYConLaCuentaDeFilas()
        ' 2018 + 5 años de vida: en 2024 no le quedan años.
        Activo(2018, 0, 1000000, 0)
        ' Its five years of life run out before 2024.
        Dim ds As DataSet = New Informes().InfRevaluoImpositivo_2024(Esquema, Emp, "Empresa de prueba", 1, "", "01/01/2024", "31/12/2024", 0, 0, 0, 0, 0, False, "", False, True)
        ' The remaining years in Numero15 must be exactly 0, not a negative count.
        Assert.Equal(0D, CDec(ds.Tables("Detalle").Select("Campo1 = 'Tractor'").Single()("Numero15")))
        Assert.Equal(ds.Tables("Detalle").Rows.Count, CInt(ds.Tables("Cabecera").Rows(0)("Numero1")))
    End Sub

    ''' <summary>
    ''' The comprobante is moved to 15:30 on the last day of the range. The purchase must still
    ''' count, so a range ending "31/03/2024" has to cover that whole day and not only midnight.
    ''' </summary>
    <Fact>
    Public Sub CoaCuentaElIvaDeUnaCompraDelUltimoDiaConHora()
        Proveedor(904901, "80012345-0")
        Compra(904911, 904901, 1000)
        ' This parameterized UPDATE is the only place the time of day reaches the database.
        Ejecutar("UPDATE CONCOMPRAS SET FECCOMPROBANTE = @p0 WHERE CODCONCOMPRA = 904911", New Date(2024, 3, 31, 15, 30, 0))
        Dim fila As DataRow = New Informes().InfCoa(Esquema, Emp, "Empresa de prueba", "01/03/2024", "31/03/2024").Tables("Detalle").Rows(0)
        Assert.Equal({1000D, 100D, 1100D}, {fila("Numero1"), fila("Numero2"), fila("Numero4")})
    End Sub

    <Fact>
    Public Sub LibroVentasControlMCuentaDeUnaSucursalYCierraSuConexion()
        ' Account 904903 is the sales account the detail line points at. Its number is what the
        ' book returns in Numero5.
        Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE, NIVELCUENTA) VALUES (904903, @p0, '4010101001', 'Ventas', 1, 5)", Emp)
        Venta(904933, 1, 1, CStr(Emp), 1000, 100, 0)
        ' Clearing the detail first keeps the single line below as the only one for this sale.
        Ejecutar("DELETE FROM CONVENTASDETALLE WHERE CODCONVENTAS = 904933")
        Ejecutar("INSERT INTO CONVENTASDETALLE(CODCONVENTAS, CONLINEA, CODPLANCUENTA, IMPORTEEXENTO, IMPORTENETOGRAVADO, TIPOMOVIMIENTO, COMENTARIO) VALUES (904933, 1, 904903, 0, 1000, 1, 'Venta')")
        ' Solo la sucursal 1.
        Dim informe As New Informes()
        ' The report runs on a named instance so its private connection can be inspected
        ' afterwards.
        Dim ds As DataSet = informe.InfLibroVentasControlMCuenta(Esquema, Emp, "Empresa de prueba", 1, "", "01/03/2024", "31/03/2024", 0, 0, 0, 0, "", "", 0, True, 1, False, 0, 0, 1, 1, "14", 0, 0, 1, 1, 0)
        ' The sale falls in branch 1, which the report asks for, and its only line gives a single
        ' detail row with the sales account number.
        Assert.Equal({"4010101001"}, ds.Tables("Detalle").Rows.Cast(Of DataRow)().Select(Function(f) CStr(f("Numero5"))).ToArray())
        Assert.Equal(1, ds.Tables("Cabecera").Rows.Count)
        ' La conexion del informe queda cerrada.
        Dim cnn As SqlClient.SqlConnection = GetType(Informes).GetField("cnn", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(informe)
        ' The report must leave its connection closed after it returns.
        Assert.Equal(ConnectionState.Closed, cnn.State)
    End Sub

    ''' <summary>Venta de 1000 mas IVA 100 con su linea al haber de Ventas (4010101001), y el libro por cuenta de marzo en la moneda 1 con 2 decimales.</summary>
    Private Function LibroVentasControlMCuenta(ByVal moneda As Integer, ByVal cotizacion As Decimal) As DataSet
        ' The setup matches the previous test, but currency and quote vary and the sale code is
        ' 904934.
        Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE, NIVELCUENTA) VALUES (904903, @p0, '4010101001', 'Ventas', 1, 5)", Emp)
        Venta(904934, moneda, cotizacion, CStr(Emp), 1000, 100, 0)
        Ejecutar("DELETE FROM CONVENTASDETALLE WHERE CODCONVENTAS = 904934")
        Ejecutar("INSERT INTO CONVENTASDETALLE(CODCONVENTAS, CONLINEA, CODPLANCUENTA, IMPORTEEXENTO, IMPORTENETOGRAVADO, TIPOMOVIMIENTO, COMENTARIO) VALUES (904934, 1, 904903, 0, 1000, 1, 'Venta')")
        ' The book is asked for 2 decimals here, in the position where the previous test passes 0.
        Return New Informes().InfLibroVentasControlMCuenta(Esquema, Emp, "Empresa de prueba", 1, "", "01/03/2024", "31/03/2024", 0, 0, 0, 0, "", "", 0, True, 1, False, 0, 0, 1, 1, "14", 2, 0, 1, 1, 0)
    End Function

    ''' <summary>
    ''' A sale in currency 2 with quote 0 cannot be converted. Assert.Throws accepts only
    ''' ArgumentException itself, not a subclass, and it must come out of the report call inside the
    ''' helper.
    ''' </summary>
    <Fact>
    Public Sub LibroVentasControlMCuentaSinCotizacionDaElError()
        ' Venta en moneda 2 sin cotizacion: no se puede convertir a la moneda 1.
        Assert.Throws(Of ArgumentException)(Function() LibroVentasControlMCuenta(2, 0))
    End Sub

    <Fact>
    Public Sub LibroVentasControlMCuentaConvierteConLaCotizacionConDecimales()
        ' Venta en moneda 2 a 7350,5: base 1000 e IVA 100 en esa moneda.
        Dim fila As DataRow = LibroVentasControlMCuenta(2, 7350.5D).Tables("Detalle").Rows(0)
        ' With the quote 7350.5 the row must show base 1000 and IVA 100.
        Assert.Equal({1000D, 100D}, {CDec(fila("Numero1")), CDec(fila("Numero2"))})
    End Sub

    <Fact>
    Public Sub LibroDiarioPorFechaDeGrabacionEnOrdenDeFechas()
        ' One Caja account serves both single-line entries below.
        Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE, NIVELCUENTA) VALUES (904901, @p0, '1010101001', 'Caja', 1, 5)", Emp)
        ' Asiento 1 grabado el 15/02/2024 y asiento 2 el 02/03/2024.
        For Each num As Integer In {1, 2}
            ' Entry 1 is recorded in February and entry 2 in March. The entry number doubles as
            ' the loop value, and the code is 904900 plus the number.
            Dim fecha As Date = If(num = 1, New Date(2024, 2, 15), New Date(2024, 3, 2))
            Ejecutar("INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " &
                     "VALUES (@p0, 1, 1, 1, 1, @p1, @p2, @p3, 1, 1, 0, 0, 0, @p3, 0)", 904900 + num, num, Emp, fecha)
            ' The line code reuses the entry code.
            Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES (@p0, @p0, 904901, 100, 0, 'Venta', 0)", 904900 + num)
        Next
        ' Por fecha de grabacion, de febrero a marzo de 2024.
        Dim ds As DataSet = New Informes().InfLibroDiario(False, "1", Esquema, Emp, "Empresa de prueba", 1, "", 3, "01/02/2024", "31/03/2024", 0, 0, 0, 0, "14",
                                                         "01/02/2024", "31/03/2024", True, 0, 1, 1, 0, 0)
        ' Both entries fall inside the February to March range, and the detail must list them in
        ' date order, 1 then 2.
        Assert.Equal({"1", "2"}, ds.Tables("Detalle").Rows.Cast(Of DataRow)().Select(Function(f) CStr(f("NroAsiento"))).ToArray())
    End Sub

    <Fact>
    Public Sub ObligacionesDeLaEmpresaSucursalYFechasElegidas()
        ' COMPRAS is not cleared by the constructor, so the company's rows are removed here before
        ' the one purchase is added.
        Ejecutar("DELETE FROM COMPRAS WHERE CODEMPRESA = @p0", Emp)
        Proveedor(904901, "80012345-0")
        ' The purchase totals 1100, is dated 10/03/2024, and reuses the supplier's code as its
        ' own.
        Ejecutar("INSERT INTO COMPRAS(CODCOMPRA, CODMONEDA, CODEMPRESA, CODSUCURSAL, CODPROVEEDOR, CODCOMPROBANTE, NUMCOMPRA, FECHACOMPRA, TOTALCOMPRA) " &
                 "VALUES (904941, 1, @p0, 1, 904901, @p0, '001-001-904941', @p1, 1100)", Emp, New Date(2024, 3, 10))
        Dim ds As DataSet = New Informes().infObligaciones(Esquema, Emp, "Empresa de prueba", 1, "", "01/03/2024", "31/03/2024", 0)
        Dim filas As DataRow() = ds.Tables("Detalle").Rows.Cast(Of DataRow)().ToArray()
        ' Distinct allows several detail rows, but they must all belong to this one purchase
        ' number.
        Assert.Equal({"001-001-904941"}, filas.Select(Function(f) CStr(f("Campo4"))).Distinct().ToArray())
        ' The first row carries the total, 1100, in Numero2.
        Assert.Equal(1100D, CDec(filas(0)("Numero2")))
    End Sub

    <Fact>
    Public Sub LibroComprasMIVAConCodivaSumaElIvaAlTotal()
        ' The supplier and the purchase share code 904941.
        Proveedor(904941, "80011111-1")
        Compra(904941, 904941, 1000)
        ' Setting CODIVA moves the IVA onto the header, the 10% rate, and the total must still add
        ' it: 1000 + 100 = 1100.
        Ejecutar("UPDATE CONCOMPRAS SET CODIVA = @p0 WHERE CODCONCOMPRA = 904941", Emp)
        Dim fila As DataRow = New Informes().InfLibroCompraMIVA(Esquema, Emp, "Empresa de prueba", 1, "", "01/03/2024", "31/03/2024", 0, True, 1, False, 0, 0, 0, 0, "14", 0, 0, 0, 1, 1, 0).Tables("Detalle").Rows(0)
        Assert.Equal({1000D, 100D, 1100D}, {CDec(fila("Numero1")), CDec(fila("Numero2")), CDec(fila("Numero4"))})
    End Sub

    <Fact>
    Public Sub LibroComprasIvaImportacionAlCincoEnSuMoneda()
        ' Importacion (ACCION 2) en moneda 2 a 7000: base 1000 al 5% con IVA 50.
        Ejecutar("INSERT INTO IVA(CODIVA, CODEMPRESA, NUMIVA, DESIVA, PORCENTAJEIVA, COHEFICIENTE) VALUES (904905, @p0, '5', 'IVA 5%', 5, 1.05)", Emp)
        ' Supplier and purchase share code 904951.
        Proveedor(904951, "80022222-2")
        Compra(904951, 904951, 1000)
        ' Compra's 10% line is replaced by a single 5% line of 1050 with IVA 50.
        Ejecutar("DELETE FROM MAGICIVA WHERE CODCONCOMPRA = 904951")
        Ejecutar("INSERT INTO MAGICIVA(CODCONCOMPRA, CODIVA, IMPORTE, IMPUESTO) VALUES (904951, 904905, 1050, 50)")
        ' The UPDATE leaves IMPORTEBASEIMPO at Compra's 1000, so the base in the book comes from
        ' that column.
        Ejecutar("UPDATE CONCOMPRAS SET ACCION = 2, CODMONEDA = 2, COTIZACION1 = 7000, IMPORTEGRABADA = 1050, IMPORTEIVA = 50 WHERE CODCONCOMPRA = 904951")
        ' The RUC passed is the company's, from the constructor.
        Dim fila As DataRow = New Informes().InfRangoLibroComprasIvaConDevolucionVentas(False, "1", Esquema, Emp, "Empresa de prueba", "80000005-6", "", "", 0, 2, 1).Tables("Detalle").Rows(0)
        ' Base 1000 and IVA 50 come out in the purchase's own currency, not multiplied by 7000.
        Assert.Equal({1000D, 50D}, {CDec(fila("Numero1")), CDec(fila("Numero7"))})
    End Sub

    ''' <summary>Asiento 1 en la sucursal 1 y asiento 2 en la sucursal 2, los dos de 100 a Caja el 15/03/2024.</summary>
    Private Sub AsientosEnDosSucursales()
        ' It builds the same data as the sucursal loop in the libro diario test: one Caja line of
        ' 100 in each of branches 1 and 2, entries numbered after their branch.
        Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE, NIVELCUENTA) VALUES (904901, @p0, '1010101001', 'Caja', 1, 5)", Emp)
        For Each suc As Integer In {1, 2}
            Ejecutar("INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " &
                     "VALUES (@p0, 1, 1, 1, @p1, @p1, @p2, @p3, 1, 1, 0, 0, 0, @p3, 0)", 904900 + suc, suc, Emp, New Date(2024, 3, 15))
            Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES (@p0, @p0, 904901, 100, 0, 'Venta', 0)", 904900 + suc)
        Next
    End Sub

    <Fact>
    Public Sub LibroDiarioResumenPorNumeroSoloDeLaSucursalElegida()
        AsientosEnDosSucursales()
        ' The arguments match the full libro diario call: by number, 1 to 9, branch 2 only.
        Dim ds As DataSet = New Informes().InfLibroDiarioResumen(False, "1", Esquema, Emp, "Empresa de prueba", 1, "", 1, "1", "9", 0, 0, 2, 2, "14", "01/03/2024", "31/03/2024", True, 0, 1, 1, 0, 0)
        ' Only branch 2's entry, with its single line, must remain.
        Assert.Equal(1, ds.Tables("Detalle").Rows.Count)
    End Sub

    <Fact>
    Public Sub ControlDeAsientosPorNumeroSoloDeLaSucursalElegida()
        AsientosEnDosSucursales()
        ' Same number and branch filter; only entry 2 must be listed.
        Dim ds As DataSet = New Informes().InfControlDeAsientos(Esquema, Emp, "Empresa de prueba", 1, "", 1, "1", "9", 0, 0, 2, 2, "14", "01/03/2024", "31/03/2024", 0, 1, 1, 0, 0)
        Assert.Equal({"2"}, ds.Tables("Detalle").Rows.Cast(Of DataRow)().Select(Function(f) CStr(f("NroAsiento"))).ToArray())
    End Sub

    <Fact>
    Public Sub LibroDiarioResumenConImagenDeUnaEmpresaSinMembrete()
        ' The balanced 500/500 entry gives two lines.
        Asiento()
        ' True asks for the company image. The company row from the constructor has no letterhead,
        ' and both overloads must still return the entry's two lines.
        Dim resumen As DataSet = New Informes().InfLibroDiarioResumen(True, "1", Esquema, Emp, "Empresa de prueba", 1, "", 2, "01/03/2024", "31/03/2024", 0, 0, 0, 0, "14")
        Dim resumen2 As DataSet = New Informes().InfLibroDiarioResumen2(True, "1", Esquema, Emp, "Empresa de prueba", 1, "", 2, "01/03/2024", "31/03/2024", 0, 0, 0, 0, "14")
        Assert.Equal({2, 2}, {resumen.Tables("Detalle").Rows.Count, resumen2.Tables("Detalle").Rows.Count})
    End Sub

    <Fact>
    Public Sub LibroDiarioYResumen2ConviertenConLaCotizacionPromedioConDecimales()
        ' Entry 904901 stays in currency 1, so its 500 debit to Caja is not divided. Its
        ' COTIZACION2 becomes 2.5, so March now holds the values 2.5 and 0, whose mean is the 1.25
        ' the expected figures use.
        Asiento()
        Ejecutar("UPDATE ASIENTOS SET COTIZACION2 = 2.5 WHERE CODASIENTO = 904901")
        ' Asiento en moneda 3 sin cotizacion propia: 100 a 4 son 400, que se dividen por el promedio de marzo, 1,25.
        Ejecutar("INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " &
                 "VALUES (904902, 3, 1, 1, 1, 8, @p0, @p1, 4, 0, 0, 0, 0, @p1, 0)", Emp, New Date(2024, 3, 20))
        ' The 100 debit in currency 3 at COTIZACION1 4 is 400 before the division.
        Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES (904903, 904902, 904901, 100, 0, 'Cobro', 0)")
        ' The credit goes to Proveedores, so this entry balances like the first one.
        Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES (904904, 904902, 904902, 0, 100, 'Cobro', 0)")
        ' Unlike the overload used in the previous test, this one takes the extra trailing
        ' arguments, here with 2 decimals.
        Dim ds As DataSet = New Informes().InfLibroDiarioResumen2(False, "1", Esquema, Emp, "Empresa de prueba", 1, "", 2, "01/03/2024", "31/03/2024", 0, 0, 0, 0, "14", "", "", True, 0, 1, 1, 2, 0)
        ' Caja: 500 del asiento en moneda 1 y 400 / 1,25 del de moneda 3.
        Assert.Equal(820D, CDec(ds.Tables("Detalle").Select("Codigo = '1010101001'").Single()("Debito")))
        ' El libro diario, sin agrupar: la linea de caja del asiento 8 es 400 / 1,25.
        Dim diario As DataSet = New Informes().InfLibroDiario(False, "1", Esquema, Emp, "Empresa de prueba", 1, "", 2, "01/03/2024", "31/03/2024", 0, 0, 0, 0, "14", "", "", True, 0, 1, 1, 2, 0)
        ' Caja in entry 8 alone must be 400 / 1.25 = 320. The grouped figure above adds entry 7's
        ' 500 to it, giving 820.
        Assert.Equal(320D, CDec(diario.Tables("Detalle").Select("NroAsiento = '8' AND Codigo = '1010101001'").Single()("Debito")))
    End Sub

    <Fact>
    Public Sub LibroVentasMIMCSumaElIvaDeLaCabecera()
        ' Venta en moneda 1 con el IVA en la cabecera (CODIVA), sin factor de cambio.
        Venta(904941, 1, 1, CStr(Emp), 1000, 100, 0)
        ' The sale carries the 10% rate in its header, with no MAGICIVA lines. Numero1, Numero2
        ' and Numero4 must give 1000, 100 and 1000 + 100.
        Dim fila As DataRow = New Informes().InfLibroVentasMIMC(Esquema, Emp, "Empresa de prueba", 1, "", "01/03/2024", "31/03/2024", 0, True, 1, False, 0, 0, 0, 0, "14", 0, 0, 1, 1, 0).Tables("Detalle").Rows(0)
        Assert.Equal({1000D, 100D, 1100D}, {CDec(fila("Numero1")), CDec(fila("Numero2")), CDec(fila("Numero4"))})
    End Sub

    <Fact>
    Public Sub LibroVentasMIMCSumaElIvaDeCadaLinea()
        ' Dos lineas al 10% y una exenta (0%) en MAGICIVA, como en el libro de ventas MIVA.
        Ejecutar("INSERT INTO IVA(CODIVA, CODEMPRESA, NUMIVA, DESIVA, PORCENTAJEIVA, COHEFICIENTE) VALUES (904990, @p0, 'EX', 'Exenta', 0, 1)", Emp)
        ' The data repeats the MIVA per-line test under code 904943, so both books are checked
        ' against the same 1500, 150 and 1850.
        Venta(904943, 1, 1, "NULL", 1500, 150, 200)
        Ejecutar("INSERT INTO MAGICIVA(CODCONVENTAS, CODIVA, IMPORTE, IMPUESTO) VALUES (904943, @p0, 1100, 100)", Emp)
        Ejecutar("INSERT INTO MAGICIVA(CODCONVENTAS, CODIVA, IMPORTE, IMPUESTO) VALUES (904943, @p0, 550, 50)", Emp)
        Ejecutar("INSERT INTO MAGICIVA(CODCONVENTAS, CODIVA, IMPORTE, IMPUESTO) VALUES (904943, 904990, 200, 0)")
        Dim fila As DataRow = New Informes().InfLibroVentasMIMC(Esquema, Emp, "Empresa de prueba", 1, "", "01/03/2024", "31/03/2024", 0, True, 1, False, 0, 0, 0, 0, "14", 0, 0, 1, 1, 0).Tables("Detalle").Rows(0)
        Assert.Equal({1500D, 150D, 1850D}, {CDec(fila("Numero1")), CDec(fila("Numero2")), CDec(fila("Numero4"))})
    End Sub

    <Fact>
    Public Sub LibroVentasEnSuMonedaSinFactorNoConvierteLasLineasDeUnaVentaQueNoGenera()
        ' Venta en moneda 2 a 7000 con ACCION 2 y el IVA por linea, en el libro de la moneda 2 sin factor: base 100 e IVA 10.
        Venta(904944, 2, 7000, "NULL", 100, 10, 0)
        ' ACCION 2 is set after Venta, which always stores 0.
        Ejecutar("UPDATE CONVENTAS SET ACCION = 2 WHERE CODCONVENTAS = 904944")
        ' The only IVA line is 110 with IVA 10, in currency 2.
        Ejecutar("INSERT INTO MAGICIVA(CODCONVENTAS, CODIVA, IMPORTE, IMPUESTO) VALUES (904944, @p0, 110, 10)", Emp)
        ' Both books ask for currency 2 with a factor of 0. They must report the line's own 10 and
        ' 110, not amounts multiplied by 7000.
        Dim mimc As DataRow = New Informes().InfLibroVentasMIMC(Esquema, Emp, "Empresa de prueba", 1, "", "01/03/2024", "31/03/2024", 0, True, 1, False, 0, 0, 0, 0, "14", 0, 0, 2, 1, 2).Tables("Detalle").Rows(0)
        Dim miva As DataRow = New Informes().InfLibroVentasMIVA(Esquema, Emp, "Empresa de prueba", 1, "", "01/03/2024", "31/03/2024", 0, True, 1, False, 0, 0, 0, 0, "14", 0, 0, 2, 1, 2).Tables("Detalle").Rows(0)
        Assert.Equal({10D, 110D, 10D, 110D}, {CDec(mimc("Numero2")), CDec(mimc("Numero4")), CDec(miva("Numero2")), CDec(miva("Numero4"))})
    End Sub

    <Fact>
    Public Sub LibroVentasMIMCConFactorDeCambioLeeLaBaseConPuntoDecimal()
        ' Venta en moneda 2 a 7000, informe en moneda 2 con factor 7000: base 1000 e IVA 100.
        Venta(904942, 2, 7000, CStr(Emp), 1000, 100, 0)
        ' Here the factor 7000 matches the sale's quote, and the book must still show base 1000,
        ' IVA 100 and total 1100.
        Dim fila As DataRow = New Informes().InfLibroVentasMIMC(Esquema, Emp, "Empresa de prueba", 1, "", "01/03/2024", "31/03/2024", 0, True, 1, False, 0, 0, 0, 0, "14", 0, 7000, 2, 1, 2).Tables("Detalle").Rows(0)
        Assert.Equal({1000D, 100D, 1100D}, {CDec(fila("Numero1")), CDec(fila("Numero2")), CDec(fila("Numero4"))})
    End Sub

    <Fact>
    Public Sub SubDiarioVentaConElExentoNulo()
        ' The detail is cleared before the sale is inserted, so only the line below exists.
        Ejecutar("DELETE FROM CONVENTASDETALLE WHERE CODCONVENTAS = 904951")
        Venta(904951, 1, 1, CStr(Emp), 1000, 100, 0)
        ' IMPORTEEXENTO is NULL on purpose. The single detail row must still show the gravada 1100
        ' as Debito.
        Ejecutar("INSERT INTO CONVENTASDETALLE(CODCONVENTAS, CONLINEA, CODPLANCUENTA, IMPORTEEXENTO, IMPORTENETOGRAVADO, TIPOMOVIMIENTO, COMENTARIO) VALUES (904951, 1, 904901, NULL, 1100, 0, 'Venta')")
        Dim ds As DataSet = New Informes().InfSubDiarioVentaMIMC(Esquema, Emp, "Empresa de prueba", 1, "", 2, 0, 0, "", "", "01/03/2024", "31/03/2024", 0, 0, 0, 0, 0, 0, 0, "14")
        Assert.Equal(1100D, CDec(ds.Tables("Detalle").Rows.Cast(Of DataRow)().Single()("Debito")))
    End Sub

    <Fact>
    Public Sub LibroComprasMIVAEnLaMonedaSecundariaConElIvaDeLaCabecera()
        ' Compra en moneda 2 a 7000 con el IVA en la cabecera, en el libro de la moneda 1 como lo abre el menu.
        Proveedor(904901, "80012345-0")
        ' Compra stores base 1000, IVA 100 and gravada 1100 in currency 1. The UPDATE then moves
        ' it to currency 2 at 7000 with the IVA on the header.
        Compra(904961, 904901, 1000)
        Ejecutar("UPDATE CONCOMPRAS SET CODMONEDA = 2, COTIZACION1 = 7000, COTIZACION2 = 7000, CODIVA = @p0 WHERE CODCONCOMPRA = 904961", Emp)
        ' The book is in currency 1, so every amount is multiplied by 7000: 1000 becomes 7000000,
        ' 100 becomes 700000 and 1100 becomes 7700000.
        Dim fila As DataRow = New Informes().InfLibroCompraMIVA(Esquema, Emp, "Empresa de prueba", 1, "", "01/03/2024", "31/03/2024", 0, True, 1, False, 0, 0, 0, 0, "14", 0, 0, 0, 1, 1, 2).Tables("Detalle").Rows(0)
        Assert.Equal({7000000D, 700000D, 7700000D}, {CDec(fila("Numero1")), CDec(fila("Numero2")), CDec(fila("Numero4"))})
    End Sub

    <Fact>
    Public Sub BalanceImpositivoSinFactorDeCambio()
        ' Asiento's 500 debit to Caja is the only movement in 2024.
        Asiento()
        Dim ds As DataSet = New Informes().InfBalanceImpositivo(Esquema, Emp, "Empresa de prueba", 1, "", "01/01/2024", "31/12/2024", "1", "2", "3", "4", "5", "6", "7", "8", 0, 0, 0, 0, "14")
        Dim caja As DataRow = ds.Tables("Detalle").Select("Campo2 = '1010101001'").Single()
        ' Caja's row must show 500 in both Numero1 and Numero5.
        Assert.Equal({500D, 500D}, {CDec(caja("Numero1")), CDec(caja("Numero5"))})
    End Sub

    <Fact>
    Public Sub LibrosDeComprasPorTipoDeGastoSinFactorDeCambio()
        ' The expense-type detail is deleted before its parent, since each TIPOGASTODET row names
        ' a TIPOGASTO.
        Ejecutar("DELETE FROM TIPOGASTODET WHERE CODEMPRESA = @p0", Emp)
        Ejecutar("DELETE FROM TIPOGASTO WHERE CODEMPRESA = @p0", Emp)
        Ejecutar("INSERT INTO TIPOGASTO(CODTIPOGASTO, CODEMPRESA, NUMTIPOGASTO, DESTIPOGASTO) VALUES (@p0, @p0, '1', 'Gastos generales')", Emp)
        ' Both expense-type rows use Emp as their codes, so the purchase can link to them with the
        ' same parameter.
        Ejecutar("INSERT INTO TIPOGASTODET(CODTIPOGASTODET, CODTIPOGASTO, CODEMPRESA, NUMTIPOGASTODET, DESTIPOGASTODET) VALUES (@p0, @p0, @p0, '1', 'Papeleria')", Emp)
        Proveedor(904901, "80012345-0")
        Compra(904971, 904901, 1000)
        ' One UPDATE gives the purchase both the 10% header rate and its expense-type detail.
        Ejecutar("UPDATE CONCOMPRAS SET CODIVA = @p0, CODTIPOGASTODET = @p0 WHERE CODCONCOMPRA = 904971", Emp)
        ' The MIVA variant takes one trailing argument more than the plain book called below. Both
        ' must find the purchase by its number in Campo2 with base 1000, IVA 100 and total 1100.
        Dim miva As DataSet = New Informes().InfLibroCompra2MIVA(Esquema, Emp, "Empresa de prueba", 1, "", "01/03/2024", "31/03/2024", 0, "", "", True, 1, False, 0, 0, 0, 0, "14", 0)
        Dim fila As DataRow = miva.Tables("Detalle").Select("Campo2 = '001-001-904971'").Single()
        Assert.Equal({1000D, 100D, 1100D}, {CDec(fila("Numero1")), CDec(fila("Numero2")), CDec(fila("Numero4"))})
        Dim libro As DataSet = New Informes().InfLibroCompra2(Esquema, Emp, "Empresa de prueba", 1, "", "01/03/2024", "31/03/2024", 0, "", "", True, 1, False, 0, 0, 0, 0, "14")
        fila = libro.Tables("Detalle").Select("Campo2 = '001-001-904971'").Single()
        Assert.Equal({1000D, 100D, 1100D}, {CDec(fila("Numero1")), CDec(fila("Numero2")), CDec(fila("Numero4"))})
    End Sub

End Class
