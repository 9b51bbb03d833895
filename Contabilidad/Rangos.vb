Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Namespace Contabilidad

''' <summary>
''' Lo que comparten los formularios de rango del menu de MDIContabilidad (libro mayor, libro
''' diario, control de asientos, libros y subdiarios de compras y ventas, libro inventario y
''' balances): el esquema de los informes, los combos de centro de costo y sucursal, el ejercicio
''' de la empresa, las monedas, las clases de cuenta y el visor donde se muestra el informe.
''' </summary>
Public Module Rangos

    ''' <summary>
    ''' Primeros digitos de NUMPLANCUENTA de cada clase de cuenta, como los comparan los informes de
    ''' TalnoTec (el mayor y los balances). Los estableceria OrdenCuentas, cuyo codigo no esta: valen
    ''' los del plan de cuentas (1 Activo, 2 Pasivo, 3 Patrimonio y Resultados, 4 Ingresos, 5 Egresos).
    ''' </summary>
    Public ACTIVO As String = "1"
    Public PASIVO As String = "2"
    Public PATRIMONIO As String = "3"
    Public RESULTADOS As String = "3"
    Public INGRESOS As String = "4"
    Public EGRESOS As String = "5"
    Public FUTURO1 As String = "0"
    Public FUTURO2 As String = "0"

    ''' <summary>
    ''' Ruta de DsBalance.xsd: la carpeta del programa (sin "\bin" al final, si lo tiene) y el nombre
    ''' del esquema, como la arma el libro de ventas.
    ''' </summary>
    Public Function EsquemaInformes() As String
        Dim sentSistema As New Funcion.Sistema
        Dim Direccion As String = sentSistema.AppPath(False)
        Try
            If Direccion.Substring(Direccion.Length - 3, 3) = "bin" Then
                Direccion = Direccion.Substring(0, Direccion.Length - 4)
            End If
        Catch ex As Exception

        End Try
        Return Direccion & "\DsBalance.xsd"
    End Function

    ''' <summary>
    ''' Centros de costo de la empresa mas "-- TODOS --" (codigo 0, sin filtro), elegido en los dos
    ''' combos. Cada combo tiene su copia de los datos para que no se muevan juntos.
    ''' </summary>
    Public Sub CargarCentroDeCostos(ByVal ComboDesde As ComboBox, ByVal ComboHasta As ComboBox)
        Dim sentCentroCostos As New SentCentroCostos.CentroCostos
        Dim ds As DataSet = sentCentroCostos.ComBoCentroDeCostos(EmpCodigo)
        Dim dr As DataRow = ds.Tables("Table").NewRow
        dr("DESCENTRO") = "-- TODOS --"
        dr("CODCENTRO") = "0"
        ds.Tables("Table").Rows.Add(dr)
        Enlazar(ComboDesde, ds, "DESCENTRO", "CODCENTRO")
        Enlazar(ComboHasta, ds.Copy, "DESCENTRO", "CODCENTRO")
    End Sub

    ''' <summary>Sucursales de la empresa mas "-- TODOS --" (codigo 0), como los centros de costo.</summary>
    Public Sub CargarSucursal(ByVal ComboDesde As ComboBox, ByVal ComboHasta As ComboBox)
        Dim sentSucursal As New SentSucursal.Sucursal
        Dim ds As DataSet = sentSucursal.ComBoSucursal(EmpCodigo)
        Dim dr As DataRow = ds.Tables("Table").NewRow
        dr("DESSUCURSAL") = "-- TODOS --"
        dr("CODSUCURSAL") = "0"
        ds.Tables("Table").Rows.Add(dr)
        Enlazar(ComboDesde, ds, "DESSUCURSAL", "CODSUCURSAL")
        Enlazar(ComboHasta, ds.Copy, "DESSUCURSAL", "CODSUCURSAL")
    End Sub

    Private Sub Enlazar(ByVal Combo As ComboBox, ByVal ds As DataSet, ByVal descripcion As String, ByVal codigo As String)
        Combo.DataSource = ds.Tables("Table")
        Combo.DisplayMember = descripcion
        Combo.ValueMember = codigo
        Combo.SelectedIndex = Combo.Items.Count - 1
    End Sub

    ''' <summary>Codigo (CODMONEDA) de la moneda de numero MONEDA1 o MONEDA2; 0 si no existe.</summary>
    Public Function CodigoMoneda(ByVal NumeroMoneda As String) As Integer
        Return CInt(Val(funcion.Descripcion_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", NumeroMoneda, EmpCodigo)))
    End Function

    ''' <summary>
    ''' Inicio y fin del ejercicio de la empresa (CONPARAMETRO), en dd/MM/yyyy. Sin parametros de la
    ''' empresa, el año de la fecha dada.
    ''' </summary>
    Public Sub Ejercicio(ByVal Fecha As String, ByRef Inicio As String, ByRef Fin As String)
        Dim ser As New BD.ABD
        Dim cnn As SqlConnection = ser.Abrir()
        Dim cmd As New SqlCommand("SELECT INICIO, FIN FROM CONPARAMETRO WHERE CODEMPRESA = @empresa", cnn)
        cmd.Parameters.AddWithValue("@empresa", EmpCodigo)
        Dim dr As SqlDataReader = cmd.ExecuteReader()
        Try
            If dr.Read() AndAlso Not IsDBNull(dr("INICIO")) AndAlso Not IsDBNull(dr("FIN")) Then
                Inicio = Format(CDate(dr("INICIO")), "dd/MM/yyyy")
                Fin = Format(CDate(dr("FIN")), "dd/MM/yyyy")
            Else
                Inicio = "01/01/" & CDate(Fecha).Year
                Fin = "31/12/" & CDate(Fecha).Year
            End If
        Finally
            dr.Close()
            ser.Cerrar(cnn)
        End Try
    End Sub

    ''' <summary>
    ''' True cuando las dos fechas son correctas; si no, avisa y deja el foco en la que falla.
    ''' </summary>
    Public Function FechasCorrectas(ByVal Fecha1 As Control, ByVal Fecha2 As Control) As Boolean
        For Each campo As Control In New Control() {Fecha1, Fecha2}
            If Not IsDate(campo.Text) Then
                Mensaje("No ha ingresado una fecha correcta")
                campo.Focus()
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Muestra en un visor nuevo (maximizado) el informe Crystal con los datos del DataSet que arma
    ''' TalnoTec (tablas Cabecera y Detalle).
    ''' </summary>
    Public Sub MostrarInforme(ByVal datos As DataSet)
        Dim Ver As VerInformes, reporte As ReportDocument
        Ver = New VerInformes
        reporte = New ReportDocument
        reporte.SetDataSource(datos)
        Ver.MyCrystalReportViewer1.DisplayGroupTree = False
        Ver.MyCrystalReportViewer1.ReportSource = reporte
        Ver.WindowState = FormWindowState.Maximized
        Ver.Show()
    End Sub

End Module

End Namespace
