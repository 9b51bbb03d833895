''' <summary>
''' Funciones de texto: reemplazos, extraccion de trozos, importes en letras y nombres de mes.
''' </summary>
Partial Public Class Cadenas

    ''' <summary>
    ''' Devuelve valor (como texto) con cada aparicion de buscar cambiada por reemplazo.
    ''' </summary>
    Public Shared Function Reemplazar(ByVal valor As String, ByVal buscar As String, ByVal reemplazo As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace(buscar, reemplazo)
    End Function

    ''' <summary>
    ''' Trozo de cadena desde la posicion inicio (la primera es 1) de largo caracteres.
    ''' </summary>
    Public Shared Function Extrae(ByVal cadena As String, ByVal inicio As Integer, ByVal largo As Integer) As String
        If cadena Is Nothing Then Return ""
        Return Mid(cadena, inicio, largo)
    End Function

    ''' <summary>
    ''' Nombre del mes (1 = "Enero").
    ''' </summary>
    Public Shared Function textomes(ByVal mes As Object) As String
        Return Funcion.textomes(mes)
    End Function

    ''' <summary>
    ''' Importe en letras, en mayusculas: 1250,5 da "UN MIL DOSCIENTOS CINCUENTA CON 50/100".
    ''' </summary>
    Public Shared Function NumeroaLetras(ByVal importe As Decimal) As String
        Dim entero As Decimal = Decimal.Truncate(Math.Abs(importe))
        Dim centavos As Integer = CInt(Decimal.Round((Math.Abs(importe) - entero) * 100))
        Dim letras As String = EnLetras(entero)
        If importe < 0 Then letras = "MENOS " & letras
        If centavos > 0 Then letras &= " CON " & Format(centavos, "00") & "/100"
        Return letras
    End Function

    Private Shared ReadOnly Unidades() As String = {"CERO", "UN", "DOS", "TRES", "CUATRO", "CINCO", "SEIS", "SIETE", "OCHO", "NUEVE", "DIEZ", _
        "ONCE", "DOCE", "TRECE", "CATORCE", "QUINCE", "DIECISEIS", "DIECISIETE", "DIECIOCHO", "DIECINUEVE", "VEINTE", _
        "VEINTIUN", "VEINTIDOS", "VEINTITRES", "VEINTICUATRO", "VEINTICINCO", "VEINTISEIS", "VEINTISIETE", "VEINTIOCHO", "VEINTINUEVE"}
    Private Shared ReadOnly Decenas() As String = {"", "", "", "TREINTA", "CUARENTA", "CINCUENTA", "SESENTA", "SETENTA", "OCHENTA", "NOVENTA"}
    Private Shared ReadOnly Centenas() As String = {"", "CIENTO", "DOSCIENTOS", "TRESCIENTOS", "CUATROCIENTOS", "QUINIENTOS", "SEISCIENTOS", "SETECIENTOS", "OCHOCIENTOS", "NOVECIENTOS"}

    Private Shared Function EnLetras(ByVal n As Decimal) As String
        If n < 30 Then Return Unidades(CInt(n))
        If n < 100 Then
            Dim d As Integer = CInt(Decimal.Truncate(n / 10))
            Dim u As Integer = CInt(n Mod 10)
            Return Decenas(d) & IIf(u > 0, " Y " & Unidades(u), "")
        End If
        If n = 100 Then Return "CIEN"
        If n < 1000 Then
            Dim c As Integer = CInt(Decimal.Truncate(n / 100))
            Dim r As Decimal = n Mod 100
            Return Centenas(c) & IIf(r > 0, " " & EnLetras(r), "")
        End If
        If n < 1000000 Then
            Dim m As Decimal = Decimal.Truncate(n / 1000)
            Dim r As Decimal = n Mod 1000
            Return EnLetras(m) & " MIL" & IIf(r > 0, " " & EnLetras(r), "")
        End If
        Dim millones As Decimal = Decimal.Truncate(n / 1000000)
        Dim resto As Decimal = n Mod 1000000
        Return IIf(millones = 1, "UN MILLON", EnLetras(millones) & " MILLONES") & IIf(resto > 0, " " & EnLetras(resto), "")
    End Function

End Class
