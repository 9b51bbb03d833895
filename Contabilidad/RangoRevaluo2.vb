' Declares the fields and lifetime code of a Windows Forms window in the Contabilidad namespace,
' with its controls created by InitializeComponent. The constructor builds the controls and then
' calls Skin. Dispose releases the components container before handing off to the base form.
' Helper objects, a VerInformes instance, a counter and three condition strings are created as
' fields, so every instance of this form gets its own copies.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Namespace Contabilidad
Partial Public Class RangoRevaluo2
    Inherits System.Windows.Forms.Form
    Dim sentFuncion As New Funcion.Funcion
    Dim sentRevaluo2 As New SentRevaluo.Revaluo
    ''' <summary>
    ''' These chrome controls are typed As Object, so any member used on them is resolved at run
    ''' time, which compiles only because Option Strict is Off.
    ''' </summary>
    Dim ImagenEncabezado As Object = New System.Windows.Forms.PictureBox
    Dim btnMaximizar1 As Object = New System.Windows.Forms.PictureBox
    Dim btnCerrar As Object = New System.Windows.Forms.PictureBox
    Dim btnMinimizar As Object = New System.Windows.Forms.PictureBox
    Dim btnMaximizar2 As Object = New System.Windows.Forms.PictureBox
    Dim PanBtn As Object = New System.Windows.Forms.Panel
    Dim lblNombre As Object = New System.Windows.Forms.Label
    Dim PictureBox6 As Object = New System.Windows.Forms.PictureBox
    Dim Linea1 As Object = New System.Windows.Forms.Label
    Dim Linea2 As Object = New System.Windows.Forms.Label
    Dim Linea3 As Object = New System.Windows.Forms.Label
    Dim talnoTec As New TalnoTec.Informes
    Dim sentSistema As New Funcion.Sistema

    ''' <summary>
    ''' One VerInformes instance is created with this form and lives as long as it does.
    ''' </summary>
    Dim frm As New VerInformes

    ''' <summary>
    ''' Starts at zero for each new form instance.
    ''' </summary>
    Dim items As Integer = 0

    Dim condiciones As String = ""
    ''' <summary>
    ''' All three condition strings start empty rather than Nothing.
    ''' </summary>
    Dim condicionBien As String = "", condicionDepre As String = ""

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these fields, and assigning a new control to one
    ''' moves those handlers to it.
    ''' </summary>
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' InitializeComponent runs first, so every designer control exists before Skin is called.
    ''' </summary>
    Sub New()

        '' Llamada necesaria para el diseñador.
        InitializeComponent()

        '' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Skin()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True on an explicit Dispose call and False from the finalizer, so managed
        ' components are released only in the first case.
        If disposing Then
            ' The container can be Nothing if no designer component needed it, so it is checked
            ' before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is always disposed, whatever the disposing flag, so its own window
        ' resources are released.
        MyBase.Dispose(disposing)
    End Sub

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
