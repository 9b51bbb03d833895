Imports SentAsientos

''' <summary>
''' Joining the "SentBaseDatos" collection puts this class in the group declared with
''' DisableParallelization, so its tests never run at the same time as the other classes that write
''' to the same test catalog.
''' </summary>
<Collection("SentBaseDatos")>
Public Class SentAsientosTests
    Implements IDisposable

    ''' <summary>
    ''' Each test class uses its own company code, so its deletes by CODEMPRESA reach only its own
    ''' rows.
    ''' </summary>
    Const Emp As Long = 9031

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this setup runs before every test.
    ''' </summary>
    Public Sub New()
        ' Preparar has to come first because it sets the connection string that every later
        ' Ejecutar call opens.
        Preparar()
        ' Clearing before inserting removes rows left behind by a run that stopped before Dispose,
        ' so the CONPARAMETRO insert cannot hit a duplicate row.
        Borrar()
        ' Gives the company a 2024 period row. Every entry date used below (15 March and 1 April
        ' 2024) falls inside it.
        Ejecutar("INSERT INTO CONPARAMETRO(CODEMPRESA, INICIO, FIN) VALUES (@p0, @p1, @p2)", Emp, New Date(2024, 1, 1), New Date(2024, 12, 31))
    End Sub

    ''' <summary>
    ''' Las filas de la empresa de prueba, antes y después de cada prueba: un asiento archivado que
    ''' quedara guarda su CODASIENTO, que GrabarAsiento vuelve a dar en otra prueba.
    ''' </summary>
    Private Sub Borrar()
        ' Each detail table comes before its header table because the detail delete finds its rows
        ' through a subquery on the headers. With the headers deleted first, those details would
        ' stay behind.
        For Each t As String In {"DETASIENTO WHERE CODASIENTO IN (SELECT CODASIENTO FROM ASIENTOS WHERE CODEMPRESA = @p0)", "ASIENTOS WHERE CODEMPRESA = @p0",
                                 "DETASIENTOELI WHERE CODASIENTOELI IN (SELECT CODASIENTOELI FROM ASIENTOSELI WHERE CODEMPRESA = @p0)", "ASIENTOSELI WHERE CODEMPRESA = @p0",
                                 "CONPARAMETRO WHERE CODEMPRESA = @p0"}
            ' Only the fixed table and filter text is concatenated into the statement; the company
            ' code always goes in as @p0.
            Ejecutar("DELETE FROM " & t, Emp)
        Next
    End Sub

    ''' <summary>
    ''' xUnit calls Dispose after each test, so each test leaves the company empty again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Borrar()
    End Sub

    ''' <summary>
    ''' Builds a balanced two-line entry: a debit on account "11" and a credit on account "21". The
    ''' columns are untyped and hold strings, so amounts use the thousands dot and decimal comma, as
    ''' in "1.234,50", which the first test reads back as 1234.5.
    ''' </summary>
    Private Function Detalle(ByVal debe As String, ByVal haber As String) As DataTable
        Dim dt As New DataTable
        For Each c As String In {"CodCuenta", "Debe", "Haber", "Comentario"}
            dt.Columns.Add(c)
        Next
        dt.Rows.Add("11", debe, "0", "Compra")
        dt.Rows.Add("21", "0", haber, "Compra")
        Return dt
    End Function

    ''' <summary>
    ''' r(0) holds the stored entry code, which is "0" when nothing was saved. r(1) holds the number
    ''' actually used, which can differ from the number requested.
    ''' </summary>
    Private Function Grabar(ByVal numero As Long, ByVal detalle As DataTable) As String()
        Return New Asientos().GrabarAsiento(1, 1, 1, 1, numero, Emp, New Date(2024, 3, 15), 1D, 1D, 0, 0, 0, detalle)
    End Function

    <Fact>
    Public Sub GrabaSumaSaldoYEliminaAsiento()
        Dim r As String() = Grabar(1, Detalle("1.234,50", "1.234,50"))
        Assert.NotEqual("0", r(0))
        Assert.Equal("1", r(1))
        Dim asientos As New Asientos
        Dim saldo As DataRow = asientos.SaldoCuenta(11, Emp).Tables(0).Rows(0)
        Assert.Equal(1234.5D, CDec(saldo("Debe")))
        ' After entry number 1, the next free number is 2.
        Assert.Equal(2L, asientos.NuevoAsiento(Emp))
        Assert.True(asientos.EliminarAsiento(CLng(r(0)), 1, Emp, 1) > 0)
        Assert.Equal(0, CInt(Ejecutar("SELECT COUNT(*) FROM ASIENTOS WHERE CODEMPRESA = @p0", Emp)))
        ' Deleting archives rather than discards: both detail lines reappear in DETASIENTOELI
        ' under the original CODASIENTO.
        Assert.Equal(2, CInt(Ejecutar("SELECT COUNT(*) FROM DETASIENTOELI WHERE CODASIENTO = @p0", CLng(r(0)))))
    End Sub

    <Fact>
    Public Sub NumeroOcupadoPasaAlSiguienteLibre()
        Grabar(7, Detalle("10", "10"))
        ' Number 7 is already taken by the first entry, so the second one is stored as 8.
        Dim r As String() = Grabar(7, Detalle("20", "20"))
        Assert.Equal("8", r(1))
        Assert.Equal(2, New Asientos().DsRecorrerCodigo(Emp).Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub ModificarArchivaYReescribe()
        Dim r As String() = Grabar(3, Detalle("100", "100"))
        ' ModificarAsiento returns the code of the archived copy, which the next assertion looks
        ' up in ASIENTOSELI.
        Dim eli As Long = New Asientos().ModificarAsiento(CLng(r(0)), 1, 1, 1, 1, 3, Emp, New Date(2024, 4, 1), 1D, 1D, 0, 0, 0, 0, Detalle("250,75", "250,75"))
        Assert.True(eli > 0)
        Assert.Equal(1, CInt(Ejecutar("SELECT COUNT(*) FROM ASIENTOSELI WHERE CODASIENTOELI = @p0", eli)))
        ' The debit total is 250.75, not 350.75, so the old 100 detail was replaced rather than
        ' kept next to the new one.
        Assert.Equal(250.75D, CDec(Ejecutar("SELECT SUM(D.IMPORTED) FROM DETASIENTO D INNER JOIN ASIENTOS A ON A.CODASIENTO = D.CODASIENTO WHERE A.CODEMPRESA = @p0", Emp)))
    End Sub

    <Fact>
    Public Sub EliminarAsientoInexistenteDevuelveCero()
        ' Generar pasa también asientos de código 0: no hay fila que archivar y se devuelve 0.
        Assert.Equal(0L, New Asientos().EliminarAsiento(0, 1, Emp, 3))
    End Sub

    <Fact>
    Public Sub DetalleInvalidoNoGrabaNada()
        Dim dt As DataTable = Detalle("10", "10")
        ' Without the Haber column the detail table is unusable, and the call must fail before
        ' leaving a header row behind.
        dt.Columns.Remove("Haber")
        Dim r As String() = Grabar(1, dt)
        Assert.Equal({"0", "0"}, r)
        Assert.Equal(0, CInt(Ejecutar("SELECT COUNT(*) FROM ASIENTOS WHERE CODEMPRESA = @p0", Emp)))
    End Sub

End Class
