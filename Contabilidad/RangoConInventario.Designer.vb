Namespace Contabilidad
Partial Public Class RangoConInventario
    Inherits System.Windows.Forms.Form
#Region " Código generado por el Diseñador de Windows Forms "
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents CheckBox3 As vbWindowsUI.FlatCheckBox
    Friend WithEvents cmdRango As System.Windows.Forms.Button
    Friend WithEvents cmdCerrar As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CheckBox3 = New vbWindowsUI.FlatCheckBox()
        Me.cmdRango = New System.Windows.Forms.Button()
        Me.cmdCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CheckBox3
        '
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox3.Location = New System.Drawing.Point(200, 32)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(192, 24)
        Me.CheckBox3.TabIndex = 1
        Me.CheckBox3.Text = "Mostrar Cabecera"
        '
        'cmdRango
        '
        Me.cmdRango.BackColor = System.Drawing.Color.Transparent
        Me.cmdRango.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdRango.Location = New System.Drawing.Point(544, 32)
        Me.cmdRango.Name = "cmdRango"
        Me.cmdRango.Size = New System.Drawing.Size(90, 25)
        Me.cmdRango.TabIndex = 2
        Me.cmdRango.Text = "&Mostrar"
        '
        'cmdCerrar
        '
        Me.cmdCerrar.BackColor = System.Drawing.Color.Transparent
        Me.cmdCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCerrar.Location = New System.Drawing.Point(544, 60)
        Me.cmdCerrar.Name = "cmdCerrar"
        Me.cmdCerrar.Size = New System.Drawing.Size(90, 25)
        Me.cmdCerrar.TabIndex = 3
        Me.cmdCerrar.Text = "&Cerrar"
        '
        'RangoConInventario
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(664, 120)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.cmdRango)
        Me.Controls.Add(Me.cmdCerrar)
        Me.Name = "RangoConInventario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Libro Inventario"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
End Namespace
