Namespace Contabilidad

''' <summary>
''' Resultado de los formularios de busqueda (BuscarCodigo, Buscar): el codigo elegido, con su
''' numero y su descripcion.
''' </summary>
Public Structure Parametros
    Public CodBuscar As String
    Public NumBuscar As String
    Public DesBuscar As String
End Structure

End Namespace
