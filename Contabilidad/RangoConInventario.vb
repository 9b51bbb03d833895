Namespace Contabilidad
''' <summary>
''' Libro inventario (CONINVENTARIO de la empresa), con o sin cabecera. cmdRango arma el libro
''' (TalnoTec.InfLibroConInventario) y lo muestra en VerInformes.
''' </summary>
Public Class RangoConInventario

    Private talnoTec As New TalnoTec.Informes
    Dim Direccion As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Direccion = EsquemaInformes()
    End Sub

    Private Sub RangoConInventario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Me.CheckBox3.Checked = True
    End Sub
    Private Sub cmdRango_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRango.Click
        MostrarInforme(Informe())
    End Sub
    Friend Function Informe() As DataSet
        Return talnoTec.InfLibroConInventario(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, TAMANO4, Me.CheckBox3.Checked)
    End Function
    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
End Namespace
