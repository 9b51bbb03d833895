Imports sentGenerar

''' <summary>
''' Asientos generados por sentGenerar.Generar desde los libros de compras y ventas con varios
''' IVA (MAGICIVA), y su reversión.
''' </summary>
<Collection("SentBaseDatos")>
Public Class GenerarTests
    Implements IDisposable

    ''' <summary>
    ''' Company code that every row these tests insert, sum or count is scoped to. The document
    ''' codes used below, such as 904801, are built from it, and Emp + 100 is used as a second
    ''' company whose rows must survive this company's reversions.
    ''' </summary>
    Const Emp As Long = 9048

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this runs before each one. Rows for 2024 and
    ''' one 10% IVA row are seeded. That IVA row uses Emp as both CODIVA and CODEMPRESA, which is
    ''' why every MAGICIVA insert passes Emp as its CODIVA and why Borrar deletes MAGICIVA by CODIVA
    ''' = Emp.
    ''' </summary>
    Public Sub New()
        Preparar()
        ' Clearing before seeding means rows left by a run that stopped before Dispose cannot add
        ' to the sums and counts the tests assert.
        Borrar()
        ' The period spans all of 2024, so every document date and every cut date the tests pass
        ' falls inside it.
        Ejecutar("INSERT INTO CONPARAMETRO(CODEMPRESA, INICIO, FIN) VALUES (@p0, @p1, @p2)", Emp, New Date(2024, 1, 1), New Date(2024, 12, 31))
        ' IVA 10%: crédito fiscal en la cuenta 11 (compras), débito fiscal en la 22 (ventas).
        Ejecutar("INSERT INTO IVA(CODIVA, CODEMPRESA, NUMIVA, DESIVA, PORCENTAJEIVA, COHEFICIENTE, CUENTADEBE, CUENTAHABER) VALUES (@p0, @p0, '10', 'IVA 10%', 10, 1.1, 11, 22)", Emp)
    End Sub

    ''' <summary>
    ''' Las filas de la empresa de prueba, antes y después de cada prueba: los asientos archivados que
    ''' quedaran guardan su CODASIENTO, que GrabarAsiento vuelve a dar a otra empresa.
    ''' </summary>
    Private Sub Borrar()
        ' The order matters. Each detail table is deleted before its header because the detail
        ' delete finds its rows through a subquery on the header table. If the headers went first,
        ' that subquery would return nothing and the detail rows would stay. For the same reason,
        ' MAGICIVA goes before IVA.
        For Each t As String In {"DETASIENTO WHERE CODASIENTO IN (SELECT CODASIENTO FROM ASIENTOS WHERE CODEMPRESA = @p0)", "ASIENTOS WHERE CODEMPRESA = @p0",
                                 "DETASIENTOELI WHERE CODASIENTOELI IN (SELECT CODASIENTOELI FROM ASIENTOSELI WHERE CODEMPRESA = @p0)", "ASIENTOSELI WHERE CODEMPRESA = @p0",
                                 "MAGICIVA WHERE CODIVA = @p0", "CONCOMPRASDETALLE WHERE CODCONCOMPRA IN (SELECT CODCONCOMPRA FROM CONCOMPRAS WHERE CODEMPRESA = @p0)", "CONCOMPRAS WHERE CODEMPRESA = @p0",
                                 "CONVENTASDETALLE WHERE CODCONVENTAS IN (SELECT CODCONVENTAS FROM CONVENTAS WHERE CODEMPRESA = @p0)", "CONVENTAS WHERE CODEMPRESA = @p0",
                                 "IVA WHERE CODEMPRESA = @p0", "CONPARAMETRO WHERE CODEMPRESA = @p0",
                                 "REVALUO WHERE CODEMPRESA = @p0", "ACTIVOFIJO WHERE CODEMPRESA = @p0", "VIDAUTIL WHERE CODEMPRESA = @p0", "CENTROCOSTO WHERE CODEMPRESA = @p0", "PLANCUENTAS WHERE CODEMPRESA = @p0", "SUCURSAL WHERE CODEMPRESA = @p0", "VENTAS WHERE CODEMPRESA = @p0", "COMPRAS WHERE CODEMPRESA = @p0"}
            ' Every entry is a fixed table and filter appended to "DELETE FROM", with Emp bound as
            ' @p0.
            Ejecutar("DELETE FROM " & t, Emp)
        Next
    End Sub

    ''' <summary>
    ''' xUnit calls this after every test, including one whose assertion failed, so the rows a test
    ''' created never reach the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Borrar()
    End Sub

    ''' <summary>Una compra de 1000 + IVA 100 al centro centro: gasto en la 51, proveedor en la 21.</summary>
    Private Sub Compra(ByVal cod As Long, ByVal centro As Long)
        ' IMPORTEGRABADA carries the total of 1100, which is IMPORTEBASEIMPO 1000 plus IMPORTEIVA
        ' 100 at the 10% rate of the seeded IVA row. NUMCOMPRA reuses cod. The date 10/03/2024
        ' falls before the "31/03/2024" cut that GenerarCompras passes.
        Ejecutar("INSERT INTO CONCOMPRAS(CODCONCOMPRA, CODEMPRESA, CODPROVEEDOR, CODCOMPROBANTE, CODCENTRO, CODSUCURSAL, CODMONEDA, NUMCOMPRA, NUMCOMPROBANTE, FECCOMPROBANTE, ACCION, " &
                 "COTIZACION1, COTIZACION2, CUENTAD, CUENTAH, COMENTARIOD, COMENTARIOH, IMPORTEEXENTA, IMPORTEGRABADA, IMPORTEBASEIMPO, IMPORTEIVA, IMPORTERETENCION) " &
                 "VALUES (@p0, @p1, 1, 1, @p2, 1, 1, @p0, '001-001-1', @p3, 0, 1, 1, 51, 21, 'Compra', 'Proveedor', 0, 1100, 1000, 100, 0)", cod, Emp, centro, New Date(2024, 3, 10))
        ' Links the purchase to the seeded IVA row with the same 1100 total and 100 tax. The tests
        ' expect this tax on account 11, the CUENTADEBE of that row.
        Ejecutar("INSERT INTO MAGICIVA(CODCONCOMPRA, CODIVA, IMPORTE, IMPUESTO) VALUES (@p0, @p1, 1100, 100)", cod, Emp)
    End Sub

    ''' <summary>
    ''' Totals one DETASIENTO column for one account across every entry of Emp. ISNULL turns "no
    ''' lines" into 0, so an account that was never posted compares equal to 0D. columna is pasted
    ''' into the SQL text, and here it is only ever IMPORTED or IMPORTEH. For example, two purchases
    ''' of 1000 give Suma("IMPORTED", 51) = 2000.
    ''' </summary>
    Private Function Suma(ByVal columna As String, ByVal cuenta As Long) As Decimal
        Return CDec(Ejecutar("SELECT ISNULL(SUM(D." & columna & "),0) FROM DETASIENTO D INNER JOIN ASIENTOS A ON A.CODASIENTO = D.CODASIENTO WHERE A.CODEMPRESA = @p0 AND D.CODPLANCUENTA = @p1", Emp, cuenta))
    End Function

    Private Function Contar(ByVal sql As String) As Integer
        Return CInt(Ejecutar("SELECT COUNT(*) FROM " & sql, Emp))
    End Function

    ''' <summary>
    ''' Runs purchase-book generation for Emp with one fixed set of arguments, including the cut
    ''' "31/03/2024" and the description "Compras de marzo", so every purchase test compares the
    ''' same call. The tests read the result at indexes 1 and 2.
    ''' </summary>
    Private Function GenerarCompras() As String()
        Return New Generar().GenerarAsientosLibroComprasMIVA(1, Emp, 1, "", "", 0, 0, 0, "31/03/2024", "Compras de marzo", 1, 1, 1D, 1D, True, True, False, False, False, False, 0)
    End Function

    <Fact>
    Public Sub AsientoDeDosComprasYSuReversion()
        ' Both purchases go to centro 1, so a single entry is expected.
        Compra(904801, 1)
        Compra(904802, 1)
        Dim r As String() = GenerarCompras()
        ' With one entry, index 1 holds "1" and index 2 stays Nothing.
        Assert.Equal("1", r(1))
        Assert.Null(r(2))
        ' Gasto 2000 y crédito fiscal 200 al debe, proveedor 2200 al haber.
        Assert.Equal(2000D, Suma("IMPORTED", 51))
        Assert.Equal(200D, Suma("IMPORTED", 11))
        Assert.Equal(2200D, Suma("IMPORTEH", 21))
        ' Generation marks each purchase it posted with its CODASIENTO. This is the mark that the
        ' reversion below has to clear.
        Assert.Equal(2, Contar("CONCOMPRAS WHERE CODEMPRESA = @p0 AND CODASIENTO IS NOT NULL"))

        ' Reversion must undo all of the above. The CODASIENTO marks go back to NULL and no
        ' ASIENTOS row of Emp remains.
        Dim rev As String() = New Generar().RevertirLibroCompraMIVA(1, Emp, "", "", 0, 0, "", "")
        Assert.Equal("1", rev(1))
        Assert.Equal(0, Contar("CONCOMPRAS WHERE CODEMPRESA = @p0 AND CODASIENTO IS NOT NULL"))
        Assert.Equal(0, Contar("ASIENTOS WHERE CODEMPRESA = @p0"))
    End Sub

    <Fact>
    Public Sub AgrupandoPorCentroCadaCentroEsUnAsiento()
        ' The two purchases differ only in centro (1 and 2), which is enough to split them into
        ' two entries.
        Compra(904811, 1)
        Compra(904812, 2)
        Dim r As String() = GenerarCompras()
        ' Two entries are numbered "1" and "2" at indexes 1 and 2. Each entry holds one purchase,
        ' so each must balance at 1100 on both sides, as the query below checks.
        Assert.Equal({"1", "2"}, {r(1), r(2)})
        Assert.Equal(2, Contar("ASIENTOS WHERE CODEMPRESA = @p0"))
        ' Cada asiento cuadra: 1100 al debe y 1100 al haber.
        Assert.Equal(0, CInt(Ejecutar("SELECT COUNT(*) FROM (SELECT D.CODASIENTO FROM DETASIENTO D INNER JOIN ASIENTOS A ON A.CODASIENTO = D.CODASIENTO " &
                                      "WHERE A.CODEMPRESA = @p0 GROUP BY D.CODASIENTO HAVING SUM(D.IMPORTED) <> 1100 OR SUM(D.IMPORTEH) <> 1100) X", Emp)))
    End Sub

    <Fact>
    Public Sub CadaAsientoLlevaElCentroDeSuGrupo()
        ' Dos compras del centro 1 y una del centro 2: el segundo asiento es el del centro 2.
        Compra(904881, 1)
        ' Two purchases in centro 1 and one in centro 2 make groups of unequal size. The second
        ' entry's centro therefore differs from the centro of the first purchases read.
        Compra(904882, 1)
        Compra(904883, 2)
        Dim r As String() = GenerarCompras()
        Assert.Equal({"1", "2"}, {r(1), r(2)})
        ' Reads the centro of the entry numbered 2. The assertion fails if that entry carries
        ' centro 1, the centro of the first two purchases.
        Assert.Equal(2, CInt(Ejecutar("SELECT CODCENTRO FROM ASIENTOS WHERE CODEMPRESA = @p0 AND NUMASIENTO = 2", Emp)))
    End Sub

    <Fact>
    Public Sub ElIvaDeLaCabeceraSeTomaUnaVezPorCuenta()
        ' Una compra con IVA 100 y dos líneas de gasto de 500 a la misma cuenta y con el mismo comentario.
        Compra(904891, 1)
        ' Two identical lines of 500 to account 51 with the same comment. The header carries an
        ' IVA of 100 only once.
        For Each linea As Integer In {1, 2}
            Ejecutar("INSERT INTO CONCOMPRASDETALLE(CODCONCOMPRA, CONLINEA, CODPLANCUENTA, IMPORTEEXENTO, IMPORTENETOGRAVADO, TIPOMOVIMIENTO, COMENTARIO) VALUES (904891, @p0, 51, 0, 500, 0, 'Gasto')", linea)
        Next
        ' Reads the debit side of a multi-account purchase book directly and returns the open
        ' SqlDataReader instead of posting anything.
        Dim lector As SqlClient.SqlDataReader = New Generar().LeerLibroComprasDebeMIvaMCuenta(1, Emp, "", "", 0, 0, 0, True, False, False, False, False, False, 0)
        ' The Finally closes the reader even when an assertion throws, because an open
        ' SqlDataReader keeps its connection busy.
        Try
            Assert.True(lector.Read())
            ' The two 500 lines add up to IMPORTEGRABADA 1000, and IMPORTEBASEIMPO is also 1000.
            ' IMPORTEIVA must stay at 100. If the header's IVA were taken once per detail line, it
            ' would read 200.
            Assert.Equal({1000D, 100D, 1000D}, {CDec(lector("IMPORTEGRABADA")), CDec(lector("IMPORTEIVA")), CDec(lector("IMPORTEBASEIMPO"))})
        Finally
            lector.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SinComprasPendientesNoHayAsiento()
        ' With no purchases inserted, index 1 reports "-1" and nothing is posted.
        Assert.Equal("-1", GenerarCompras()(1))
        Assert.Equal(0, Contar("ASIENTOS WHERE CODEMPRESA = @p0"))
    End Sub

    <Fact>
    Public Sub AsientoDeVentas()
        For Each cod As Long In {904821, 904822}
            ' Each sale has client account 13 on the debit side and sales account 41 on the credit
            ' side. The total is 550, which is base 500 plus IVA 50. The date 12/03/2024 falls
            ' before the "31/03/2024" cut used below.
            Ejecutar("INSERT INTO CONVENTAS(CODCONVENTAS, CODEMPRESA, CODCLIENTE, CODCOMPROBANTE, CODCENTRO, CODMONEDA, NUMVENTA, NUMCOMPROBANTE, FECCOMPROBANTE, ACCION, ANULADO, " &
                     "COTIZACION1, COTIZACION2, CUENTAD, CUENTAH, COMENTARIOD, COMENTARIOH, IMPORTEEXENTA, IMPORTEGRABADA, IMPORTEBASEIMPO, IMPORTEIVA, IMPORTERETENCION) " &
                     "VALUES (@p0, @p1, 1, 1, 1, 1, '1', '1', @p2, 0, 0, 1, 1, 13, 41, 'Cliente', 'Venta', 0, 550, 500, 50, 0)", cod, Emp, New Date(2024, 3, 12))
            ' Ties each sale to the seeded IVA row. The assertions below expect its tax as credit
            ' on account 22, the CUENTAHABER of that row.
            Ejecutar("INSERT INTO MAGICIVA(CODCONVENTAS, CODIVA, IMPORTE, IMPUESTO) VALUES (@p0, @p1, 550, 50)", cod, Emp)
        Next
        ' Two sales of 550 give 1100 to client 13, 1000 to sales 41 and 100 of IVA to account 22,
        ' all in one entry numbered "1".
        Dim r As String() = New Generar().GenerarAsientosLibroVentasMIVA(1, Emp, 1, "", "", 0, 0, 0, "31/03/2024", "Ventas de marzo", 1, 1, 1D, 1D, True, True, False, False, False)
        Assert.Equal("1", r(1))
        ' Cliente 1100 al debe; venta 1000 y débito fiscal 100 al haber.
        Assert.Equal(1100D, Suma("IMPORTED", 13))
        Assert.Equal(1000D, Suma("IMPORTEH", 41))
        Assert.Equal(100D, Suma("IMPORTEH", 22))
        ' Both sales are marked as posted.
        Assert.Equal(2, Contar("CONVENTAS WHERE CODEMPRESA = @p0 AND CODASIENTO IS NOT NULL"))
    End Sub

    <Fact>
    Public Sub UnAsientoPorComprobanteMultiCuentaYSuReversion()
        For Each cod As Long In {904831, 904832}
            Compra(cod, 1)
            ' Debit line to expense account 51 with TIPOMOVIMIENTO 0.
            Ejecutar("INSERT INTO CONCOMPRASDETALLE(CODCONCOMPRA, CONLINEA, CODPLANCUENTA, IMPORTEEXENTO, IMPORTENETOGRAVADO, TIPOMOVIMIENTO, COMENTARIO) VALUES (@p0, 1, 51, 0, 1000, 0, 'Gasto')", cod)
            ' Credit line to supplier account 21 with TIPOMOVIMIENTO 1. The assertion on account
            ' 21 below reads these two 1100 lines from IMPORTEH, giving 2200.
            Ejecutar("INSERT INTO CONCOMPRASDETALLE(CODCONCOMPRA, CONLINEA, CODPLANCUENTA, IMPORTEEXENTO, IMPORTENETOGRAVADO, TIPOMOVIMIENTO, COMENTARIO) VALUES (@p0, 2, 21, 0, 1100, 1, 'Proveedor')", cod)
            ' Comprobante multicuenta (sin cuentas en la cabecera) de una compra del sistema.
            Ejecutar("UPDATE CONCOMPRAS SET CUENTAD = NULL, CUENTAH = NULL, CODCOMPRA = @p0 WHERE CODCONCOMPRA = @p0", cod)
            ' The COMPRAS row points back to the same CONCOMPRAS code that the UPDATE above stored
            ' in CODCOMPRA.
            Ejecutar("INSERT INTO COMPRAS(CODCOMPRA, CODEMPRESA, CODCONCOMPRA) VALUES (@p0, @p1, @p0)", cod, Emp)
        Next
        ' The company is passed as the second argument, like every Generar call in this class.
        Dim r As String() = New Generar().GenerarAsientosLibroComprasMIvaMCuentaUno(1, Emp, 1, 1, 0, "")
        ' Devuelve el primer y el último CODASIENTO generados.
        Assert.Equal(CStr(Ejecutar("SELECT MIN(CODASIENTO) FROM ASIENTOS WHERE CODEMPRESA = @p0", Emp)), r(0))
        Assert.Equal(CStr(Ejecutar("SELECT MAX(CODASIENTO) FROM ASIENTOS WHERE CODEMPRESA = @p0", Emp)), r(1))
        ' One entry per purchase gives two entries.
        Assert.Equal(2, Contar("ASIENTOS WHERE CODEMPRESA = @p0"))
        Assert.Equal(2200D, Suma("IMPORTEH", 21))
        ' Both purchases are marked as posted.
        Assert.Equal(2, Contar("CONCOMPRAS WHERE CODEMPRESA = @p0 AND CODASIENTO IS NOT NULL"))

        ' La reversión archiva cada asiento con su propio código y libera las compras.
        Dim rev As String() = New Generar().RevertirLibroCompraMIVAMULTICUENTA(1, Emp, "", "", 0, 0, "", "", 0, False)
        ' After the reversion no entry of Emp remains and neither purchase keeps a mark.
        Assert.Equal(0, Contar("ASIENTOS WHERE CODEMPRESA = @p0"))
        Assert.Equal(0, Contar("CONCOMPRAS WHERE CODEMPRESA = @p0 AND CODASIENTO IS NOT NULL"))
        ' Two distinct archive codes show that the two entries were not merged under one code when
        ' archived.
        Assert.Equal(2, CInt(Ejecutar("SELECT COUNT(DISTINCT CODASIENTOELI) FROM ASIENTOSELI WHERE CODEMPRESA = @p0", Emp)))
    End Sub

    <Fact>
    Public Sub VersionAnteriorDaUnCodigoNuevoACadaAsiento()
        For Each cod As Long In {904861, 904862}
            Compra(cod, 1)
            ' Only a debit line is inserted. CUENTAD and CUENTAH stay at 51 and 21 from Compra.
            Ejecutar("INSERT INTO CONCOMPRASDETALLE(CODCONCOMPRA, CONLINEA, CODPLANCUENTA, IMPORTEEXENTO, IMPORTENETOGRAVADO, TIPOMOVIMIENTO, COMENTARIO) VALUES (@p0, 1, 51, 0, 1000, 0, 'Gasto')", cod)
        Next
        Call New Generar().GenerarAsientosLibroComprasMIvaMCuentaUno_ANTERIOR(1, Emp, 1, 1, 0, "")
        ' Each of the two purchases gets its own CODASIENTO.
        Assert.Equal(2, CInt(Ejecutar("SELECT COUNT(DISTINCT CODASIENTO) FROM ASIENTOS WHERE CODEMPRESA = @p0", Emp)))
        ' The subquery counts ASIENTOS rows of any company with the same code. A count above 1
        ' would mean a generated code collided with an existing row, whether this company's or
        ' another's.
        Assert.Equal(0, CInt(Ejecutar("SELECT COUNT(*) FROM ASIENTOS A WHERE A.CODEMPRESA = @p0 AND (SELECT COUNT(*) FROM ASIENTOS B WHERE B.CODASIENTO = A.CODASIENTO) > 1", Emp)))
    End Sub

    <Fact>
    Public Sub ActualizarDevuelveLosCodigosDelLote()
        ' The batch only declares two values and selects them as codigoIni and codigoFin. The
        ' result therefore shows how Actualizar maps that last row: 7 to index 0 and 9 to index 1.
        Dim r As String() = New Generar().Actualizar("DECLARE @CODINI NUMERIC(18), @CODA NUMERIC(18) SET @CODINI = 7 SET @CODA = 9 select @codini as codigoIni, @coda as codigoFin ")
        Assert.Equal({"7", "9"}, {r(0), r(1)})
        ' Los llamadores escriben -1 en el índice 2 cuando fallan.
        Assert.True(r.Length > 2)
    End Sub

    <Fact>
    Public Sub AsientosDeRevaluoYDepreciacionDelEjercicio()
        ' Sets the revaluation credit account 35, the depreciation expense account 61 and the
        ' accumulated depreciation account 16.
        Ejecutar("UPDATE CONPARAMETRO SET CUENTAREVALUO = 35, CUENTADEPRECIACION = 61, CUENTADEPREACUMULADA = 16 WHERE CODEMPRESA = @p0", Emp)
        Ejecutar("INSERT INTO VIDAUTIL(CODVIDAUTIL, CODEMPRESA, DESVIDAUTIL, CANTIDADANHO) VALUES (@p0, @p0, 'Rodados', 5)", Emp)
        Ejecutar("INSERT INTO CENTROCOSTO(CODCENTRO, CODEMPRESA, NUMCENTRO, DESCENTRO) VALUES (@p0, @p0, '1', 'Central')", Emp)
        ' The asset is posted to account 15. Its CUENTADEPRECIA is also 61, so the debit side of
        ' the depreciation entry cannot tell this field apart from CUENTADEPRECIACION.
        Ejecutar("INSERT INTO ACTIVOFIJO(CODACTIVO, CODEMPRESA, CUENTAACTIVO, CUENTADEPRECIA, CODVIDAUTIL, CODCENTRO, COHEFIACTUAL) VALUES (@p0, @p0, 15, 61, @p0, @p0, 1.1)", Emp)
        ' One revaluation row for 2024 with MONTOEJERCICIO 300 and CUOTADEPRE 200. These are the
        ' two amounts the entries below are expected to post.
        Ejecutar("INSERT INTO REVALUO(CODREVALUO, CODACTIVO, CODEMPRESA, RAVALUOANTERIOR, MONTOEJERCICIO, CUOTADEPRE, INICIO, FIN) VALUES (@p0, @p0, @p0, 1000, 300, 200, @p1, @p2)", Emp, New Date(2024, 1, 1), New Date(2024, 12, 31))
        ' The revaluation entry is the first entry of Emp, hence "1".
        Dim r As String() = New Generar().GenerarAsientoRevaluo(1, Emp, 1, "01/01/2024", "31/12/2024", "31/12/2024", "Revalúo", 1, 1, "1", "1", False)
        Assert.Equal("1", r(1))
        ' Activo al debe y revalúo al haber; la fila del revalúo queda con su asiento.
        Assert.Equal({300D, 300D}, {Suma("IMPORTED", 15), Suma("IMPORTEH", 35)})
        ' After posting, no revaluation row is left without a CODASIENTO.
        Assert.Equal(0, Contar("REVALUO WHERE CODEMPRESA = @p0 AND CODASIENTO IS NULL"))

        ' Depreciation follows the revaluation entry, so it is numbered "2". CUOTADEPRE 200 goes
        ' to 61 on the debit side and 16 on the credit side. CODASIDEP is then filled on the row.
        Dim d As String() = New Generar().GenerarAsientoDepreciacion(1, Emp, 1, "01/01/2024", "31/12/2024", "31/12/2024", "Depreciación", 1, 1, "1", "1", False)
        Assert.Equal("2", d(1))
        Assert.Equal({200D, 200D}, {Suma("IMPORTED", 61), Suma("IMPORTEH", 16)})
        Assert.Equal(0, Contar("REVALUO WHERE CODEMPRESA = @p0 AND CODASIDEP IS NULL"))
    End Sub

    <Fact>
    Public Sub AsientoDeCancelacionDeResultados()
        ' 904873 is the account that receives the period result.
        Ejecutar("UPDATE CONPARAMETRO SET CUENTAVENTA = 904873 WHERE CODEMPRESA = @p0", Emp)
        ' Each account number starts with the digit of one of the groups passed below. In this
        ' test, 1 is the cash account, 4 income, 5 expense and 6 the result account.
        Dim cuentas As New Dictionary(Of Long, String) From {{904871, "4010101001"}, {904872, "5010101001"}, {904873, "6010101001"}, {904874, "1010101001"}}
        For Each c As KeyValuePair(Of Long, String) In cuentas
            Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE) VALUES (@p0, @p1, @p2, @p2, 1)", c.Key, Emp, c.Value)
        Next
        ' A manual entry numbered 1, dated 01/05/2024 inside the period. Any generated entry must
        ' therefore be numbered 2.
        Ejecutar("INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, ELIMINADO) " &
                 "VALUES (904871, 1, 1, 1, 1, 1, @p0, @p1, 1, 1, 0, 0, 0, 0)", Emp, New Date(2024, 5, 1))
        ' Ventas 1000 y gastos 300 cobrados y pagados por caja.
        For Each l As Object() In {New Object() {1, 904874, 1000, 0}, New Object() {2, 904871, 0, 1000}, New Object() {3, 904872, 300, 0}, New Object() {4, 904874, 0, 300}}
            ' Each array supplies @p0 to @p3 in order, as {line, account, debit, credit}. Cash
            ' 1000 against income 1000, and expense 300 against cash 300, so the entry balances at
            ' 1300.
            Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES (@p0, 904871, @p1, @p2, @p3, 'Mayo', 0)", l)
        Next
        Dim r As String() = New Generar().GenerarAsientoCancelacion(1, Emp, 1, "01/01/2024", "31/12/2024", "31/12/2024", "Cancelación", "Cancelación de resultados", 1, 1, "1", "1", "1", "2", "4", "5", "6", "3")
        ' Numbered "2" because of the manual entry above.
        Assert.Equal("2", r(1))
        ' Ingresos al debe, egresos al haber y el resultado (700) a la cuenta de CONPARAMETRO.CUENTAVENTA.
        Assert.Equal({1000D, 300D, 700D}, {Suma("IMPORTED", 904871), Suma("IMPORTEH", 904872), Suma("IMPORTEH", 904873)})
    End Sub

    <Fact>
    Public Sub AsientosDeCierreYReaperturaDelEjercicio()
        ' 904844 is the account that CONPARAMETRO names as CUENTARESULTADO.
        Ejecutar("UPDATE CONPARAMETRO SET CUENTARESULTADO = 904844 WHERE CODEMPRESA = @p0", Emp)
        Dim cuentas As New Dictionary(Of Long, String) From {{904841, "1010101001"}, {904842, "2010101001"}, {904843, "3010101001"}, {904844, "3020101001"}}
        For Each c As KeyValuePair(Of Long, String) In cuentas
            Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE) VALUES (@p0, @p1, @p2, @p2, 1)", c.Key, Emp, c.Value)
        Next
        Ejecutar("INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, ELIMINADO) " &
                 "VALUES (904841, 1, 1, 1, 1, 1, @p0, @p1, 1, 1, 0, 0, 0, 0)", Emp, New Date(2024, 2, 1))
        ' Caja 1000 al debe; Proveedores 600 y Capital 400 al haber.
        For Each l As Object() In {New Object() {1, 904841, 1000, 0}, New Object() {2, 904842, 0, 600}, New Object() {3, 904843, 0, 400}}
            ' Cash is debited 1000 against payables 600 and equity 400, so the entry balances.
            Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES (@p0, 904841, @p1, @p2, @p3, 'Apertura', 0)", l)
        Next
        ' Same positional group arguments as the cancellation test.
        Dim r As String() = New Generar().GenerarAsientoCierre(1, Emp, 1, "01/01/2024", "31/12/2024", "31/12/2024", "Cierre", "Cierre del ejercicio", 1, 1, "1", "1", "1", "2", "4", "5", "6", "3")
        Assert.Equal("2", r(1))
        ' El cierre salda cada cuenta: pasivo y patrimonio al debe, activo al haber.
        Assert.Equal({600D, 400D, 1000D}, {Suma("IMPORTED", 904842), Suma("IMPORTED", 904843), Suma("IMPORTEH", 904841)})
        ' Exactly one entry of Emp carries MARCACIERRE = 2, the closing entry just generated.
        Assert.Equal(1, Contar("ASIENTOS WHERE CODEMPRESA = @p0 AND MARCACIERRE = 2"))

        ' La reapertura deja de lado el cierre y vuelve a abrir los saldos: Caja al debe, el resto al haber.
        Dim ap As String() = New Generar().GenerarAsientoReapertura(1, Emp, 1, "01/01/2024", "31/12/2024", "31/12/2024", "Reapertura", 1, 1, "1", "1", "1", "2", "4", "5", "6", "3")
        ' Reopening comes after the manual entry and the closing entry, so it is numbered "3".
        Assert.Equal("3", ap(1))
        ' Suma adds up every entry of Emp. Cash debit is 1000 from the opening plus 1000 from
        ' reopening, giving 2000. The closing entry's cash credit is in the other column. In the
        ' same way, payables reach 600 + 600 = 1200 and equity 400 + 400 = 800.
        Assert.Equal({2000D, 1200D, 800D}, {Suma("IMPORTED", 904841), Suma("IMPORTEH", 904842), Suma("IMPORTEH", 904843)})
    End Sub

    ''' <summary>Dos ventas del 12/03/2024 en la sucursal 1, caja 1: cliente 1100 (cuenta 13), venta 1000 (41), IVA 100.</summary>
    Private Sub VentasConDetalle()
        ' The branch row shares the company's code, so CODSUCURSAL = Emp in the sales below points
        ' at it.
        Ejecutar("INSERT INTO SUCURSAL(CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (@p0, @p0, '1', 'Central')", Emp)
        For Each cod As Long In {904851, 904852}
            ' The header has no CUENTAD or CUENTAH, so the accounts come only from the detail
            ' lines. Both sales carry NUMVENTA '1' and the same date, branch and centro.
            Ejecutar("INSERT INTO CONVENTAS(CODCONVENTAS, CODEMPRESA, CODCLIENTE, CODCOMPROBANTE, CODSUCURSAL, CODCENTRO, CODMONEDA, CODVENTA, NUMVENTA, FECCOMPROBANTE, ACCION, ANULADO, COTIZACION1, COTIZACION2) " &
                     "VALUES (@p0, @p1, 1, 1, @p1, 1, 1, @p0, '1', @p2, 0, 0, 1, 1)", cod, Emp, New Date(2024, 3, 12))
            ' Each sale has a VENTAS row in cash box 1 with ESTADO 0. Sharing the box is what lets
            ' the grouped generations merge both sales.
            Ejecutar("INSERT INTO VENTAS(CODVENTA, CODEMPRESA, CODSUCURSAL, NUMCAJA, ESTADO) VALUES (@p0, @p1, @p1, 1, 0)", cod, Emp)
            ' Debit line of 1100 to client 13 with TIPOMOVIMIENTO 0.
            Ejecutar("INSERT INTO CONVENTASDETALLE(CODCONVENTAS, CONLINEA, CODPLANCUENTA, IMPORTEEXENTO, IMPORTENETOGRAVADO, TIPOMOVIMIENTO, COMENTARIO) VALUES (@p0, 1, 13, 0, 1100, 0, 'Cliente')", cod)
            ' Credit line of 1000 to sales 41 with TIPOMOVIMIENTO 1.
            Ejecutar("INSERT INTO CONVENTASDETALLE(CODCONVENTAS, CONLINEA, CODPLANCUENTA, IMPORTEEXENTO, IMPORTENETOGRAVADO, TIPOMOVIMIENTO, COMENTARIO) VALUES (@p0, 2, 41, 0, 1000, 1, 'Venta')", cod)
            ' The difference, 1100 − 1000 = 100, is the IVA. The tests below expect the two
            ' amounts, 200 in total, as credit on account 11.
            Ejecutar("INSERT INTO MAGICIVA(CODCONVENTAS, CODIVA, IMPORTE, IMPUESTO) VALUES (@p0, @p1, 1100, 100)", cod, Emp)
        Next
    End Sub

    <Fact>
    Public Sub AsientoDeVentasPorDiaYSucursalYSuReversion()
        VentasConDetalle()
        ' Both sales share a date and a branch, so one entry is produced and indexes 1 and 2 both
        ' hold "1".
        Dim r As String() = New Generar().GenerarAsientosLibroVentasMIvaMCuentaPorFechaPorSucursal(1, Emp, 1, 1, 0, "", 1)
        Assert.Equal({"1", "1"}, {r(1), r(2)})
        ' Client 1100 × 2 = 2200 on the debit side. Sales 1000 × 2 = 2000 and IVA 100 × 2 = 200 on
        ' the credit side.
        Assert.Equal({2200D, 2000D, 200D}, {Suma("IMPORTED", 13), Suma("IMPORTEH", 41), Suma("IMPORTEH", 11)})
        Assert.Equal(2, Contar("CONVENTAS WHERE CODEMPRESA = @p0 AND CODASIENTO IS NOT NULL"))

        ' La reversión archiva el asiento y libera las ventas.
        Dim rev As String() = New Generar().ReversionAsientosLibroVentasMIvaMCuentaPorFechaPorSucursal(1, Emp, "")
        ' The reversion reports "1" at index 1.
        Assert.Equal("1", rev(1))
        Assert.Equal(0, Contar("CONVENTAS WHERE CODEMPRESA = @p0 AND CODASIENTO IS NOT NULL"))
        Assert.Equal(0, Contar("ASIENTOS WHERE CODEMPRESA = @p0"))
        ' The single entry had one line per account, for 13, 41 and 11. Its archive therefore
        ' holds three lines, not one per sale.
        Assert.Equal(3, Contar("DETASIENTOELI WHERE CODASIENTOELI IN (SELECT CODASIENTOELI FROM ASIENTOSELI WHERE CODEMPRESA = @p0)"))
    End Sub

    <Fact>
    Public Sub LaReversionNoBorraAsientosDeOtraEmpresa()
        ' Un asiento sin líneas de otra empresa queda como está.
        Ejecutar("INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, ELIMINADO) " &
                 "VALUES (904899, 1, 1, 1, 1, 1, @p0, @p1, 1, 1, 0, 0, 0, 0)", Emp + 100, New Date(2024, 3, 1))
        ' The Try makes sure the Finally removes the other company's row, which Borrar never
        ' touches because Borrar filters on Emp.
        Try
            VentasConDetalle()
            Call New Generar().GenerarAsientosLibroVentasMIvaMCuentaPorFechaPorSucursal(1, Emp, 1, 1, 0, "", 1)
            Call New Generar().ReversionAsientosLibroVentasMIvaMCuentaPorFechaPorSucursal(1, Emp, "")
            ' The line-less entry of company Emp + 100 must still exist after Emp's reversion.
            Assert.Equal(1, CInt(Ejecutar("SELECT COUNT(*) FROM ASIENTOS WHERE CODASIENTO = 904899 AND CODEMPRESA = @p0", Emp + 100)))
        Finally
            ' Removes the other company's row whether the test passed or failed.
            Ejecutar("DELETE FROM ASIENTOS WHERE CODASIENTO = 904899 AND CODEMPRESA = @p0", Emp + 100)
        End Try
    End Sub

    <Fact>
    Public Sub UnAsientoPorVentaYSuReversion()
        VentasConDetalle()
        ' Posting by movement gives one entry per sale, numbered "1" and "2".
        Dim r As String() = New Generar().GenerarAsientosLibroVentasMIvaMCuentaPorMovimiento(1, Emp, 1, 1, 0, "", 1)
        Assert.Equal({"1", "2"}, {r(1), r(2)})
        Assert.Equal(2, Contar("ASIENTOS WHERE CODEMPRESA = @p0"))
        ' The totals match the per-day posting. Only the number of entries changes.
        Assert.Equal({2200D, 2000D, 200D}, {Suma("IMPORTED", 13), Suma("IMPORTEH", 41), Suma("IMPORTEH", 11)})

        ' La reversión archiva cada asiento con su propio código y libera las ventas.
        Call New Generar().RevertirLibroVentaMIVAMULTICUENTA(1, Emp, "", "", 0, 0, "", "")
        Assert.Equal(0, Contar("ASIENTOS WHERE CODEMPRESA = @p0"))
        Assert.Equal(0, Contar("CONVENTAS WHERE CODEMPRESA = @p0 AND CODASIENTO IS NOT NULL"))
        ' Each of the two entries is archived under its own distinct code.
        Assert.Equal(2, CInt(Ejecutar("SELECT COUNT(DISTINCT CODASIENTOELI) FROM ASIENTOSELI WHERE CODEMPRESA = @p0", Emp)))
    End Sub

    <Fact>
    Public Sub UnAsientoPorComprobanteDevuelveElPrimerYElUltimoCodigo()
        ' Dos compras y dos ventas, un asiento por comprobante en cada libro.
        For Each cod As Long In {904865, 904866}
            Compra(cod, 1)
            Ejecutar("INSERT INTO CONCOMPRASDETALLE(CODCONCOMPRA, CONLINEA, CODPLANCUENTA, IMPORTEEXENTO, IMPORTENETOGRAVADO, TIPOMOVIMIENTO, COMENTARIO) VALUES (@p0, 1, 51, 0, 1000, 0, 'Gasto')", cod)
        Next
        ' Two debit-only purchases are posted one entry each. The first and last codes are
        ' compared with what the purchases were marked with.
        Dim r As String() = New Generar().GenerarAsientosLibroComprasMIvaMCuentaUno_ANTERIOR(1, Emp, 1, 1, 0, "")
        Assert.Equal({CStr(Ejecutar("SELECT MIN(CODASIENTO) FROM CONCOMPRAS WHERE CODEMPRESA = @p0", Emp)), CStr(Ejecutar("SELECT MAX(CODASIENTO) FROM CONCOMPRAS WHERE CODEMPRESA = @p0", Emp))}, {r(0), r(1)})

        VentasConDetalle()
        ' VentasConDetalle gives both sales NUMVENTA '1'. Renumbering the second one gives the
        ' per-voucher posting two different vouchers.
        Ejecutar("UPDATE CONVENTAS SET NUMVENTA = '2' WHERE CODCONVENTAS = 904852")
        Dim v As String() = New Generar().GenerarAsientosLibroVentasMIvaMCuentaUno(1, Emp, 1, 1, 0, "")
        ' The first and last codes returned must match the lowest and highest CODASIENTO stored on
        ' the sales.
        Assert.Equal({CStr(Ejecutar("SELECT MIN(CODASIENTO) FROM CONVENTAS WHERE CODEMPRESA = @p0", Emp)), CStr(Ejecutar("SELECT MAX(CODASIENTO) FROM CONVENTAS WHERE CODEMPRESA = @p0", Emp))}, {v(0), v(1)})
    End Sub

    <Fact>
    Public Sub LaReversionAnotaAlUsuarioQueLaHace()
        ' Asientos generados por el usuario 1 y revertidos por el 7.
        VentasConDetalle()
        ' Posted by user 1, which gives two entries, one per sale.
        Call New Generar().GenerarAsientosLibroVentasMIvaMCuentaPorMovimiento(1, Emp, 1, 1, 0, "", 1)
        ' Reverted by user 7, which archives those two entries.
        Call New Generar().RevertirLibroVentaMIVAMULTICUENTA(7, Emp, "", "", 0, 0, "", "")
        Compra(904867, 1)
        Ejecutar("INSERT INTO CONCOMPRASDETALLE(CODCONCOMPRA, CONLINEA, CODPLANCUENTA, IMPORTEEXENTO, IMPORTENETOGRAVADO, TIPOMOVIMIENTO, COMENTARIO) VALUES (904867, 1, 51, 0, 1000, 0, 'Gasto')")
        ' The purchase becomes multi-account, with no header accounts, and is linked to its
        ' COMPRAS row by its own code.
        Ejecutar("UPDATE CONCOMPRAS SET CUENTAD = NULL, CUENTAH = NULL, CODCOMPRA = CODCONCOMPRA WHERE CODCONCOMPRA = 904867")
        Ejecutar("INSERT INTO COMPRAS(CODCOMPRA, CODEMPRESA, CODCONCOMPRA) VALUES (904867, @p0, 904867)", Emp)
        Call New Generar().GenerarAsientosLibroComprasMIvaMCuentaUno(1, Emp, 1, 1, 0, "")
        Call New Generar().RevertirLibroCompraMIVAMULTICUENTA(7, Emp, "", "", 0, 0, "", "", 0, False)
        ' Two sale entries plus one purchase entry give three archived entries, all with
        ' USUELIMINADO 7. User 1, who generated them, is not the one recorded.
        Assert.Equal(3, Contar("ASIENTOSELI WHERE CODEMPRESA = @p0 AND USUELIMINADO = 7"))
    End Sub

    <Fact>
    Public Sub LaReversionMultiCuentaNoBorraLineasDeOtraEmpresa()
        ' Las ventas se generan y se revierten; otra empresa genera después con los dos códigos que
        ' quedaron libres el asiento de una venta y el de una compra, y la primera vuelve a revertir.
        VentasConDetalle()
        ' One entry per sale.
        Call New Generar().GenerarAsientosLibroVentasMIvaMCuentaPorMovimiento(1, Emp, 1, 1, 0, "", 1)
        ' The codes are captured before the reversion, because the reversion sets CODASIENTO back
        ' to NULL on the sales.
        Dim codigos As Long() = {CLng(Ejecutar("SELECT MIN(CODASIENTO) FROM CONVENTAS WHERE CODEMPRESA = @p0", Emp)), CLng(Ejecutar("SELECT MAX(CODASIENTO) FROM CONVENTAS WHERE CODEMPRESA = @p0", Emp))}
        ' After this reversion Emp has no entries left, and both codes are no longer used by Emp.
        Call New Generar().RevertirLibroVentaMIVAMULTICUENTA(1, Emp, "", "", 0, 0, "", "")
        Try
            For Each c As Long In codigos
                ' The other company takes over both freed codes with GENERADO 1 entries.
                Ejecutar("INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, ELIMINADO) " &
                         "VALUES (@p0, 1, 1, 1, 1, @p0, @p1, @p2, 1, 1, 0, 1, 0, 0)", c, Emp + 100, New Date(2024, 3, 20))
                ' One 500 debit line per reused code. These two lines must survive.
                Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES (1, @p0, 13, 500, 0, 'Otra empresa', 0)", c)
            Next
            ' The other company's sale is marked with the first code and its purchase with the
            ' second code.
            Ejecutar("INSERT INTO CONVENTAS(CODCONVENTAS, CODEMPRESA, NUMVENTA, FECCOMPROBANTE, ACCION, ANULADO, CODASIENTO) VALUES (904859, @p0, '9', @p1, 0, 0, @p2)", Emp + 100, New Date(2024, 3, 20), codigos(0))
            Ejecutar("INSERT INTO CONCOMPRAS(CODCONCOMPRA, CODEMPRESA, CODCOMPRA, NUMCOMPRA, FECCOMPROBANTE, ACCION, CODASIENTO) VALUES (904869, @p0, 904869, 9, @p1, 0, @p2)", Emp + 100, New Date(2024, 3, 20), codigos(1))
            Ejecutar("INSERT INTO COMPRAS(CODCOMPRA, CODEMPRESA, CODCONCOMPRA) VALUES (904869, @p0, 904869)", Emp + 100)
            ' Emp has nothing posted any more, so neither reversion should touch a row.
            Call New Generar().RevertirLibroVentaMIVAMULTICUENTA(1, Emp, "", "", 0, 0, "", "")
            Call New Generar().RevertirLibroCompraMIVAMULTICUENTA(1, Emp, "", "", 0, 0, "", "", 0, False)
            ' Both of the other company's lines are still there.
            Assert.Equal(2, CInt(Ejecutar("SELECT COUNT(*) FROM DETASIENTO WHERE CODASIENTO IN (@p0, @p1)", codigos(0), codigos(1))))
        Finally
            ' Cleans up the other company's rows, which Borrar does not cover. DETASIENTO goes
            ' first because its delete finds rows through ASIENTOS.
            For Each t As String In {"DETASIENTO WHERE CODASIENTO IN (SELECT CODASIENTO FROM ASIENTOS WHERE CODEMPRESA = @p0)", "ASIENTOS WHERE CODEMPRESA = @p0", "CONVENTAS WHERE CODEMPRESA = @p0", "CONCOMPRAS WHERE CODEMPRESA = @p0", "COMPRAS WHERE CODEMPRESA = @p0"}
                Ejecutar("DELETE FROM " & t, Emp + 100)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub InsertarAsientosEjecutaElLote()
        ' Emp is appended as text, not bound as a parameter. The method returns True once the
        ' batch has run.
        Assert.True(New Generar().InsertarAsientos("UPDATE CONPARAMETRO SET CUENTAVENTA = 41 WHERE CODEMPRESA = " & Emp))
        ' The batch's effect is visible through a separate query.
        Assert.Equal(41, CInt(Ejecutar("SELECT CUENTAVENTA FROM CONPARAMETRO WHERE CODEMPRESA = @p0", Emp)))
    End Sub

    <Fact>
    Public Sub UnAsientoPorDiaSucursalYCaja()
        VentasConDetalle()
        ' Both sales share a day, branch 1 and cash box 1, so one entry is produced, "1" at both
        ' indexes.
        Dim r As String() = New Generar().GenerarAsientosVentasActualAgrupado(1, Emp, 1, 1, 0, "", 1)
        Assert.Equal({"1", "1"}, {r(1), r(2)})
        ' The same client and sales totals as the per-day posting.
        Assert.Equal({2200D, 2000D}, {Suma("IMPORTED", 13), Suma("IMPORTEH", 41)})
    End Sub

    ''' <summary>Las cuentas con sus números y un asiento del 01/05/2024 con las líneas {código, cuenta, debe, haber}.</summary>
    Private Sub PlanYAsiento(ByVal cuentas As Dictionary(Of Long, String), ByVal lineas As Object()())
        ' Every account is created as postable (ASENTABLE 1), with its number also used as its
        ' description.
        For Each c As KeyValuePair(Of Long, String) In cuentas
            Ejecutar("INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA, ASENTABLE) VALUES (@p0, @p1, @p2, @p2, 1)", c.Key, Emp, c.Value)
        Next
        ' The entry code 904871 and number 1 are fixed, so the helper can run only once per test.
        ' Borrar removes the entry between tests.
        Ejecutar("INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, ELIMINADO) " &
                 "VALUES (904871, 1, 1, 1, 1, 1, @p0, @p1, 1, 1, 0, 0, 0, 0)", Emp, New Date(2024, 5, 1))
        For Each l As Object() In lineas
            ' Each four-value array supplies @p0 to @p3 in order.
            Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES (@p0, 904871, @p1, @p2, @p3, 'Mayo', 0)", l)
        Next
    End Sub

    ' Con los grupos dados a cinco dígitos, la caja "101" es más corta que sus prefijos: no es de
    ' esos grupos, y la cancelación de resultados y el cierre se generan sin tomarla en ellos.
    <Fact>
    Public Sub LaCancelacionDejaDeLadoLaCuentaMasCortaQueElGrupo()
        ' 904873, numbered "6010101001", receives the result.
        Ejecutar("UPDATE CONPARAMETRO SET CUENTAVENTA = 904873 WHERE CODEMPRESA = @p0", Emp)
        ' Same lines as the cancellation test above, but the cash account 904874 is numbered
        ' "101".
        PlanYAsiento(New Dictionary(Of Long, String) From {{904871, "4010101001"}, {904872, "5010101001"}, {904873, "6010101001"}, {904874, "101"}},
                     {New Object() {1, 904874, 1000, 0}, New Object() {2, 904871, 0, 1000}, New Object() {3, 904872, 300, 0}, New Object() {4, 904874, 0, 300}})
        ' The groups are given as five-digit prefixes, except the first one, "101".
        Dim r As String() = New Generar().GenerarAsientoCancelacion(1, Emp, 1, "01/01/2024", "31/12/2024", "31/12/2024", "Cancelación", "Cancelación de resultados", 1, 1, "1", "1", "101", "20101", "40101", "50101", "60101", "30101")
        Assert.Equal("2", r(1))
        ' The totals match the test that uses full-length numbers: income 1000, expense 300 and a
        ' result of 700.
        Assert.Equal({1000D, 300D, 700D}, {Suma("IMPORTED", 904871), Suma("IMPORTEH", 904872), Suma("IMPORTEH", 904873)})
    End Sub

    <Fact>
    Public Sub ElCierreDejaDeLadoLaCuentaMasCortaQueElGrupo()
        ' 904874, numbered "3020101001", is the result account.
        Ejecutar("UPDATE CONPARAMETRO SET CUENTARESULTADO = 904874 WHERE CODEMPRESA = @p0", Emp)
        ' Here the cash account 904871 is the one numbered "101".
        PlanYAsiento(New Dictionary(Of Long, String) From {{904871, "101"}, {904872, "2010101001"}, {904873, "3010101001"}, {904874, "3020101001"}},
                     {New Object() {1, 904871, 1000, 0}, New Object() {2, 904872, 0, 600}, New Object() {3, 904873, 0, 400}})
        ' The same six group prefixes are passed to both the closing and the reopening calls.
        Dim grupos As String() = {"101", "20101", "40101", "50101", "60101", "30101"}
        Dim r As String() = New Generar().GenerarAsientoCierre(1, Emp, 1, "01/01/2024", "31/12/2024", "31/12/2024", "Cierre", "Cierre del ejercicio", 1, 1, "1", "1", grupos(0), grupos(1), grupos(2), grupos(3), grupos(4), grupos(5))
        Assert.Equal("2", r(1))
        ' The original entry only debits 904871. The 1000 credit read here therefore comes from
        ' the generated closing entry, and payables and equity are debited 600 and 400.
        Assert.Equal({600D, 400D, 1000D}, {Suma("IMPORTED", 904872), Suma("IMPORTED", 904873), Suma("IMPORTEH", 904871)})
        Dim ap As String() = New Generar().GenerarAsientoReapertura(1, Emp, 1, "01/01/2024", "31/12/2024", "31/12/2024", "Reapertura", 1, 1, "1", "1", grupos(0), grupos(1), grupos(2), grupos(3), grupos(4), grupos(5))
        ' Reopening is numbered "3", after the manual entry and the closing entry.
        Assert.Equal("3", ap(1))
        ' Each reopened balance doubles the original one: 1000 to 2000, 600 to 1200 and 400 to
        ' 800.
        Assert.Equal({2000D, 1200D, 800D}, {Suma("IMPORTED", 904871), Suma("IMPORTEH", 904872), Suma("IMPORTEH", 904873)})
    End Sub

End Class
