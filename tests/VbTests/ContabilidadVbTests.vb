Imports Contabilidad

''' <summary>
''' Pruebas de la parte Visual Basic de 020_Contabilidad: metas de recaudacion (ClaseMeta), plan de
''' cuentas (PlanesCuenta y el de PlanCuentas2), el buscador general (MdBuscador) y las condiciones
''' del formulario de revaluo.
''' </summary>
<Collection("SentBaseDatos")>
Public Class ContabilidadVbTests

    Const Empresa As Long = 9020

    <Fact>
    Public Sub ClaseMetaGrabaLasMetasDelAnhoConLaComaDecimal()
        Preparar()
        Ejecutar("DELETE FROM METARECAUDACION_BI WHERE CODANHO = 2090")
        Dim detalles As New DataTable
        For Each columna As String In New String() {"CodAnho", "Mes", "DesMes", "VERDE", "AMARILLO", "ROJO"}
            detalles.Columns.Add(columna)
        Next
        detalles.Rows.Add("2090", "3", "MARZO", "1.234.567,50", "1.000,00", "500")
        Dim metas As New ClaseMeta
        Assert.Equal(1L, metas.Insertar(detalles, "0", 1, Empresa))
        Dim fila As DataRow = metas.DsRecorrerDetalle(2090, CInt(Empresa)).Rows(0)
        Assert.Equal(1234567.5D, CDec(fila("VERDE")))
        Assert.Equal(500D, CDec(fila("ROJO")))
        Assert.True(metas.Eliminar(detalles, "2090", 1, Empresa))
    End Sub

    <Fact>
    Public Sub PlanesCuentaInsertaLeeYElimina()
        Preparar()
        Ejecutar("DELETE FROM PLANCUENTAS WHERE CODEMPRESA = @p0", Empresa)
        Dim plan As New PlanesCuenta
        Dim codigo As Long = plan.Insertar(1, 1, 10101, CInt(Empresa), "Caja", 1, 1, 3, 0)
        Assert.True(codigo > 0)
        Dim fila As DataRow = plan.DsRecorrerDescripcion(codigo, Empresa).Tables(0).Rows(0)
        Assert.Equal("10101", CStr(fila("NUMPLANCUENTA")).Trim)
        Assert.Equal("Caja", CStr(fila("DESPLANCUENTA")).Trim)
        Assert.True(plan.Eliminar(CStr(codigo)))
        Assert.Equal(0, plan.DsRecorrerCodigo(Empresa).Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub PlanCuentasGrabaLaCuentaConSusEnlaces()
        Preparar()
        Ejecutar("DELETE FROM PLANCUENTAS WHERE CODEMPRESA = @p0", Empresa)
        Dim plan As New SentPlanCuentas.PlanCuentas
        Dim detalle As New DataTable("dtDetalle")
        detalle.Columns.Add("CODPLANCUENTA", GetType(Long))
        Assert.True(plan.Insertar2("10102", "Banco", "3", 0, 1, 1, Empresa, detalle))
        Dim banco As Long = CLng(plan.DsRecorrerCodigo(Empresa).Rows(0)("CODPLANCUENTA"))
        detalle.Rows.Add(banco)
        Assert.True(plan.Insertar2("1010201", "Banco Uno", "4", 1, 1, 1, Empresa, detalle))
        Dim cuenta As Long = CLng(plan.DsRecorrerCodigo(Empresa).Rows(1)("CODPLANCUENTA"))
        Assert.Equal("Banco", CStr(plan.DsRecorrerDetalle(cuenta, "").Rows(0)("DESPLANCUENTA")))
        Assert.True(plan.Eliminar2(cuenta, "1010201", "Banco Uno", "4", 1, 1, 1, Empresa))
        Assert.Equal(0L, CLng(Ejecutar("SELECT COUNT(*) FROM PLANCUENTASDETALLE WHERE CODPLANCUENTASANITARIOS = @p0", cuenta)))
        Assert.False(plan.Eliminar2(cuenta, "1010201", "Banco Uno", "4", 1, 1, 1, Empresa))
    End Sub

    <Fact>
    Public Sub BuscadorFiltraPorLaEmpresaYOrdenaPorNumero()
        Dim sql As String = MdBuscador.ArmarConsulta("PLANCUENTAS", "DESPLANCUENTA", "CODPLANCUENTA", "RTRIM(NUMPLANCUENTA)", "", 7, _
                                                     "RTRIM(NIVELCUENTA)", "Nivel", "", "")
        Assert.Equal("SELECT CODPLANCUENTA AS CODIGO, RTRIM(NUMPLANCUENTA) AS NUMERO, DESPLANCUENTA AS DESCRIPCION, RTRIM(NIVELCUENTA) AS [Nivel] " & _
                     "FROM PLANCUENTAS WHERE CODEMPRESA =  7 ORDER BY 2", sql)
    End Sub

    <Fact>
    Public Sub BuscadorDejaComoComentarioLoQueSigueAUnaTablaConGuiones()
        Dim sql As String = MdBuscador.ArmarConsulta("PLANCUENTAS PL INNER JOIN ACTIVOFIJO AF ON AF.CUENTAACTIVO = PL.CODPLANCUENTA ---", _
                                                     "RTRIM(PL.DESPLANCUENTA)", "DISTINCT PL.CODPLANCUENTA", "PL.NUMPLANCUENTA", "", 7)
        Dim partes() As String = sql.Split(New String() {"---"}, StringSplitOptions.None)
        Assert.Equal(2, partes.Length)
        Assert.Contains("WHERE CODEMPRESA", partes(1))
        Assert.DoesNotContain(vbLf, sql)
    End Sub

    <Fact>
    Public Sub BuscadorSinEleccionDejaClaveCero()
        Dim elegido As New Parametros
        elegido.CodBuscar = "15"
        elegido.NumBuscar = " 101 "
        elegido.DesBuscar = "Caja"
        MdBuscador.Asignar(True, elegido)
        Assert.Equal("101", MdBuscador.Campo_numero_tablas)
        MdBuscador.Asignar(False, elegido)
        Assert.Equal("0", MdBuscador.Campo_clave_tablas)
        Assert.Equal("", MdBuscador.Campo_descripcion_tablas)
    End Sub

    <Fact>
    Public Sub ModulosValidaElSistemaEscritoSinTomarloComoSql()
        Preparar()
        Ejecutar("DELETE FROM SISTEMAS WHERE CODEMPRESA = @p0", Empresa)
        Ejecutar("INSERT INTO SISTEMAS (CODSISTEMAS, CODEMPRESA, NUMSISTEMAS, DESSISTEMAS) VALUES (902001, @p0, '7', 'Contabilidad')", Empresa)
        Principal.EmpCodigo = Empresa
        Dim validar = GetType(Modulos).GetMethod("TextBox3_Validated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using frm As New Modulos
            frm.TextBox3.Text = "7"
            validar.Invoke(frm, {Nothing, EventArgs.Empty})
            Assert.Equal("Contabilidad", frm.Label3.Text)
            frm.TextBox3.Text = "x' OR '1'='1"
            validar.Invoke(frm, {Nothing, EventArgs.Empty})
            Assert.Equal("", frm.Label3.Text)
            Assert.False(frm.cmdGrabar.Enabled)
        End Using
        Ejecutar("DELETE FROM SISTEMAS WHERE CODEMPRESA = @p0", Empresa)
    End Sub

    <Fact>
    Public Sub RevaluoArmaLasCondicionesDeLosRangos()
        Using frm As New RangoRevaluo2
            frm.Limpiar()
            frm.TxtConta1.SetText("10101001")
            frm.TextBox4.Text = "C9"
            frm.TextBox15.Text = "D'1"
            frm.ArmarCondicion()
            Dim campo = GetType(RangoRevaluo2).GetField("condiciones", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim bien = GetType(RangoRevaluo2).GetField("condicionBien", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Assert.Equal(" PC.NUMPLANCUENTA >= '10101001'  ", CStr(bien.GetValue(frm)))
            Assert.Equal(" AND CAT.NUMCATEGORIAACTIVO <= 'C9'  AND D.NUMDEPARTAMENTO >= 'D''1' ", CStr(campo.GetValue(frm)))
        End Using
    End Sub

End Class
