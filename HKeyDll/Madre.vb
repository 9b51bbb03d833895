Public Class Madre

    Private bandera As Boolean
    Private banderaX As Boolean
    Private banderaY As Boolean
    Private valx As Integer
    Private valy As Integer
    Private alto As Integer
    Private ancho As Integer
    Private Color1 As String
    Private Color2 As String

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

#Region "Control del botón Cerrar"
    Private Sub btnCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
#End Region

#Region "Control Colores"
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged

        Me.Refresh()
        Color1 = Me.TopLeftColor.Color.Name.ToString
        Color2 = Me.BottomRightColor.Color.Name.ToString
    End Sub
#End Region

#Region " Configuración del aspecto "
    Private Sub Madre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Aquí ejecutamos la Función 
        Configuraciones()
    End Sub

    Public Sub Configuraciones()
        'Ruta del archivo xml
        Dim miArchivo As New System.IO.FileInfo(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location), "ElriVo.xml"))

        'Crear nuevo documento xml
        Dim miDocumento As New System.Xml.XmlDocument
        miDocumento.XmlResolver = Nothing

        miDocumento.Load(miArchivo.FullName)

        'Por cada nodo dentro de (Usuario) en el archivo
        For Each nodo As System.Xml.XmlNode In miDocumento.Item("configuration").Item("Usuario")
            If nodo.Name = "add" Then
                If (nodo.Attributes.GetNamedItem("key").Value = "MadreColor1") Then
                    Me.TopLeftColor.Color = LeerColor((nodo.Attributes.GetNamedItem("value").Value).ToString)
                End If
                If (nodo.Attributes.GetNamedItem("key").Value = "MadreColor2") Then
                    Me.BottomRightColor.Color = LeerColor((nodo.Attributes.GetNamedItem("value").Value).ToString)
                End If
            End If
        Next
    End Sub

    ' Color.Name holds a known colour name or, for any other colour, its ARGB value in hex.
    Private Function LeerColor(ByVal valor As String) As System.Drawing.Color
        Dim argb As Integer
        Dim c As System.Drawing.Color = System.Drawing.Color.FromName(valor)
        If Not c.IsKnownColor AndAlso Integer.TryParse(valor, Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, argb) Then
            c = System.Drawing.Color.FromArgb(argb)
        End If
        Return c
    End Function
#End Region

End Class
