Imports SentCoa

''' <summary>
''' Joins the serialized database collection, so it never runs alongside the other tests that write
''' to the shared catalog.
''' </summary>
<Collection("SentBaseDatos")>
Public Class SentCoaTests

    Const Emp As Long = 9036

    Public Sub New()
        Preparar()
        For Each t As String In {"EMPRESA", "PROVEEDOR", "CONCOMPRAS"}
            Ejecutar("DELETE FROM " & t & " WHERE CODEMPRESA = @p0", Emp)
        Next
        Ejecutar("INSERT INTO EMPRESA(CODEMPRESA, NOMFANTASIA, RUCCONTRIBUYENTE) VALUES (@p0, 'Sent Coa', '80036000-1')", Emp)
        Ejecutar("INSERT INTO PROVEEDOR(CODPROVEEDOR, CODEMPRESA, NOMBRE, APELLIDO, RUC) VALUES (@p0, @p0, 'Luis', 'Ramos', '3036000-2')", Emp)
        ' The purchase amounts are taxed 110000, exempt 5000, base 100000 and VAT 10000, dated
        ' inside June 2018.
        Ejecutar("INSERT INTO CONCOMPRAS(CODCONCOMPRA, CODEMPRESA, CODPROVEEDOR, FECCOMPROBANTE, ACCION, IMPORTEGRABADA, IMPORTEEXENTA, IMPORTEBASEIMPO, IMPORTEIVA, COTIZACION1) " &
                 "VALUES (@p0, @p0, @p0, @p1, 0, 110000, 5000, 100000, 10000, 1)", Emp, New Date(2018, 6, 15))
    End Sub

    <Fact>
    Public Sub MarcaElLibroYResumePorProveedor()
        Dim c As New COA
        ' hay is true while the period still has unmarked purchases. After Modificar marks them,
        ' it turns false.
        Assert.True(c.hay(Emp, "01/06/2018", "30/06/2018"))
        Assert.True(c.Modificar(Emp, 1, "01/06/2018", "30/06/2018"))
        Assert.False(c.hay(Emp, "01/06/2018", "30/06/2018"))
        Dim fila As DataRow = c.DsRecorrerDescripcion(Emp, "01/06/2018", "30/06/2018").Rows(0)
        ' The supplier's RUC, stored as '3036000-2', comes back with the hyphen removed.
        Assert.Equal("30360002", fila("RUC"))
        ' The total purchase is taxed plus exempt: 110000 + 5000 = 115000.
        Assert.Equal(115000D, CDec(fila("TOTALCOMPRA")))
        Assert.Equal(10000D, CDec(fila("TOTALIVA")))
    End Sub

End Class
