Imports SentFacturaAPagar

''' <summary>
''' Runs in the serialized database collection shared by all tests that write to the catalog.
''' </summary>
<Collection("SentBaseDatos")>
Public Class SentFacturaAPagarTests

    Const Emp As Long = 9046

    Public Sub New()
        Preparar()
        ' Purchase details go before COMPRAS because their subquery needs the purchase headers to
        ' find them.
        Ejecutar("DELETE FROM COMPRASDETALLE WHERE CODCOMPRA IN (SELECT CODCOMPRA FROM COMPRAS WHERE CODEMPRESA = @p0)", Emp)
        For Each t As String In {"COMPRAS", "FACTURAPAGAR", "PRODUCTOS"}
            Ejecutar("DELETE FROM " & t & " WHERE CODEMPRESA = @p0", Emp)
        Next
        ' Both branch codes are cleared because the Modificar test moves the stock to branch Emp +
        ' 1.
        Ejecutar("DELETE FROM PRODUCTOSUCURSAL WHERE CODSUCURSAL IN (@p0, @p1)", Emp, Emp + 1)
        ' The product starts with a last cost of 900, which the invoice test expects to move to
        ' COSTOANTERIOR.
        Ejecutar("INSERT INTO PRODUCTOS(CODPRODUCTO, CODEMPRESA, DESPRODUCTO, ULTIMOCOSTO) VALUES (@p0, @p0, 'Harina', 900)", Emp)
    End Sub

    ''' <summary>
    ''' Builds a one-row table with untyped string columns, as the data classes receive them from
    ''' forms.
    ''' </summary>
    Private Function Tabla(ByVal columnas As String(), ByVal valores As Object()) As DataTable
        Dim dt As New DataTable
        For Each c As String In columnas
            dt.Columns.Add(c)
        Next
        dt.Rows.Add(valores)
        Return dt
    End Function

    <Fact>
    Public Sub FacturaSumaStockCostoYCuotasYAlEliminarlaLosDevuelve()
        ' "1.500" and "1.000" use the dot as a thousands separator, so they are read back as
        ' quantity 1500 and cost 1000.
        Dim detalles As DataTable = Tabla({"Codproducto", "Cantidad", "costo", "poriva", "Ultimocosto"}, {CStr(Emp), "1.500", "1.000", "10", "1.000"})
        ' The single installment, 1.650.000, equals base 1500000 plus VAT 150000.
        Dim cuotas As DataTable = Tabla({"cuota", "vencimiento", "importe"}, {"1", "30/04/2024", "1.650.000"})
        Dim f As New FacturaAPagar
        Dim cod As Long = f.insertar(0, 1, 1, Emp, CInt(Emp), 1, 1, "001-001-0000046", New Date(2024, 3, 31), "1", "1", "0", "1500000", "150000", "1650000", "0", "", detalles, cuotas)
        Assert.True(cod > 0)
        Assert.Equal(1500D, CDec(Ejecutar("SELECT CANTIDAD FROM PRODUCTOSUCURSAL WHERE CODSUCURSAL = @p0", Emp)))
        Assert.Equal(1000D, CDec(Ejecutar("SELECT ULTIMOCOSTO FROM PRODUCTOS WHERE CODPRODUCTO = @p0", Emp)))
        ' The previous cost of 900 is kept in COSTOANTERIOR when ULTIMOCOSTO becomes 1000.
        Assert.Equal(900D, CDec(Ejecutar("SELECT COSTOANTERIOR FROM PRODUCTOS WHERE CODPRODUCTO = @p0", Emp)))
        Assert.Equal(1650000D, CDec(Ejecutar("SELECT SALDOCUOTA FROM FACTURAPAGAR WHERE CODCOMPRA = @p0", cod)))
        ' eliminar gets the same detail and installment tables, and it subtracts the 1500 units
        ' that insertar had added.
        Assert.True(f.eliminar(cod, Emp, detalles, cuotas))
        Assert.Equal(0D, CDec(Ejecutar("SELECT CANTIDAD FROM PRODUCTOSUCURSAL WHERE CODSUCURSAL = @p0", Emp)))
        Assert.Equal(0, CInt(Ejecutar("SELECT COUNT(*) FROM COMPRAS WHERE CODCOMPRA = @p0", cod)))
    End Sub

    <Fact>
    Public Sub ModificarAOtraSucursalDevuelveElStockALaOriginal()
        Dim detalles As DataTable = Tabla({"Codproducto", "Cantidad", "costo", "poriva", "Ultimocosto"}, {CStr(Emp), "1.500", "1.000", "10", "1.000"})
        Dim cuotas As DataTable = Tabla({"cuota", "vencimiento", "importe"}, {"1", "30/04/2024", "1.650.000"})
        Dim f As New FacturaAPagar
        Dim cod As Long = f.insertar(0, 1, 1, Emp, CInt(Emp), 1, 1, "001-001-0000046", New Date(2024, 3, 31), "1", "1", "0", "1500000", "150000", "1650000", "0", "", detalles, cuotas)
        ' Only the branch changes, to Emp + 1. The stock must leave the original branch and land
        ' in the new one.
        Assert.True(f.Modificar(cod, 1, 1, Emp, CInt(Emp) + 1, 1, 1, "001-001-0000046", New Date(2024, 3, 31), "1", "1", "0", "1500000", "150000", "1650000", "0", "", detalles, cuotas, True))
        Assert.Equal(0D, CDec(Ejecutar("SELECT CANTIDAD FROM PRODUCTOSUCURSAL WHERE CODSUCURSAL = @p0", Emp)))
        Assert.Equal(1500D, CDec(Ejecutar("SELECT CANTIDAD FROM PRODUCTOSUCURSAL WHERE CODSUCURSAL = @p0", Emp + 1)))
    End Sub

End Class
