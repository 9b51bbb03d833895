Imports SentHechauka

''' <summary>
''' Runs in the serialized database collection shared by all tests that write to the catalog.
''' </summary>
<Collection("SentBaseDatos")>
Public Class SentHechaukaTests

    Const Emp As Long = 9035

    Public Sub New()
        Preparar()
        ' MAGICIVA is cleared by purchase code, matching how setup inserts it under CODCONCOMPRA =
        ' Emp.
        Ejecutar("DELETE FROM MAGICIVA WHERE CODCONCOMPRA = @p0", Emp)
        For Each t As String In {"EMPRESA", "PROVEEDOR", "CONCOMPRAS", "TIPOCOMPROBANTE", "IVA", "DEVOLUCION", "CLIENTES", "SUCURSAL", "MONEDA", "VENTASCONFIG"}
            Ejecutar("DELETE FROM " & t & " WHERE CODEMPRESA = @p0", Emp)
        Next
        ' The company's RUC '80012345-6' is what the book header reports, without the part after
        ' the hyphen.
        Ejecutar("INSERT INTO EMPRESA(CODEMPRESA, NOMFANTASIA, NOMCONTRIBUYENTE, RUCCONTRIBUYENTE, NOMREPRESENTANTE, RUCREPRESENTANTE) VALUES (@p0, 'Sent', 'Comercial SA', '80012345-6', 'Ana Pérez', '1234567-8')", Emp)
        Ejecutar("INSERT INTO PROVEEDOR(CODPROVEEDOR, CODEMPRESA, NUMPROVEEDOR, NOMBRE, APELLIDO, RUC) VALUES (@p0, @p0, 'P1', 'Juan', 'Gómez', '4567890-1')", Emp)
        Ejecutar("INSERT INTO TIPOCOMPROBANTE(CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE, OTROS) VALUES (@p0, @p0, 'FC', 'Factura', 0)", Emp)
        Ejecutar("INSERT INTO IVA(CODIVA, CODEMPRESA, NUMIVA, DESIVA, PORCENTAJEIVA, COHEFICIENTE) VALUES (@p0, @p0, '10', 'IVA 10', 10, 11)", Emp)
        ' The document number '0010010000123' is stored without separators. The book prints it
        ' split 3-3-7 as "001-001-0000123". The amounts are base 100000 and VAT 10000 on a taxed
        ' total of 110000.
        Ejecutar("INSERT INTO CONCOMPRAS(CODCONCOMPRA, CODEMPRESA, CODPROVEEDOR, CODCOMPROBANTE, NUMCOMPROBANTE, FECCOMPROBANTE, ACCION, IMPORTEGRABADA, IMPORTEEXENTA, IMPORTEBASEIMPO, IMPORTEIVA, COTIZACION1, NROTIMBRADO, TIPODOCUMENTO) " &
                 "VALUES (@p0, @p0, @p0, @p0, '0010010000123', @p1, 0, 110000, 0, 100000, 10000, 1, '12345678', 1)", Emp, New Date(2024, 3, 10))
        ' Links the purchase to the 10% VAT row with the full 110000 taxed amount.
        Ejecutar("INSERT INTO MAGICIVA(CODCONCOMPRA, CODIVA, IMPORTE) VALUES (@p0, @p0, 110000)", Emp)
    End Sub

    <Fact>
    Public Sub LibroCompras211ListaLasComprasDelMes()
        Dim dt As DataTable = New Hechauka2().CargarLibroCompras211(Emp, 1, "01/03/2024", "31/03/2024")
        ' Rows with TIPO = 1 form the header and rows with TIPO = 2 are the individual purchases.
        Dim cabecera As DataRow = dt.Select("TIPO = 1")(0)
        Assert.Equal("80012345", cabecera("RUC"))
        Assert.Equal(1, CInt(cabecera("CANTIDADREGISTROS")))
        Dim compra As DataRow = dt.Select("TIPO = 2")(0)
        ' The supplier's RUC '4567890-1' is split into the number and its check digit "1".
        Assert.Equal("4567890", compra("RUC"))
        Assert.Equal("1", compra("DIGITOVERIFICADOR"))
        Assert.Equal("001-001-0000123", compra("NUMCOMPRA"))
        Assert.Equal("100000", compra("TOTALCOMPRA10"))
        Assert.Equal("10000", compra("TOTALIVA10"))
        ' Amounts and the date come back as text; the date uses the dd/MM/yyyy form.
        Assert.Equal("10/03/2024", compra("FECHACOMPRA"))
    End Sub

    <Fact>
    Public Sub LibroCompras211CabeceraSumaLasComprasDelMes()
        Dim cabecera As DataRow = New Hechauka2().CargarLibroCompras211(Emp, 1, "01/03/2024", "31/03/2024").Select("TIPO = 1")(0)
        ' The header total is 100000, the taxable base, not the 110000 that includes VAT.
        Assert.Equal(100000D, CDec(cabecera("MONTOTOTAL")))
    End Sub

    <Fact>
    Public Sub LibroCompras211DevolucionAlClienteGeneralVaConsolidada()
        ' El cliente general de VENTASCONFIG tiene RUC propio: su devolución igual va como importes consolidados.
        Ejecutar("INSERT INTO VENTASCONFIG(CODEMPRESA, CLIENTE) VALUES (@p0, @p0)", Emp)
        ' A client with a RUC of its own, plus the branch, currency and a 5000 exempt return dated
        ' 12 March 2024 inside the queried month.
        Ejecutar("INSERT INTO CLIENTES(CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, RUC) VALUES (@p0, @p0, '1', 'Cliente', 'General', '80000001-2')", Emp)
        Ejecutar("INSERT INTO SUCURSAL(CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (@p0, @p0, '1', 'Central')", Emp)
        Ejecutar("INSERT INTO MONEDA(CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, PRIORIDAD) VALUES (@p0, @p0, 'GS', 'Guaranies', 1)", Emp)
        Ejecutar("INSERT INTO DEVOLUCION(CODDEVOLUCION, CODEMPRESA, CODSUCURSAL, CODCOMPROBANTE, CODCLIENTE, CODMONEDA, NUMDEVOLUCION, FECHADEVOLUCION, COTIZACION1, TOTALEXENTA, ESTADO, TIMBRADO) " &
                 "VALUES (@p0, @p0, @p0, @p0, @p0, @p0, '0010010000077', @p1, 1, 5000, 0, '12345678')", Emp, New Date(2024, 3, 12))
        ' All three book builders must report the return the same way, so one loop checks each of
        ' them.
        For Each dt As DataTable In {New Hechauka().CargarLibroCompras211_26_03_2015(Emp, 1, "01/03/2024", "31/03/2024", "", ""),
                                     New Hechauka().CargarLibroCompras211(Emp, 1, "01/03/2024", "31/03/2024", "", ""),
                                     New Hechauka2().CargarLibroCompras211(Emp, 1, "01/03/2024", "31/03/2024")}
            ' The return is found by TIPODOCUMENTO = 3 rather than TIPO, since the purchase row is
            ' also listed.
            Dim devolucion As DataRow = dt.Select("TIPODOCUMENTO = 3")(0)
            Assert.Equal("44444401", devolucion("RUC"))
            Assert.Equal("7", devolucion("DIGITOVERIFICADOR"))
            Assert.Equal("Importes Consolidados", devolucion("NOMBRE"))
        Next
    End Sub

    <Fact>
    Public Sub LibroVentas221ListaSoloLasVentasDeLaEmpresa()
        ' Otra empresa vende en el mismo mes a un cliente exento.
        Ejecutar("INSERT INTO VENTASCONFIG(CODEMPRESA, CLIENTE) VALUES (@p0, 0)", Emp)
        ' Each company's sales data is cleared before being recreated, so both companies start
        ' from one client, one sale and one sales line.
        For Each e As Long In {Emp, Emp + 1}
            For Each t As String In {"CONVENTAS", "VENTAS", "CLIENTES"}
                Ejecutar("DELETE FROM " & t & " WHERE CODEMPRESA = @p0", e)
            Next
            ' The first company's client is taxable and has a RUC. The second company's client is
            ' exempt.
            Ejecutar("INSERT INTO CLIENTES(CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, RUC, CLIENTEEXENTO) VALUES (@p0, @p0, '1', 'Pérez', 'Luis', @p1, @p2)", e, If(e = Emp, "80000001-2", "77777701-0"), If(e = Emp, 0, 1))
            Ejecutar("INSERT INTO VENTAS(CODVENTA, CODEMPRESA, TIMBRADO, MODALIDADPAGO) VALUES (@p0, @p0, '12345678', '0')", e)
            ' Both sales use Emp as the voucher code. They differ by company, number and amount:
            ' 100000 for Emp and 70000 for Emp + 1.
            Ejecutar("INSERT INTO CONVENTAS(CODCONVENTAS, CODEMPRESA, CODCLIENTE, CODCOMPROBANTE, CODVENTA, NUMVENTA, FECCOMPROBANTE, ANULADO, EXPORTACION, IMPORTEGRABADA, IMPORTEEXENTA, COTIZACION1) " &
                     "VALUES (@p0, @p0, @p0, @p1, @p0, @p2, @p3, 0, 0, @p4, 0, 1)", e, Emp, If(e = Emp, "0010010000055", "0010010000066"), New Date(2024, 3, 15), If(e = Emp, 100000, 70000))
        Next
        ' CANTIDADREGISTROS: los libros de Hechauka cuentan las ventas con RUC; el de Hechauka2, las exentas y las del cliente general.
        Dim libros As DataTable() = {New Hechauka().CargarLibroVentas221Zendenor(Emp, 1, "01/03/2024", "31/03/2024", "0", ""),
                                     New Hechauka().CargarLibroVentas221ZendenorOriginal_30032015(Emp, 1, "01/03/2024", "31/03/2024", "0", ""),
                                     New Hechauka2().CargarLibroVentas221Zendenor(Emp, 1, "01/03/2024", "31/03/2024", "", "")}
        For i As Integer = 0 To libros.Length - 1
            ' Assert.Single proves that the other company's 70000 sale, numbered 0066, does not
            ' appear in any of the books.
            Assert.Equal("001-001-0000055", Assert.Single(libros(i).Select("TIPO = 2"))("NUMVENTA"))
            Dim cabecera As DataRow = libros(i).Select("TIPO = 1")(0)
            ' The expected count depends on the position in the array: the first two books come
            ' from Hechauka, the third from Hechauka2.
            Assert.Equal(If(i < 2, 1, 0), CInt(cabecera("CANTIDADREGISTROS")))
            Assert.Equal(100000D, CDec(cabecera("MONTOTOTAL")))
        Next
    End Sub

End Class
