Imports SentMetasProgramasBI2022

''' <summary>
''' Runs in the serialized database collection shared by all tests that write to the catalog.
''' </summary>
<Collection("SentBaseDatos")>
Public Class SentMetasProgramasBI2022Tests

    Const Emp As Long = 9026

    Public Sub New()
        Preparar()
        For Each t As String In {"METAPROGRAMAS_BI", "CENTRO", "CENTROCOSTO", "USUARIO", "TIPOGASTODET"}
            Ejecutar("DELETE FROM " & t & " WHERE CODEMPRESA = @p0", Emp)
        Next
        ' AUDITORIATABLAS is keyed by EMPRESA, not CODEMPRESA, so it needs its own delete.
        Ejecutar("DELETE FROM AUDITORIATABLAS WHERE EMPRESA = @p0", Emp)
        Ejecutar("INSERT INTO CENTRO(CODCENTRO, CODEMPRESA, NUMCENTRO, DESCENTRO) VALUES (@p0, @p0, '1', 'Ventas')", Emp)
        Ejecutar("INSERT INTO CENTROCOSTO(CODCENTRO, CODEMPRESA, NUMCENTRO, DESCENTRO) VALUES (@p0, @p0, '1', 'Ventas')", Emp)
        ' User 1 is the user code passed to every call below. The final audit check filters on
        ' this user's name.
        Ejecutar("INSERT INTO USUARIO(CODUSUARIO, CODEMPRESA, DESUSUARIO, NIVELCUENTA) VALUES (1, @p0, 'Ana', 2)", Emp)
    End Sub

    ''' <summary>
    ''' Two months of 2024 for cost centre Emp. "1.500,5" uses the dot for thousands and the comma
    ''' for decimals, so it reads back as 1500.5.
    ''' </summary>
    Private Function Metas() As DataTable
        Dim dt As New DataTable
        For Each c As String In {"CodAnho", "CodCentro", "Mes", "DesMEs", "VERDE", "AMARILLO", "ROJO"}
            dt.Columns.Add(c)
        Next
        dt.Rows.Add("2024", CStr(Emp), "1", "Enero", "1.500,5", "1.000", "500")
        dt.Rows.Add("2024", CStr(Emp), "2", "Febrero", "2.000", "1.000", "500")
        Return dt
    End Function

    ''' <summary>
    ''' Takes code and description in pairs, one row per pair. An odd number of arguments would make
    ''' the last pair read past the end of the array.
    ''' </summary>
    Private Function Columnas(ParamArray codigoYDescripcion() As String) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Codigo")
        dt.Columns.Add("Descripcion")
        For i As Integer = 0 To codigoYDescripcion.Length - 1 Step 2
            dt.Rows.Add(codigoYDescripcion(i), codigoYDescripcion(i + 1))
        Next
        Return dt
    End Function

    <Fact>
    Public Sub InsertaLeeYEliminaMetasConAuditoria()
        Dim m As New MetasProgramasBI
        ' A successful Insertar returns 1.
        Assert.Equal(1L, m.Insertar(Metas(), CStr(Emp), 1, Emp))
        Dim filas As DataTable = m.DsRecorrerDescripcion(2024, Emp, "").Tables(0)
        Assert.Equal(2, filas.Rows.Count)
        Assert.Equal(1500.5D, CDec(filas.Select("MES = 1")(0)("VERDE")))
        Dim cambio As DataTable = Metas()
        cambio.Rows(0)("VERDE") = "1.800"
        ' A successful Modificar returns -1, and the changed threshold for month 1 is read back as
        ' 1800.
        Assert.Equal(-1L, m.Modificar(cambio, CStr(Emp), 1, Emp))
        Assert.Equal(1800D, CDec(m.DsRecorrerDescripcion(2024, Emp, "").Tables(0).Select("MES = 1")(0)("VERDE")))
        ' Eliminar gets the year as text along with the same rows. Afterwards the company has no
        ' goal rows left.
        Assert.True(m.Eliminar(Metas(), "2024", CStr(Emp), 1, Emp))
        Assert.Equal(0, m.DsRecorrerCodigo(Emp).Tables(0).Rows.Count)
        Assert.Equal("Supervisor", Ejecutar("SELECT MAX(NIVEL) FROM AUDITORIATABLAS WHERE EMPRESA = @p0 AND ELIMINAR = 1 AND USUARIO = 'Ana'", Emp))
        ' The insert, modify and delete calls leave exactly four audit rows for this company.
        Assert.Equal(4, CInt(Ejecutar("SELECT COUNT(*) FROM AUDITORIATABLAS WHERE EMPRESA = @p0", Emp)))
    End Sub

    <Fact>
    Public Sub ModificarGrabaLasMetasDeUnAnhoNuevo()
        Dim m As New MetasProgramasBI
        m.Insertar(Metas(), CStr(Emp), 1, Emp)
        Dim nuevo As DataTable = Metas()
        For Each fila As DataRow In nuevo.Rows
            fila("CodAnho") = "2025"
        Next
        ' Rows carrying a year that has no stored goals are added by Modificar, so the new year is
        ' created and 2024 keeps its two months.
        Assert.Equal(-1L, m.Modificar(nuevo, CStr(Emp), 1, Emp))
        Assert.Equal(2, m.DsRecorrerDescripcion(2025, Emp, "").Tables(0).Rows.Count)
        Assert.Equal(2, m.DsRecorrerDescripcion(2024, Emp, "").Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub GrabarColumnasActualizaLaColumnaExistente()
        Dim m As New MetasProgramasBI
        Assert.True(m.GrabarColumnas(CInt(Emp), 1, Emp, Columnas("101", "Papeleria")))
        ' Saving code 101 again with a new description must update the existing column, not add a
        ' second row.
        Assert.True(m.GrabarColumnas(CInt(Emp), 1, Emp, Columnas("101", "Papeleria y utiles")))
        Assert.Equal(1, CInt(Ejecutar("SELECT COUNT(*) FROM TIPOGASTODET WHERE CODEMPRESA = @p0", Emp)))
        Assert.Equal("Papeleria y utiles", CStr(Ejecutar("SELECT DESTIPOGASTODET FROM TIPOGASTODET WHERE CODEMPRESA = @p0", Emp)))
    End Sub

    <Fact>
    Public Sub GrabarColumnasDaUnCodigoDistintoACadaColumnaNueva()
        Assert.True(New MetasProgramasBI().GrabarColumnas(CInt(Emp), 1, Emp, Columnas("101", "Papeleria", "102", "Aseo")))
        ' Two new columns saved in one call must get different CODTIPOGASTODET values.
        Assert.Equal(2, CInt(Ejecutar("SELECT COUNT(DISTINCT CODTIPOGASTODET) FROM TIPOGASTODET WHERE CODEMPRESA = @p0", Emp)))
    End Sub

End Class
