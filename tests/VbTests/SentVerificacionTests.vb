Imports SentVerificacion

''' <summary>
''' Runs in the serialized database collection shared by all tests that write to the catalog.
''' </summary>
<Collection("SentBaseDatos")>
Public Class SentVerificacionTests

    Const Emp As Long = 9034

    Public Sub New()
        Preparar()
        ' The tests use Emp as the entry code too, so these rows are cleared by that code and
        ' before ASIENTOS.
        Ejecutar("DELETE FROM MOVIASIENTO WHERE CODASIENTOCONTA = @p0", Emp)
        Ejecutar("DELETE FROM DETASIENTO WHERE CODASIENTO = @p0", Emp)
        For Each t As String In {"ASIENTOS", "SUCURSAL", "PRODUCTOS", "COMPRAS", "VENTAS", "TIPOCOMPROBANTE"}
            Ejecutar("DELETE FROM " & t & " WHERE CODEMPRESA = @p0", Emp)
        Next
        ' These tables are keyed by branch, purchase or sale code instead of company. Each string
        ' ends with its column name, and " = @p0" completes the filter.
        For Each t As String In {"PRODUCTOSUCURSAL WHERE CODSUCURSAL", "COMPRASDETALLE WHERE CODCOMPRA", "VENTASDETALLE WHERE CODVENTA"}
            Ejecutar("DELETE FROM " & t & " = @p0", Emp)
        Next
    End Sub

    <Fact>
    Public Sub VerificacionPreviaListaElAsientoDescuadrado()
        Ejecutar("INSERT INTO ASIENTOS(CODASIENTO, CODEMPRESA, NUMASIENTO, FECHAASIENTO, ELIMINADO) VALUES (@p0, @p0, @p0, @p1, 0)", Emp, New Date(2019, 5, 10))
        Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES (1, @p0, 1, 1000, 0, 'Venta', 0)", Emp)
        Ejecutar("INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) VALUES (2, @p0, 2, 0, 900, 'Venta', 0)", Emp)
        Ejecutar("INSERT INTO MOVIASIENTO(CODASIENTOCONTA, CODASIENTO) VALUES (@p0, @p0)", Emp)
        ' NUMASIENTO was stored as Emp, so the row is found by NUMERO = Emp.
        Dim filas As DataRow() = New Verificacion().VerificacionPrevia(Emp, "01/05/2019", "31/05/2019").Select("NUMERO = " & Emp)
        Assert.Single(filas)
        ' DIFERENCIA is credit minus debit: 900 − 1000 = −100.
        Assert.Equal(-100D, CDec(filas(0)("DIFERENCIA")))
    End Sub

    <Fact>
    Public Sub RecuentoDeStockYFichaDelArticulo()
        Ejecutar("INSERT INTO SUCURSAL(CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (@p0, @p0, '34', 'Central')", Emp)
        Ejecutar("INSERT INTO TIPOCOMPROBANTE(CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (@p0, @p0, 'FC', 'Factura')", Emp)
        Ejecutar("INSERT INTO PRODUCTOS(CODPRODUCTO, CODEMPRESA, DESPRODUCTO, CODIGOBARRA) VALUES (@p0, @p0, 'Tornillo', '7790034')", Emp)
        ' The stored stock of 99 is deliberately wrong, so the recount has something to correct.
        Ejecutar("INSERT INTO PRODUCTOSUCURSAL(CODPRODUCTO, CODSUCURSAL, CANTIDAD) VALUES (@p0, @p0, 99)", Emp)
        Ejecutar("INSERT INTO COMPRAS(CODCOMPRA, CODEMPRESA, CODSUCURSAL, CODCOMPROBANTE, NUMCOMPRA, FECHACOMPRA) VALUES (@p0, @p0, @p0, @p0, 'C-1', @p1)", Emp, New Date(2024, 2, 1))
        Ejecutar("INSERT INTO COMPRASDETALLE(CODPRODUCTO, CODCOMPRA, CANTIDADCOMPRA) VALUES (@p0, @p0, 10)", Emp)
        Ejecutar("INSERT INTO VENTAS(CODVENTA, CODEMPRESA, CODSUCURSAL, CODCOMPROBANTE, NUMVENTA, FECHAVENTA, ESTADO) VALUES (@p0, @p0, @p0, @p0, 'V-1', @p1, 0)", Emp, New Date(2024, 2, 5))
        Ejecutar("INSERT INTO VENTASDETALLE(CODVENTA, CODPRODUCTO, CANTIDADVENTA) VALUES (@p0, @p0, 3)", Emp)
        Dim v As New Verificacion
        Assert.Equal(0L, v.VerificacionGeneral(Emp, "WHERE 1 = 1", ""))
        ' The recount replaces 99 with purchases minus sales: 10 − 3 = 7.
        Assert.Equal(7D, CDec(Ejecutar("SELECT CANTIDAD FROM PRODUCTOSUCURSAL WHERE CODSUCURSAL = @p0", Emp)))
        Dim tipos As New List(Of String)
        ' The Using block closes the reader that LeerMovimientos returns once the rows are read.
        Using dr As SqlClient.SqlDataReader = v.LeerMovimientos(Emp, CInt(Emp))
            While dr.Read()
                tipos.Add(CStr(dr("TIPOMOV")))
            End While
        End Using
        ' The purchase on 1 February is listed before the sale on 5 February.
        Assert.Equal({"COMPRA", "VENTA"}, tipos.ToArray())
    End Sub

    <Fact>
    Public Sub VerificacionGeneralCierraSuConexion()
        Dim v As New Verificacion
        Assert.Equal(0L, v.VerificacionGeneral(Emp, "WHERE 1 = 1", ""))
        ' Reads the private field named "cnn" through reflection, so renaming that field breaks
        ' this test.
        Dim cnn = CType(GetType(Verificacion).GetField("cnn", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(v), SqlClient.SqlConnection)
        Assert.Equal(ConnectionState.Closed, cnn.State)
    End Sub

End Class
