''' <summary>
''' Libro de ventas multicuenta. Los informes de TalnoTec solo lo crean (ningún miembro se llama).
''' </summary>
Public Class LibroVentasMC

End Class
