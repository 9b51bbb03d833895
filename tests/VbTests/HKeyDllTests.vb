Imports HKeyDll

' La llave HARDkey: aquí la atiende el sustituto de stubs/HardKey, que siempre contesta que no hay llave.
Public Class HKeyDllTests

    <Fact>
    Public Sub SinLlaveComprovarLlaveRechaza()
        Dim f As frmMensaje = New HardKeyNet().ComprovarLlave("n", "n", "00000", "00000")
        Assert.Equal(1, f.valor)
        Assert.Equal("No se encontró llave de seguridad HARDkey", f.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ValidaStringRechazaSinLlaveYOtroDesafio()
        ' La respuesta del sustituto trae el desafío de vuelta con el estado 00002 (no hay llave): se rechaza,
        ' para su propio desafío y para otro.
        Dim respuesta As String = New String(Chr(&HEB), 10) & " 00000000 00002 0000-0000" & Space(170)
        Assert.False(New HardKeyNet().ValidaString(respuesta, New String(Chr(1), 10)))
        Assert.False(New HardKeyNet().ValidaString(respuesta, New String(Chr(2), 10)))
    End Sub

End Class
