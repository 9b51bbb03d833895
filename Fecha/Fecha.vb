Imports System.Globalization

''' <summary>
''' Caja de texto para una fecha dd/mm/aaaa. Al validarse deja el texto en esa forma; FechaCadena
''' da la fecha como texto ("" si la caja esta vacia o no es fecha), FechaDate como Date y Mensaje
''' el aviso para el usuario ("" cuando no hay nada que decir). "*" pone la fecha de hoy.
''' </summary>
Public Class Fecha
    Inherits TextBox

    Private _fechaDate As Date = New Date(1900, 1, 1)
    Private _mensaje As String = ""
    Private Shared ReadOnly Formatos() As String = {"dd/MM/yyyy", "d/M/yyyy", "dd/MM/yy", "d/M/yy", "ddMMyyyy", "ddMMyy", "dd-MM-yyyy", "d-M-yyyy"}

    ''' <summary>La fecha escrita; si no hay una fecha valida, la ultima asignada.</summary>
    Public Property FechaDate() As Date
        Get
            Dim valor As Date
            If Leer(Me.Text, valor) Then Return valor
            Return _fechaDate
        End Get
        Set(ByVal value As Date)
            _fechaDate = value
        End Set
    End Property

    ''' <summary>La fecha escrita como dd/mm/aaaa, o "" si no hay una fecha valida.</summary>
    Public ReadOnly Property FechaCadena() As String
        Get
            Dim valor As Date
            If Leer(Me.Text, valor) Then Return valor.ToString("dd'/'MM'/'yyyy", CultureInfo.InvariantCulture)
            Return ""
        End Get
    End Property

    ''' <summary>Aviso de la ultima entrada: fecha incorrecta, fecha de hoy cargada o "".</summary>
    Public Property Mensaje() As String
        Get
            Return _mensaje
        End Get
        Set(ByVal value As String)
            _mensaje = value
        End Set
    End Property

    Private Shared Function Leer(ByVal texto As String, ByRef valor As Date) As Boolean
        If texto Is Nothing OrElse texto.Trim = "" Then Return False
        Return Date.TryParseExact(texto.Trim, Formatos, CultureInfo.InvariantCulture, DateTimeStyles.None, valor)
    End Function

    ' "*" loads today's date before the form's own handler sees the key; other keys that are not
    ' digits, separators or control keys are kept out of the text.
    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        If e.KeyChar = "*"c Then
            Me.Text = Date.Today.ToString("dd'/'MM'/'yyyy", CultureInfo.InvariantCulture)
            _mensaje = "Fecha de hoy cargada"
            e.Handled = True
        End If
        MyBase.OnKeyPress(e)
        If Not e.Handled AndAlso Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> "/"c AndAlso e.KeyChar <> "-"c AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        Dim valor As Date
        If Me.Text.Trim = "" Then
            _mensaje = ""
        ElseIf Leer(Me.Text, valor) Then
            Me.Text = valor.ToString("dd'/'MM'/'yyyy", CultureInfo.InvariantCulture)
            _fechaDate = valor
            If _mensaje <> "Fecha de hoy cargada" Then _mensaje = ""
        Else
            _mensaje = "Fecha incorrecta, ingrese dd/mm/aaaa"
        End If
        MyBase.OnValidating(e)
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        _mensaje = ""
        MyBase.OnEnter(e)
    End Sub

End Class
