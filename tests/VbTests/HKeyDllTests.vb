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
    Public Sub EncriptaYDesencriptaDejanUnPaqueteDe200Bytes()
        ' Los dos sentidos del protocolo con la llave: cada uno toma los 200 primeros caracteres
        ' (paquete y relleno) y deja 200 caracteres de un byte cada uno (Chr/Asc de ida y vuelta).
        Dim h As New HardKeyNet
        Dim plano As String = New String(Chr(1), 10) & " 00000000 12345 67890 0000 00 0" & Space(200)
        Dim paquete As String = plano
        h.EncriptaString(paquete, "ClaveDePrueba16c")
        Assert.Equal(200, paquete.Length)
        Assert.NotEqual(plano.Substring(0, 200), paquete)
        Dim leido As String = paquete
        h.DesencriptaString(leido, "ClaveDePrueba16c")
        Assert.Equal(200, leido.Length)
        For Each c As Char In paquete & leido
            Assert.Equal(c, Chr(Asc(c)))
        Next
    End Sub

    <Fact>
    Public Sub ValidaStringRechazaOtroDesafio()
        ' Chr(&HEB) es el byte que sBox2 convierte en Chr(1), el desafío que manda InitBuffer.
        Dim respuesta As String = New String(Chr(&HEB), 10) & " 00000000 00000 0000-0000" & Space(170)
        Assert.True(New HardKeyNet().ValidaString(respuesta, New String(Chr(1), 10)))
        Assert.False(New HardKeyNet().ValidaString(respuesta, New String(Chr(2), 10)))
    End Sub

End Class
