Imports SentRevaluo

''' <summary>
''' Runs in the serialized database collection shared by all tests that write to the catalog.
''' </summary>
<Collection("SentBaseDatos")>
Public Class SentRevaluoTests

    Const Emp As Integer = 9050

    Public Sub New()
        Preparar()
        ' Rows are also removed by asset code, whatever company they were written under, so the
        ' check that asset 9052 gets no rows starts from zero.
        Ejecutar("DELETE FROM REVALUO WHERE CODEMPRESA = @p0 OR CODACTIVO IN (9050, 9051, 9052)", Emp)
        For Each t As String In {"ACTIVOFIJO", "SUCURSAL", "CENTROCOSTO", "VIDAUTIL"}
            Ejecutar("DELETE FROM " & t & " WHERE CODEMPRESA = @p0", Emp)
        Next
        ' The coefficient table has no company column, so the years 2023 and 2024 are cleared
        ' before the 2024 row is inserted.
        Ejecutar("DELETE FROM COHEFICIENTE_REVALUO WHERE AÑO IN (2023, 2024)")
        Ejecutar("INSERT INTO SUCURSAL(CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (@p0, @p0, '1', 'Central')", Emp)
        Ejecutar("INSERT INTO CENTROCOSTO(CODCENTRO, CODEMPRESA, NUMCENTRO, DESCENTRO) VALUES (@p0, @p0, '1', 'Planta')", Emp)
        Ejecutar("INSERT INTO VIDAUTIL(CODVIDAUTIL, CODEMPRESA, DESVIDAUTIL, CANTIDADANHO) VALUES (@p0, @p0, 'Rodados', 5)", Emp)
        ' Only 2024 gets a coefficient (1.1); 2023 has none.
        Ejecutar("INSERT INTO COHEFICIENTE_REVALUO(AÑO, COHEFICIENTE) VALUES (2024, 1.1)")
        For Each activo As Integer In {9050, 9051}
            ' Two identical assets, each costing 1000000, acquired in March 2023, with a current
            ' coefficient of 1.05 and a five-year useful life.
            Ejecutar("INSERT INTO ACTIVOFIJO(CODACTIVO, CODEMPRESA, CODSUCURSAL, CODCENTRO, CODVIDAUTIL, CODMONEDA, NUMACTIVO, DESACTIVO, FECADQUISICION, COSTO, COTIZACION1, COHEFIACTUAL, NODEPRECIAR) " &
                     "VALUES (@p0, @p1, @p1, @p1, @p1, 1, 'A', 'Camion', @p2, 1000000, 1, 1.05, 0)", activo, Emp, New Date(2023, 3, 15))
        Next
    End Sub

    <Fact>
    Public Sub SaldoInicialSeGrabaYSeElimina()
        Dim r As New Revaluo
        Assert.True(r.InsertarSaldoActivo(1, Emp, Emp, "01/01/2023", "31/12/2023", 1, 1, True, 9050, "1000000", "0", "0"))
        ' The opening balance takes its coefficient, 1.05, from the asset's COHEFIACTUAL.
        Assert.Equal(1.05D, CDec(Ejecutar("SELECT COHEFICIENTE FROM REVALUO WHERE CODACTIVO = 9050 AND ACCION = 1")))
        ' Modificar overwrites the revalued value, here 1100000.5, along with the depreciation
        ' amount.
        Assert.True(r.Modificar(1, Emp, Emp, "01/01/2023", "31/12/2023", 9050, 1100000.5D, 2500.25D))
        Assert.Equal(1100000.5D, CDec(Ejecutar("SELECT VALORREVALUO FROM REVALUO WHERE CODACTIVO = 9050")))
        Assert.True(r.Eliminar("9050", Emp))
        Assert.Equal(0, CInt(Ejecutar("SELECT COUNT(*) FROM REVALUO WHERE CODACTIVO = 9050")))
    End Sub

    <Fact>
    Public Sub RevaluoDelEjercicioAplicaCoeficienteYDepreciacion()
        ' Leaves 9051 as the company's only asset, so the yearly runs produce rows for that one
        ' asset.
        Ejecutar("DELETE FROM ACTIVOFIJO WHERE CODACTIVO = 9050")
        Dim r As New Revaluo
        Assert.True(r.Insertar_nuevo(1, Emp, Emp, "01/01/2023", "31/12/2023", 1, 1, True))
        ' In 2023 there is no coefficient, and the net value stays at the 1000000 cost.
        Assert.Equal(1000000D, CDec(Ejecutar("SELECT NETO FROM REVALUO WHERE CODACTIVO = 9051 AND YEAR(INICIO) = 2023")))
        Assert.True(r.Insertar_nuevo(1, Emp, Emp, "01/01/2024", "31/12/2024", 1, 1, True))
        ' The 2024 revalued value is 1000000 × 1.1 = 1100000.
        Assert.Equal(1100000D, CDec(Ejecutar("SELECT VALORREVALUO FROM REVALUO WHERE CODACTIVO = 9051 AND YEAR(INICIO) = 2024")))
        Assert.Equal(275000D, CDec(Ejecutar("SELECT CUOTADEPRE FROM REVALUO WHERE CODACTIVO = 9051 AND YEAR(INICIO) = 2024")))
        ' The depreciation share, 275000, is a quarter of 1100000, and the net value is 1100000 −
        ' 275000 = 825000.
        Assert.Equal(825000D, CDec(Ejecutar("SELECT NETO FROM REVALUO WHERE CODACTIVO = 9051 AND YEAR(INICIO) = 2024")))
    End Sub

    <Fact>
    Public Sub RevaluoDelEjercicioNoTocaLosActivosDeOtraEmpresa()
        Ejecutar("DELETE FROM ACTIVOFIJO WHERE CODACTIVO = 9052")
        ' An asset of company Emp + 1 with a residual value of 500. Neither yearly run for Emp may
        ' write a REVALUO row for it or change that value.
        Ejecutar("INSERT INTO ACTIVOFIJO(CODACTIVO, CODEMPRESA, CODMONEDA, NUMACTIVO, DESACTIVO, FECADQUISICION, COSTO, COTIZACION1, COHEFIACTUAL, NODEPRECIAR, VALORRESIDUAL) " &
                 "VALUES (9052, @p0, 1, 'B', 'Grua', @p1, 2000000, 1, 1, 0, 500)", Emp + 1, New Date(2023, 5, 2))
        Dim r As New Revaluo
        Assert.True(r.Insertar_nuevo(1, Emp, Emp, "01/01/2023", "31/12/2023", 1, 1, True))
        Assert.True(r.Insertar_nuevo(1, Emp, Emp, "01/01/2024", "31/12/2024", 1, 1, True))
        Assert.Equal(0, CInt(Ejecutar("SELECT COUNT(*) FROM REVALUO WHERE CODACTIVO = 9052")))
        Assert.Equal(500D, CDec(Ejecutar("SELECT VALORRESIDUAL FROM ACTIVOFIJO WHERE CODACTIVO = 9052")))
        ' The constructor clears ACTIVOFIJO only for Emp, so this test removes the other company's
        ' asset itself.
        Ejecutar("DELETE FROM ACTIVOFIJO WHERE CODACTIVO = 9052")
    End Sub

    <Fact>
    Public Sub RevaluoQueFallaEnUnActivoNoGrabaLosAnterioresConMensaje()
        ' El saldo de 9051 no trae cuota de depreciación: la corrida falla después de grabar 9050.
        Ejecutar("INSERT INTO REVALUO(CODREVALUO, CODACTIVO, CODEMPRESA, CODMONEDA, INICIO, FIN, RAVALUOANTERIOR, DEPRECIAACUMULADA, ACCION) VALUES (9051, 9051, @p0, 1, @p1, @p2, 1000000, 0, 1)", Emp, New Date(2023, 1, 1), New Date(2023, 12, 31))
        ' El mensaje del error se contesta solo.
        Dim cierre As New Windows.Forms.Timer With {.Interval = 300}
        ' Closes every open modal form. The loop runs backwards because closing a form removes it
        ' from OpenForms.
        AddHandler cierre.Tick, Sub()
                                    With Windows.Forms.Application.OpenForms
                                        For i As Integer = .Count - 1 To 0 Step -1
                                            If .Item(i).Modal Then .Item(i).Close()
                                        Next
                                    End With
                                End Sub
        ' The timer starts before the call because Insertar blocks while its message box is open.
        ' The modal loop keeps processing messages, so the Tick event still fires and closes the
        ' box.
        cierre.Start()
        Assert.False(New Revaluo().Insertar(1, Emp, Emp, "01/01/2024", "31/12/2024", 1, 1, True))
        ' Disposing the timer stops it, so it cannot close dialogs opened by later tests.
        cierre.Dispose()
        ' No 2024 rows remain, so the row already written for 9050 did not survive the failure on
        ' 9051.
        Assert.Equal(0, CInt(Ejecutar("SELECT COUNT(*) FROM REVALUO WHERE CODEMPRESA = @p0 AND YEAR(INICIO) = 2024", Emp)))
    End Sub

End Class
