Imports SentRangoComprobanteDetalle

''' <summary>
''' Runs in the serialized database collection shared by all tests that write to the catalog.
''' </summary>
<Collection("SentBaseDatos")>
Public Class SentRangoComprobanteDetalleTests

    Const Emp As Long = 9033
    ''' <summary>
    ''' Identifies the workstation whose DETPC range is written, read and deleted.
    ''' </summary>
    Const Ip As String = "10.0.0.33"

    Public Sub New()
        Preparar()
        For Each t As String In {"DETPC", "RANGOSACTIVOS", "TIPOCOMPROBANTE", "SUCURSAL"}
            Ejecutar("DELETE FROM " & t & " WHERE CODEMPRESA = @p0", Emp)
        Next
        Ejecutar("DELETE FROM AUDITORIATABLAS WHERE EMPRESA = @p0", Emp)
        ' The voucher type and branch rows let the range reads join in their descriptions, such as
        ' "Factura Contado".
        Ejecutar("INSERT INTO TIPOCOMPROBANTE(CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (@p0, @p0, 'FC', 'Factura Contado')", Emp)
        Ejecutar("INSERT INTO SUCURSAL(CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (@p0, @p0, '1', 'Central')", Emp)
    End Sub

    <Fact>
    Public Sub RangoDeUnPuestoSeGrabaLeeAvanzaYElimina()
        Dim s As New SentRangoComprobanteDetalle.SentRangoComprobanteDetalle
        ' Stores a range from 1 to 500, with 20 as the last number used and a validity date.
        Assert.True(s.Insertar(Emp, Emp, Ip, Emp, 1, 500, 20, "EPSON", 1, "001", "12345678", "31/12/2025"))
        Assert.True(s.ExisteDetPc(Ip, Emp, Emp, Emp))
        Dim fila As DataRow = s.CargarDetPc(Emp, Ip, Emp).Rows(0)
        ' The validity date comes back as text in the same dd/MM/yyyy form it was given.
        Assert.Equal("31/12/2025", fila("FECHAVALIDEZ"))
        Assert.Equal("Factura Contado", fila("DESCOMPROBANTE"))
        ' ModificarUltimo only moves the last used number, here from 20 to 21.
        Assert.True(s.ModificarUltimo(Emp, Emp, Ip, Emp, 21))
        Assert.Equal(21L, CLng(Ejecutar("SELECT ULTIMO FROM DETPC WHERE CODEMPRESA = @p0", Emp)))
        Assert.True(s.Eliminar(Emp, Emp, Ip, Emp))
        Assert.False(s.ExisteDetPc(Ip, Emp, Emp, Emp))
    End Sub

    <Fact>
    Public Sub RangoActivoQuedaAuditadoConElNumeroDelComprobante()
        Dim s As New SentRangoComprobanteDetalle.SentRangoComprobanteDetalle
        Assert.True(s.InsertarRANGOSACTIVOS(Emp, Emp, Emp, 1, 500, 0, "EPSON", 1, "001", "12345678", "31/12/2025", 1, "Factura Contado"))
        Assert.Equal(1, s.CargarDetPcRANGOSACTIVOS(Emp, Emp).Rows.Count)
        ' The audit row records the voucher by its NUMTIPOCOMPRO, which is 'FC' from the setup
        ' row.
        Assert.Equal("NUMTIPOCOMPROBANTE=FC", Ejecutar("SELECT NUMCODIGO FROM AUDITORIATABLAS WHERE EMPRESA = @p0 AND INSERTAR = 1", Emp))
    End Sub

End Class
