Namespace Contabilidad

''' <summary>
''' Visor de los informes Crystal: CrystalReportViewer1 ocupa el formulario y muestra el
''' ReportSource que le pone el llamador. MyCrystalReportViewer1 es el mismo visor con el nombre
''' que usa el libro de ventas. TextBox1 es la caja que toma el foco al abrirse.
''' </summary>
Public Class VerInformes
    Inherits System.Windows.Forms.Form

    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Dock = DockStyle.Top
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 1
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.Dock = DockStyle.Fill
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.TabIndex = 0
        '
        'VerInformes
        '
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Controls.Add(Me.TextBox1)
        Me.Name = "VerInformes"
        Me.Text = "Informe"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>El visor del formulario (el mismo CrystalReportViewer1).</summary>
    Public ReadOnly Property MyCrystalReportViewer1() As CrystalDecisions.Windows.Forms.CrystalReportViewer
        Get
            Return CrystalReportViewer1
        End Get
    End Property


End Class

End Namespace
