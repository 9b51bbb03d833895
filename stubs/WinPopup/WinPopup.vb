' Stand-in for the outside WinPopup control. The forms keep one hidden on the form and show a
' notice by setting WinPopupTitulo/WinPopupMensaje and WinPopupAutoShow = True; WinPopupAutoHide
' hides it after WinPopupAutoHideSpeed milliseconds, WinPopupGosth/WinPopupGosthSpeed make it
' fade out. Here the notice is a small window in the lower right corner of the screen.

Public Class WinPopup
    Inherits UserControl

    Private _titulo As String = ""
    Private _mensaje As String = ""
    Private _autoHide As Boolean = True
    Private _autoHideSpeed As Integer = 3000
    Private _gosthSpeed As Integer = 25
    Private _autoShow As Boolean = False
    Private _gosth As Boolean = False
    Private WithEvents tmrMostrar As New Timer
    Private WithEvents tmrOcultar As New Timer
    Private ventana As Form

    Public Sub New()
        MyBase.New()
        Me.Visible = False
        tmrMostrar.Interval = 1
    End Sub

    Public Property WinPopupTitulo() As String
        Get
            Return _titulo
        End Get
        Set(ByVal value As String)
            _titulo = value
            Pedir()
        End Set
    End Property

    Public Property WinPopupMensaje() As String
        Get
            Return _mensaje
        End Get
        Set(ByVal value As String)
            _mensaje = value
            Pedir()
        End Set
    End Property

    Public Property WinPopupAutoHide() As Boolean
        Get
            Return _autoHide
        End Get
        Set(ByVal value As Boolean)
            _autoHide = value
        End Set
    End Property

    ''' <summary>Milisegundos que el aviso queda a la vista cuando WinPopupAutoHide.</summary>
    Public Property WinPopupAutoHideSpeed() As Integer
        Get
            Return _autoHideSpeed
        End Get
        Set(ByVal value As Integer)
            _autoHideSpeed = value
        End Set
    End Property

    Public Property WinPopupGosthSpeed() As Integer
        Get
            Return _gosthSpeed
        End Get
        Set(ByVal value As Integer)
            _gosthSpeed = value
        End Set
    End Property

    Public Property WinPopupGosth() As Boolean
        Get
            Return _gosth
        End Get
        Set(ByVal value As Boolean)
            _gosth = value
        End Set
    End Property

    ''' <summary>Con True el aviso se muestra cada vez que cambia su texto.</summary>
    Public Property WinPopupAutoShow() As Boolean
        Get
            Return _autoShow
        End Get
        Set(ByVal value As Boolean)
            _autoShow = value
            Pedir()
        End Set
    End Property

    ' The callers set the properties one after the other in any order, so the notice is shown
    ' once they are all set: on the next tick of the message loop.
    Private Sub Pedir()
        If _autoShow AndAlso Not Me.DesignMode Then
            tmrMostrar.Stop()
            tmrMostrar.Start()
        End If
    End Sub

    Private Sub tmrMostrar_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrMostrar.Tick
        tmrMostrar.Stop()
        Mostrar()
    End Sub

    ''' <summary>Muestra el aviso con el titulo y el mensaje actuales.</summary>
    Public Sub Mostrar()
        If _mensaje Is Nothing OrElse _mensaje.Trim = "" Then Exit Sub
        Ocultar()
        ventana = New Form
        ventana.FormBorderStyle = FormBorderStyle.FixedToolWindow
        ventana.ShowInTaskbar = False
        ventana.TopMost = True
        ventana.StartPosition = FormStartPosition.Manual
        ventana.Text = _titulo
        ventana.Size = New Size(260, 90)
        Dim texto As New Label
        texto.Dock = DockStyle.Fill
        texto.TextAlign = ContentAlignment.MiddleCenter
        texto.Text = _mensaje
        ventana.Controls.Add(texto)
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        ventana.Location = New Point(area.Right - ventana.Width - 4, area.Bottom - ventana.Height - 4)
        ventana.Show()
        If _autoHide Then
            tmrOcultar.Interval = Math.Max(_autoHideSpeed, 1000)
            tmrOcultar.Start()
        End If
    End Sub

    ''' <summary>Cierra el aviso si esta a la vista.</summary>
    Public Sub Ocultar()
        tmrOcultar.Stop()
        If ventana IsNot Nothing Then
            ventana.Close()
            ventana.Dispose()
            ventana = Nothing
        End If
    End Sub

    Private Sub tmrOcultar_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrOcultar.Tick
        Ocultar()
    End Sub

End Class
