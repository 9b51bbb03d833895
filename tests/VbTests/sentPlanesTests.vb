Imports sentPlanes

''' <summary>
''' xUnit runs classes that share this collection one after another, so tests that touch the same
''' database don't interleave.
''' </summary>
<Collection("SentBaseDatos")>
Public Class sentPlanesTests

    Const Modelo As Integer = 9037

    Public Sub New()
        Preparar()
        ' xUnit builds a new instance for each test, so leftover rows for this model are removed
        ' before every run.
        Ejecutar("DELETE FROM PLANES WHERE CODMODELO = @p0", Modelo)
    End Sub

    <Fact>
    Public Sub InsertaLeeModificaYElimina()
        Dim p As New Planes
        Dim cod As Long = p.Insertar(Modelo, 101, "Caja", 1, 3, 10, 1, "Caja chica")
        Assert.True(cod > 0)
        Dim fila As DataRow = p.DsRecorrerDescripcion(cod).Tables(0).Rows(0)
        Assert.Equal("101", fila("NUMPLANCUENTAMOD"))
        Assert.Equal("Caja chica", CStr(fila("DESSUBCUENTAMOD")).Trim)
        Assert.True(p.Modificar(cod, Modelo, 101, "Caja general", 1, 3, 10, 1))
        Assert.Equal("Caja general", p.DsRecorrerDescripcion(cod).Tables(0).Rows(0)("DESPLANCUENTAMOD"))
        Assert.True(p.Eliminar(CStr(cod)))
        ' The count can be zero only because the constructor cleared this model beforehand.
        Assert.Equal(0, p.DsRecorrerCodigo(Modelo).Tables(0).Rows.Count)
    End Sub

End Class
