Imports sentGenerar

''' <summary>
''' Asientos generados por sentGenerar.Generar desde los libros de compras y ventas con varios
''' IVA (MAGICIVA), y su reversión.
''' </summary>
<Collection("SentBaseDatos")>
Public Class GenerarTests

    Const Emp As Long = 9048

    Public Sub New()
        Preparar()
        For Each t As String In {"DETASIENTO WHERE CODASIENTO IN (SELECT CODASIENTO FROM ASIENTOS WHERE CODEMPRESA = @p0)", "ASIENTOS WHERE CODEMPRESA = @p0",
                                 "DETASIENTOELI WHERE CODASIENTOELI IN (SELECT CODASIENTOELI FROM ASIENTOSELI WHERE CODEMPRESA = @p0)", "ASIENTOSELI WHERE CODEMPRESA = @p0",
                                 "MAGICIVA WHERE CODIVA = @p0", "CONCOMPRASDETALLE WHERE CODCONCOMPRA IN (SELECT CODCONCOMPRA FROM CONCOMPRAS WHERE CODEMPRESA = @p0)", "CONCOMPRAS WHERE CODEMPRESA = @p0", "CONVENTAS WHERE CODEMPRESA = @p0",
                                 "IVA WHERE CODEMPRESA = @p0", "CONPARAMETRO WHERE CODEMPRESA = @p0"}
            Ejecutar("DELETE FROM " & t, Emp)
        Next
        Ejecutar("INSERT INTO CONPARAMETRO(CODEMPRESA, INICIO, FIN) VALUES (@p0, @p1, @p2)", Emp, New Date(2024, 1, 1), New Date(2024, 12, 31))
        ' IVA 10%: crédito fiscal en la cuenta 11 (compras), débito fiscal en la 22 (ventas).
        Ejecutar("INSERT INTO IVA(CODIVA, CODEMPRESA, NUMIVA, DESIVA, PORCENTAJEIVA, COHEFICIENTE, CUENTADEBE, CUENTAHABER) VALUES (@p0, @p0, '10', 'IVA 10%', 10, 1.1, 11, 22)", Emp)
    End Sub

    ''' <summary>Una compra de 1000 + IVA 100 al centro centro: gasto en la 51, proveedor en la 21.</summary>
    Private Sub Compra(ByVal cod As Long, ByVal centro As Long)
        Ejecutar("INSERT INTO CONCOMPRAS(CODCONCOMPRA, CODEMPRESA, CODPROVEEDOR, CODCOMPROBANTE, CODCENTRO, CODMONEDA, NUMCOMPRA, NUMCOMPROBANTE, FECCOMPROBANTE, ACCION, " &
                 "COTIZACION1, COTIZACION2, CUENTAD, CUENTAH, COMENTARIOD, COMENTARIOH, IMPORTEEXENTA, IMPORTEGRABADA, IMPORTEBASEIMPO, IMPORTEIVA, IMPORTERETENCION) " &
                 "VALUES (@p0, @p1, 1, 1, @p2, 1, @p0, '001-001-1', @p3, 0, 1, 1, 51, 21, 'Compra', 'Proveedor', 0, 1100, 1000, 100, 0)", cod, Emp, centro, New Date(2024, 3, 10))
        Ejecutar("INSERT INTO MAGICIVA(CODCONCOMPRA, CODIVA, IMPORTE, IMPUESTO) VALUES (@p0, @p1, 1100, 100)", cod, Emp)
    End Sub

    Private Function Suma(ByVal columna As String, ByVal cuenta As Long) As Decimal
        Return CDec(Ejecutar("SELECT ISNULL(SUM(D." & columna & "),0) FROM DETASIENTO D INNER JOIN ASIENTOS A ON A.CODASIENTO = D.CODASIENTO WHERE A.CODEMPRESA = @p0 AND D.CODPLANCUENTA = @p1", Emp, cuenta))
    End Function

    Private Function Contar(ByVal sql As String) As Integer
        Return CInt(Ejecutar("SELECT COUNT(*) FROM " & sql, Emp))
    End Function

    Private Function GenerarCompras() As String()
        Return New Generar().GenerarAsientosLibroComprasMIVA(1, Emp, 1, "", "", 0, 0, 0, "31/03/2024", "Compras de marzo", 1, 1, 1D, 1D, True, True, False, False, False, False, 0)
    End Function

    <Fact>
    Public Sub AsientoDeDosComprasYSuReversion()
        Compra(904801, 1)
        Compra(904802, 1)
        Dim r As String() = GenerarCompras()
        Assert.Equal("1", r(1))
        Assert.Null(r(2))
        ' Gasto 2000 y crédito fiscal 200 al debe, proveedor 2200 al haber.
        Assert.Equal(2000D, Suma("IMPORTED", 51))
        Assert.Equal(200D, Suma("IMPORTED", 11))
        Assert.Equal(2200D, Suma("IMPORTEH", 21))
        Assert.Equal(2, Contar("CONCOMPRAS WHERE CODEMPRESA = @p0 AND CODASIENTO IS NOT NULL"))

        Dim rev As String() = New Generar().RevertirLibroCompraMIVA(1, Emp, "", "", 0, 0, "", "")
        Assert.Equal("1", rev(1))
        Assert.Equal(0, Contar("CONCOMPRAS WHERE CODEMPRESA = @p0 AND CODASIENTO IS NOT NULL"))
        Assert.Equal(0, Contar("ASIENTOS WHERE CODEMPRESA = @p0"))
    End Sub

    <Fact>
    Public Sub AgrupandoPorCentroCadaCentroEsUnAsiento()
        Compra(904811, 1)
        Compra(904812, 2)
        Dim r As String() = GenerarCompras()
        Assert.Equal({"1", "2"}, {r(1), r(2)})
        Assert.Equal(2, Contar("ASIENTOS WHERE CODEMPRESA = @p0"))
        ' Cada asiento cuadra: 1100 al debe y 1100 al haber.
        Assert.Equal(0, CInt(Ejecutar("SELECT COUNT(*) FROM (SELECT D.CODASIENTO FROM DETASIENTO D INNER JOIN ASIENTOS A ON A.CODASIENTO = D.CODASIENTO " &
                                      "WHERE A.CODEMPRESA = @p0 GROUP BY D.CODASIENTO HAVING SUM(D.IMPORTED) <> 1100 OR SUM(D.IMPORTEH) <> 1100) X", Emp)))
    End Sub

    <Fact>
    Public Sub SinComprasPendientesNoHayAsiento()
        Assert.Equal("-1", GenerarCompras()(1))
        Assert.Equal(0, Contar("ASIENTOS WHERE CODEMPRESA = @p0"))
    End Sub

    <Fact>
    Public Sub AsientoDeVentas()
        For Each cod As Long In {904821, 904822}
            Ejecutar("INSERT INTO CONVENTAS(CODCONVENTAS, CODEMPRESA, CODCLIENTE, CODCOMPROBANTE, CODCENTRO, CODMONEDA, NUMVENTA, NUMCOMPROBANTE, FECCOMPROBANTE, ACCION, ANULADO, " &
                     "COTIZACION1, COTIZACION2, CUENTAD, CUENTAH, COMENTARIOD, COMENTARIOH, IMPORTEEXENTA, IMPORTEGRABADA, IMPORTEBASEIMPO, IMPORTEIVA, IMPORTERETENCION) " &
                     "VALUES (@p0, @p1, 1, 1, 1, 1, '1', '1', @p2, 0, 0, 1, 1, 13, 41, 'Cliente', 'Venta', 0, 550, 500, 50, 0)", cod, Emp, New Date(2024, 3, 12))
            Ejecutar("INSERT INTO MAGICIVA(CODCONVENTAS, CODIVA, IMPORTE, IMPUESTO) VALUES (@p0, @p1, 550, 50)", cod, Emp)
        Next
        Dim r As String() = New Generar().GenerarAsientosLibroVentasMIVA(1, Emp, 1, "", "", 0, 0, 0, "31/03/2024", "Ventas de marzo", 1, 1, 1D, 1D, True, True, False, False, False)
        Assert.Equal("1", r(1))
        ' Cliente 1100 al debe; venta 1000 y débito fiscal 100 al haber.
        Assert.Equal(1100D, Suma("IMPORTED", 13))
        Assert.Equal(1000D, Suma("IMPORTEH", 41))
        Assert.Equal(100D, Suma("IMPORTEH", 22))
        Assert.Equal(2, Contar("CONVENTAS WHERE CODEMPRESA = @p0 AND CODASIENTO IS NOT NULL"))
    End Sub

    <Fact>
    Public Sub UnAsientoPorComprobanteMultiCuenta()
        For Each cod As Long In {904831, 904832}
            Compra(cod, 1)
            Ejecutar("INSERT INTO CONCOMPRASDETALLE(CODCONCOMPRA, CONLINEA, CODPLANCUENTA, IMPORTEEXENTO, IMPORTENETOGRAVADO, TIPOMOVIMIENTO, COMENTARIO) VALUES (@p0, 1, 51, 0, 1000, 0, 'Gasto')", cod)
            Ejecutar("INSERT INTO CONCOMPRASDETALLE(CODCONCOMPRA, CONLINEA, CODPLANCUENTA, IMPORTEEXENTO, IMPORTENETOGRAVADO, TIPOMOVIMIENTO, COMENTARIO) VALUES (@p0, 2, 21, 0, 1100, 1, 'Proveedor')", cod)
        Next
        Dim r As String() = New Generar().GenerarAsientosLibroComprasMIvaMCuentaUno(1, Emp, 1, 1, 0, "")
        ' Devuelve el primer y el último CODASIENTO generados.
        Assert.Equal(CStr(Ejecutar("SELECT MIN(CODASIENTO) FROM ASIENTOS WHERE CODEMPRESA = @p0", Emp)), r(0))
        Assert.Equal(CStr(Ejecutar("SELECT MAX(CODASIENTO) FROM ASIENTOS WHERE CODEMPRESA = @p0", Emp)), r(1))
        Assert.Equal(2, Contar("ASIENTOS WHERE CODEMPRESA = @p0"))
        Assert.Equal(2200D, Suma("IMPORTEH", 21))
        Assert.Equal(2, Contar("CONCOMPRAS WHERE CODEMPRESA = @p0 AND CODASIENTO IS NOT NULL"))
    End Sub

    <Fact>
    Public Sub ActualizarDevuelveLosCodigosDelLote()
        Dim r As String() = New Generar().Actualizar("DECLARE @CODINI NUMERIC(18), @CODA NUMERIC(18) SET @CODINI = 7 SET @CODA = 9 select @codini as codigoIni, @coda as codigoFin ")
        Assert.Equal({"7", "9"}, {r(0), r(1)})
        ' Los llamadores escriben -1 en el índice 2 cuando fallan.
        Assert.True(r.Length > 2)
    End Sub

End Class
