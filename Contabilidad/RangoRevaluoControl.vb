' Declares part of a Windows Forms dialog. Designer controls include two text boxes, three
' currency inputs, two pairs of buy/sell quote radio buttons, four flat combo boxes and four flat
' check boxes. The constructor runs InitializeComponent first and then Skin, so Skin sees controls
' that already exist. Helper objects and working fields are created as field initializers, which
' VB runs inside the constructor before its body. Dispose releases the designer's component
' container before the base form cleans up.
Imports System.Resources
Namespace Contabilidad
Partial Public Class RangoRevaluoControl
    Inherits System.Windows.Forms.Form

    'Instanciamos la clase Funcion.
    Dim sentFuncion As New Funcion.Funcion 'Clase de funciones.
    ''' <summary>
    ''' Each form instance gets its own helper instances; they are not shared between open copies of
    ''' the form.
    ''' </summary>
    Dim sentRevaluo2 As New SentRevaluo.Revaluo 'Clase de Revaluo.
    '-----------------------------

    Dim ImagenEncabezado As Object = New System.Windows.Forms.PictureBox
    ''' <summary>
    ''' These are typed as Object, so any member access on them is late bound and only checked at
    ''' run time.
    ''' </summary>
    Dim btnMaximizar1 As Object = New System.Windows.Forms.PictureBox
    Dim btnCerrar As Object = New System.Windows.Forms.PictureBox
    Dim btnMinimizar As Object = New System.Windows.Forms.PictureBox
    Dim btnMaximizar2 As Object = New System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Created here rather than in InitializeComponent, so the designer does not lay them out.
    ''' </summary>
    Dim PanBtn As Object = New System.Windows.Forms.Panel 'Panel de botones
    Dim lblNombre As Object = New System.Windows.Forms.Label 'Este será el nombre del módulo
    Dim PictureBox6 As Object = New System.Windows.Forms.PictureBox 'Icono del formulario
    Dim Linea1 As Object = New System.Windows.Forms.Label, Linea2 As Object = New System.Windows.Forms.Label, Linea3 As Object = New System.Windows.Forms.Label 'Separadores de la ventana (Cuando deja de ser MDI)
    '-----------------------------

    'Instanciamos la clase TalnoTec.
    Dim talnoTec As New TalnoTec.Informes 'Para la carga de informes Crystal Reports.
    Dim sentSistema As New Funcion.Sistema
    ''' <summary>
    ''' One report viewer form is created with each instance of this form, even if no report is
    ''' shown.
    ''' </summary>
    Dim frm As New VerInformes
    ''' <summary>
    ''' Starts at zero; no code here changes it.
    ''' </summary>
    Dim items As Integer = 0
    ''' <summary>
    ''' These condition strings all start empty, so code that reads them before setting them gets an
    ''' empty string rather than Nothing.
    ''' </summary>
    Dim condiciones As String = ""
    Dim condicionBien As String = ""
    Dim condicionDepre As String = ""
    '-----------------------------

    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Holds the designer components that Dispose must release; it may be Nothing when no component
    ''' needed a container.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    'Inicializamos el formulario.
    Sub New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        'A partir de InitializeComponent, agregue cualquier inicialización en el tipo InitializeComponent.
        Skin()

    End Sub
    'Liberar los recursos.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, so managed objects such as
        ' components are left alone.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdCerrar As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdRango2 As System.Windows.Forms.Button
    Friend WithEvents WinPopup1 As WinPopup.WinPopup
    Friend WithEvents BottomRightColor As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents TopLeftColor As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These currency inputs are a custom control type, not a standard TextBox.
    ''' </summary>
    Friend WithEvents TxtMoneda2 As TxtMoneda.TxtMoneda
    Friend WithEvents TxtMoneda1 As TxtMoneda.TxtMoneda
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbCotizacion2Venta As System.Windows.Forms.RadioButton
    Friend WithEvents rbCotizacion2Compra As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbCotizacion1Venta As System.Windows.Forms.RadioButton
    Friend WithEvents rbCotizacion1Compra As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents ComboHS As vbWindowsUI.FlatComboBox
    Friend WithEvents ComboDS As vbWindowsUI.FlatComboBox
    Friend WithEvents ComboHCC As vbWindowsUI.FlatComboBox
    Friend WithEvents ComboDCC As vbWindowsUI.FlatComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtMoneda3 As TxtMoneda.TxtMoneda
    Friend WithEvents FlatCheckBox1 As vbWindowsUI.FlatCheckBox
    Friend WithEvents FlatCheckBox2 As vbWindowsUI.FlatCheckBox
    Friend WithEvents FlatCheckBox3 As vbWindowsUI.FlatCheckBox
    Friend WithEvents FlatCheckBox4 As vbWindowsUI.FlatCheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
End Namespace
