Imports System.Threading, System.Windows.Forms
Public Class HardKeyNet
    ''' <summary>
    ''' buffer is the request and reply string that every exchange builds and overwrites. l receives
    ''' both the InitBuffer loop counter and the HARDkey result.
    ''' </summary>
    Dim buffer As String, l As Long
    Dim relleno As String
    Dim random As String
    Dim hkestado As String
    Dim lote As String
    Dim estado As String
    ''' <summary>
    ''' conexion holds the eight-character connection number taken from IConexion's reply, or
    ''' "00000000" when that reply failed validation. LMemoria and FConexion send it back in their
    ''' requests.
    ''' </summary>
    Dim conexion As String
    Dim m_recibo As String, m_campos As String, m_envio As String
    Dim valor As Int32
    ''' <summary>
    ''' Resets buffer to ten Chr(1) characters, the prefix each reply must echo back. It also sets
    ''' relleno to 200 spaces, so a request always reaches the 200 characters the cipher reads.
    ''' </summary>
    Private Sub InitBuffer()
        Randomize()
        relleno = Space(200)
        buffer = ""
        For l = 1 To 10
            buffer = buffer & Chr(1)
        Next
    End Sub
    ''' <summary>
    ''' Sends two requests. The first is fixed and its reply is never checked. The second carries
    ''' both keys, and its reply decides conexion.
    ''' </summary>
    Private Sub IConexion(ByVal Clave1 As String, ByVal Clave2 As String)
        InitBuffer()
        buffer = buffer & " 00000000 00000 00000 0009 00001 00000 00000 00000 00000 00000 00000 00000"
        buffer = buffer & relleno
        EncriptaString(buffer, password)
        l = HARDkey(buffer)
        InitBuffer()
        random = buffer
        buffer = buffer + " 00000000 " + Clave1 + " " + Clave2 + " 0000 00 0"
        buffer = buffer + relleno
        EncriptaString(buffer, password)
        l = HARDkey(buffer)
        DesencriptaString(buffer, password)
        m_envio = Mid(buffer, 12)
        ' Reply layout: prefix at 1-10, space, connection at 12-19, space, status at 21-25, space,
        ' lote at 27-30, then "-" at 31. m_recibo starts at position 12, so Substring(15, 4) reads
        ' positions 27 to 30.
        If ValidaString(buffer, random) Then
            m_recibo = Mid(buffer, 12)
            conexion = Mid(buffer, 12, 8)
            lote = m_recibo.Substring(15, 4)
        Else
            m_recibo = Mid(buffer, 12)
            conexion = "00000000"
        End If
    End Sub
    ''' <summary>
    ''' Encrypts only the first 200 characters and replaces buffer with them, so a longer input
    ''' loses its tail. Each byte is XORed with the previous output byte (0 for the first), passed
    ''' through 16 rounds keyed by one password character each, then XORed with sBox1 of its
    ''' position. password needs at least 16 characters and buffer at least 200, or Asc of an empty
    ''' Mid result raises an error.
    ''' </summary>
    Public Sub EncriptaString(ByRef buffer As String, ByVal password As String)
        Dim elemento As Int32
        Dim icrypt As Int32
        Dim Igual As Int32
        Dim xorchar As Int32
        Dim InBuff As Int32
        Dim cbuff As String
        cbuff = ""
        elemento = 0
        icrypt = 0
        For InBuff = 0 To 199
            ' Convert character positions to Ascii values.
            elemento = Asc(Mid(buffer, InBuff + 1, 1))
            ' Asc can return a negative code; adding 256 brings it into 0..255 before it indexes
            ' an S-box.
            If elemento < 0 Then elemento = elemento + 256
            elemento = elemento Xor sBox1(icrypt)
            ' Process 16 time
            For Igual = 0 To 15
                xorchar = Asc(Mid(password, Igual + 1, 1))
                ' Odd rounds mix through sBox2 and even rounds through sBox1, so the order of the
                ' 16 password characters matters.
                If Igual Mod 2 = 1 Then
                    ' Use sBox1 for odd bytes
                    elemento = elemento Xor sBox1(sBox2(xorchar))
                    elemento = sBox2(elemento)

                Else
                    ' Use sBox2 for even bytes
                    elemento = elemento Xor sBox2(sBox1(xorchar))
                    elemento = sBox1(elemento)
                End If
            Next Igual
            elemento = elemento Xor sBox1(InBuff)
            ' Chaining: the next byte is mixed with this output byte, so changing one input
            ' character changes every following output character.
            icrypt = elemento
            cbuff = cbuff & Chr(elemento)
        Next InBuff
        buffer = cbuff
    End Sub
    ''' <summary>
    ''' Runs the same rounds as EncriptaString over 200 characters. The only difference is the chain
    ''' value: here it is the incoming character, not the produced one.
    ''' </summary>
    Public Sub DesencriptaString(ByRef buffer As String, ByVal password As String)
        Dim elemento As Int32
        Dim icrypt As Int32
        Dim Igual As Int32
        Dim xorchar As Int32
        Dim InBuff As Int32
        Dim cbuff As String
        cbuff = ""
        elemento = 0
        icrypt = 0
        For InBuff = 0 To 199
            ' Convert character positions to Ascii values.
            elemento = Asc(Mid(buffer, InBuff + 1, 1))
            If elemento < 0 Then elemento = elemento + 256
            elemento = elemento Xor sBox1(icrypt)
            ' Process 16 time
            For Igual = 0 To 15
                xorchar = Asc(Mid(password, Igual + 1, 1))
                If Igual Mod 2 = 1 Then
                    ' Use sBox1 for odd bytes
                    elemento = elemento Xor sBox1(sBox2(xorchar))
                    elemento = sBox2(elemento)

                Else
                    ' Use sBox2 for even bytes
                    elemento = elemento Xor sBox2(sBox1(xorchar))
                    elemento = sBox1(elemento)
                End If
            Next Igual

            elemento = elemento Xor sBox1(InBuff)
            icrypt = Asc(Mid(buffer, InBuff + 1, 1))
            cbuff = cbuff & Chr(elemento)
        Next InBuff
        buffer = cbuff
    End Sub

    ''' <summary>
    ''' buffer is passed ByVal, so the sBox2 mapping of the first ten characters stays local.
    ''' Returns True only when the mapped characters equal random, positions 11, 20 and 26 are
    ''' spaces, position 31 is "-", and Val of positions 21 to 25 is 0.
    ''' </summary>
    Public Function ValidaString(ByVal buffer As String, ByVal random As String) As Boolean
        Dim i As Int32
        For i = 1 To 10
            Mid(buffer, i, 1) = Chr(sBox2(Asc(Mid(buffer, i, 1))))
        Next i
        Dim ok As Boolean = True
        For i = 1 To 10
            If Mid(buffer, i, 1) <> Mid(random, i, 1) Then
                ok = False
            End If
        Next i
        If Mid(buffer, 11, 1) <> " " Then ok = False
        If Mid(buffer, 20, 1) <> " " Then ok = False
        If Mid(buffer, 26, 1) <> " " Then ok = False
        If Mid(buffer, 31, 1) <> "-" Then ok = False
        ' Any nonzero status, such as "00002", fails validation, yet the message below is still
        ' set from it.
        If Val(Mid(buffer, 21, 5)) <> 0 Then ok = False
        Dim estado As String = Mid(buffer, 21, 5)
        ' hkestado is written even when ok is False. A status not in this list leaves the earlier
        ' message in place.
        If estado = "00000" Then hkestado = "HARDkey correcto!!"
        If estado = "00002" Then hkestado = "No se encontró llave de seguridad HARDkey"
        If estado = "00004" Then hkestado = "Formato de cadena o parámetro incorrecto de llave HARDkey"
        If estado = "00010" Then hkestado = "Número de conexión HARDkey no válida"
        If estado = "00011" Then hkestado = "Se superó límite de usuarios permitidos"
        If estado = "00012" Then hkestado = "El módulo yá en uso por la aplicación"
        If estado = "00013" Then hkestado = "Módulo no levantado por la aplicación"
        If estado = "00020" Then hkestado = "No hay drivers HARDkey instalados"
        If estado = "00021" Then hkestado = "Versión de drivers obsoleta de llaves HARDkey"
        If estado = "00022" Then hkestado = "No hay drivers SuperPro instalados"
        Return ok
    End Function
    ''' <summary>
    ''' Sends conexion from IConexion with both keys, so it must run after IConexion. The reply goes
    ''' to m_recibo, and m_campos gets a column caption or a not-found text.
    ''' </summary>
    Private Sub LMemoria(ByVal Clave1 As String, ByVal Clave2 As String)
        InitBuffer()
        random = buffer
        buffer = buffer + " " + conexion + " " + Clave1 + " " + Clave2 + " 0005 00044 00064"
        buffer = buffer + relleno
        m_envio = Mid(buffer, 12)
        EncriptaString(buffer, password)
        l = HARDkey(buffer)
        DesencriptaString(buffer, password)
        m_recibo = Mid(buffer, 12)
        If ValidaString(buffer, random) Then
            m_campos = "conexión  estado lote-serie               64 bytes de memoria leidos de la llave. "
        Else
            m_campos = "No se encontro protector"
        End If
    End Sub
    ''' <summary>
    ''' Sends a request carrying only conexion. Its validation can overwrite hkestado, which is why
    ''' ComprovarLlave reads the status before calling this.
    ''' </summary>
    Private Sub FConexion()
        InitBuffer()
        random = buffer
        buffer = buffer + " " + conexion + " 00000 00000 0002 00"
        buffer = buffer + relleno
        m_envio = Mid(buffer, 12)
        EncriptaString(buffer, password)
        l = HARDkey(buffer)
        DesencriptaString(buffer, password)
        m_recibo = Mid(buffer, 12)
        If ValidaString(buffer, random) Then
            m_campos = "conexión  estado  lote-serie   LiGlo"
        Else
            m_campos = "No se encontró protector"
        End If
    End Sub
    ''' <summary>
    ''' Runs IConexion, LMemoria and FConexion in that order and returns a frmMensaje whose Text is
    ''' the status message. valor is 0 for the correct-key message and 1 for each listed error; any
    ''' other message leaves valor unchanged.
    ''' </summary>
    Public Function ComprovarLlave(ByVal Lote_De_La_Llave As String, ByVal Serie As String, ByVal Clave1 As String, ByVal Clave2 As String)
        Dim f As New frmMensaje
        If Lote_De_La_Llave.ToLower = "n" Then Lote_De_La_Llave = "205a"
        If Serie.ToLower = "n" Then Serie = "19188"
        Serie = ""
        IConexion(Clave1, Clave2)
        LMemoria(Clave1, Clave2)
        ' Captured here because FConexion's ValidaString call may replace hkestado.
        Dim strHardKey As String = hkestado
        FConexion()

        f.Text = strHardKey
        If strHardKey = "HARDkey correcto!!" Then f.valor = 0

        If strHardKey = "No se encontró llave de seguridad HARDkey" Then f.valor = 1

        If strHardKey = "Formato de cadena o parámetro incorrecto de llave HARDkey" Then f.valor = 1

        If strHardKey = "Número de conexión HARDkey no válida" Then f.valor = 1

        If strHardKey = "Se superó límite de usuarios permitidos" Then f.valor = 1

        If strHardKey = "El módulo yá en uso por la aplicación" Then f.valor = 1

        If strHardKey = "Módulo no levantado por la aplicación" Then f.valor = 1

        If strHardKey = "No hay drivers HARDkey instalados" Then f.valor = 1

        If strHardKey = "Versión de drivers obsoleta de llaves HARDkey" Then f.valor = 1

        If strHardKey = "No hay drivers SuperPro instalados" Then f.valor = 1

        Return f

    End Function
End Class
