''' <summary>
''' Datos del programa en ejecucion.
''' </summary>
Partial Public Class Sistema

    ''' <summary>
    ''' Carpeta del programa, sin separador final (con el separador si conBarra es True).
    ''' </summary>
    Public Function AppPath(ByVal conBarra As Boolean) As String
        Dim carpeta As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar)
        If conBarra Then carpeta &= IO.Path.DirectorySeparatorChar
        Return carpeta
    End Function

End Class
