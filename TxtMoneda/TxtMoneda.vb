Imports System.ComponentModel
Imports System.Globalization

''' <summary>
''' Caja de texto para importes. TextoSQL muestra un importe (tal como llega de la base o de un
''' cálculo) con separador de miles y TxtMonedaDecimales decimales, en la cultura del equipo:
''' con es-PY/es-CL, 1234,5 o "1234.500" (como lo da SQL) con 2 decimales se ven "1.234,50".
''' </summary>
Public Class TxtMoneda
    Inherits System.Windows.Forms.TextBox

    Private _decimales As Integer
    Private _base As String = "0"

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal container As IContainer)
        MyBase.New()
        If Not container Is Nothing Then container.Add(Me)
    End Sub

    ''' <summary>Cantidad de decimales con que se muestra el importe.</summary>
    Public Property TxtMonedaDecimales() As Integer
        Get
            Return _decimales
        End Get
        Set(ByVal value As Integer)
            _decimales = value
        End Set
    End Property

    ''' <summary>Texto que se muestra cuando no hay importe.</summary>
    Public Property TxtMonedaBase() As String
        Get
            Return _base
        End Get
        Set(ByVal value As String)
            _base = value
        End Set
    End Property

    ''' <summary>
    ''' Carga en Text el importe dado, formateado. Un texto vacío o que no es número deja
    ''' TxtMonedaBase.
    ''' </summary>
    Public Sub TextoSQL(ByVal valor As String)
        Dim importe As Decimal
        If valor Is Nothing OrElse valor.Trim = "" Then
            Me.Text = _base
            Exit Sub
        End If
        ' Un importe con la coma decimal del equipo ("1234,5", "1.234,50") se lee en la cultura del
        ' equipo; uno sin ella, como lo escribe SQL (STR(x,15,3) da "1234.500"), con punto decimal.
        Dim cultura As CultureInfo = CultureInfo.InvariantCulture
        If valor.Contains(CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) Then cultura = CultureInfo.CurrentCulture
        If Not Decimal.TryParse(valor.Trim, NumberStyles.Any, cultura, importe) Then
            Me.Text = _base
            Exit Sub
        End If
        Me.Text = importe.ToString("N" & _decimales, CultureInfo.CurrentCulture)
    End Sub

End Class
