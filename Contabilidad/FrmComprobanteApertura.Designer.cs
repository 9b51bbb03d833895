using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmComprobanteApertura : DevComponents.DotNetBar.Office2007Form
    {
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.LabelX1 = new DevComponents.DotNetBar.LabelX();
            this.LabelX2 = new DevComponents.DotNetBar.LabelX();
            this.TxtAño = new DevComponents.Editors.IntegerInput();
            this.TxtCuentaResultado = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.BtnGenerar = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            this.LabelX1.Text = "Año";
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(110, 20);
            this.TxtAño.Name = "TxtAño";
            this.TxtAño.MinValue = 1900;
            this.TxtAño.MaxValue = 2100;
            this.TxtAño.Location = new System.Drawing.Point(130, 12);
            this.TxtAño.Size = new System.Drawing.Size(70, 20);
            this.LabelX2.Text = "Cuenta Resultado";
            this.LabelX2.Location = new System.Drawing.Point(12, 40);
            this.LabelX2.Size = new System.Drawing.Size(110, 20);
            this.TxtCuentaResultado.Name = "TxtCuentaResultado";
            this.TxtCuentaResultado.Location = new System.Drawing.Point(130, 40);
            this.TxtCuentaResultado.Size = new System.Drawing.Size(110, 20);
            this.BtnGenerar.Name = "BtnGenerar";
            this.BtnGenerar.Text = "Generar";
            this.BtnGenerar.Location = new System.Drawing.Point(130, 72);
            this.BtnGenerar.Size = new System.Drawing.Size(110, 26);
            this.BtnGenerar.Click += new EventHandler(this.BtnGenerar_Click);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.TxtAño);
            this.Controls.Add(this.LabelX2);
            this.Controls.Add(this.TxtCuentaResultado);
            this.Controls.Add(this.BtnGenerar);
            this.ClientSize = new System.Drawing.Size(260, 110);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.Name = "FrmComprobanteApertura";
            this.Text = "Comprobante de Apertura";
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.DotNetBar.LabelX LabelX2;
        internal DevComponents.Editors.IntegerInput TxtAño;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCuentaResultado;
        internal DevComponents.DotNetBar.ButtonX BtnGenerar;
    }
}
