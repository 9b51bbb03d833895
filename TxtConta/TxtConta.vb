Namespace TxtConta

    ''' <summary>
    ''' Caja de texto para una cuenta contable. Mask dice la forma del numero: "#" es un digito y
    ''' "&amp;" el punto que separa los niveles, asi "#&amp;##&amp;##&amp;##&amp;###" muestra la cuenta 10101001
    ''' como "1.01.01.001" y vacia como "x.xx.xx.xx.xxx". Cuenta guarda solo los digitos ("0" si no
    ''' hay ninguno) y NivelCuenta el nivel que alcanzan: un nivel por cada grupo de la mascara.
    ''' </summary>
    Public Class TxtConta
        Inherits TextBox

        Private _mask As String = "#&##&##&##&###"
        Private _cuenta As String = "0"
        Private _nivel As Long = 0
        Private _reset As Boolean = False
        Private escribiendo As Boolean = False

        ''' <summary>Forma de la cuenta. Asignarla (aun la misma) deja la caja vacia.</summary>
        Public Property Mask() As String
            Get
                Return _mask
            End Get
            Set(ByVal value As String)
                _mask = value
                Limpiar()
            End Set
        End Property

        ''' <summary>Digitos de la cuenta sin puntos; "0" cuando no hay ninguno.</summary>
        Public Property Cuenta() As String
            Get
                Return _cuenta
            End Get
            Set(ByVal value As String)
                _cuenta = SoloDigitos(value)
                _nivel = Nivel(_cuenta)
            End Set
        End Property

        ''' <summary>Nivel de la cuenta: cuantos grupos de la mascara cubren sus digitos.</summary>
        Public Property NivelCuenta() As Long
            Get
                Return _nivel
            End Get
            Set(ByVal value As Long)
                _nivel = value
            End Set
        End Property

        ''' <summary>Con True deja la caja vacia (la mascara a la vista y Cuenta "0").</summary>
        Public Property Reset() As Boolean
            Get
                Return _reset
            End Get
            Set(ByVal value As Boolean)
                _reset = value
                If value Then Limpiar()
            End Set
        End Property

        ''' <summary>Muestra la cuenta dada (con o sin puntos) con la forma de la mascara.</summary>
        Public Sub SetText(ByVal cuenta As String)
            Me.Cuenta = cuenta
            Poner(Formato(_cuenta))
        End Sub

        ''' <summary>El texto vacio de la mascara: "x" por digito y "." por separador.</summary>
        Public ReadOnly Property TextoVacio() As String
            Get
                Return _mask.Replace("#", "x").Replace("&", ".")
            End Get
        End Property

        ''' <summary>La cuenta con los puntos de la mascara, p. ej. "10101001" da "1.01.01.001".</summary>
        Public Function Formato(ByVal cuenta As String) As String
            Dim digitos As String = SoloDigitos(cuenta)
            If digitos = "0" Then Return TextoVacio
            Dim resultado As String = ""
            Dim i As Integer = 0
            For Each c As Char In _mask
                If i >= digitos.Length Then Exit For
                If c = "&"c Then
                    resultado &= "."
                Else
                    resultado &= digitos.Chars(i)
                    i += 1
                End If
            Next
            If i < digitos.Length Then resultado &= digitos.Substring(i)
            Return resultado
        End Function

        Private Function Nivel(ByVal digitos As String) As Long
            If digitos = "0" Then Return 0
            Dim largo As Integer = 0
            Dim niveles As Long = 0
            For Each grupo As String In _mask.Split("&"c)
                If grupo.Length = 0 Then Continue For
                niveles += 1
                largo += grupo.Length
                If digitos.Length <= largo Then Return niveles
            Next
            Return niveles
        End Function

        Private Shared Function SoloDigitos(ByVal texto As String) As String
            Dim resultado As String = ""
            If texto IsNot Nothing Then
                For Each c As Char In texto
                    If Char.IsDigit(c) Then resultado &= c
                Next
            End If
            If resultado = "" Then resultado = "0"
            Return resultado
        End Function

        Private Sub Limpiar()
            _cuenta = "0"
            _nivel = 0
            Poner(TextoVacio)
        End Sub

        Private Sub Poner(ByVal texto As String)
            escribiendo = True
            Try
                MyBase.Text = texto
            Finally
                escribiendo = False
            End Try
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not escribiendo Then
                Cuenta = MyBase.Text
            End If
            MyBase.OnTextChanged(e)
        End Sub

        ' On entering, an empty account shows no mask so the digits can be typed straight away.
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            If MyBase.Text = TextoVacio Then Poner("")
            MyBase.OnEnter(e)
        End Sub

        ' On leaving, the typed digits take the form of the mask before the form validates them.
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            If Not Me.ReadOnly Then Poner(Formato(_cuenta))
            MyBase.OnLeave(e)
        End Sub

        ' The form's own KeyPress handlers run first (Enter, "*"); then anything that is not a
        ' digit, a dot or a control key is kept out of the text.
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not e.Handled AndAlso Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> "."c AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End Sub

    End Class

End Namespace

Namespace TextConta

    ''' <summary>
    ''' El mismo control de cuenta contable con el nombre de espacio que usan otros formularios.
    ''' </summary>
    Public Class TxtConta
        Inherits Global.TxtConta.TxtConta
    End Class

End Namespace
