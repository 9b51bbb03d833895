using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmImpresoras : DevComponents.DotNetBar.Office2007Form
    {
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.CmbImpresoras = new System.Windows.Forms.ComboBox();
            this.BtnAceptar = new DevComponents.DotNetBar.ButtonX();
            this.BtnCancelar = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            this.CmbImpresoras.Name = "CmbImpresoras";
            this.CmbImpresoras.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbImpresoras.Location = new System.Drawing.Point(12, 12);
            this.CmbImpresoras.Size = new System.Drawing.Size(300, 21);
            this.BtnAceptar.Name = "BtnAceptar";
            this.BtnAceptar.Text = "Aceptar";
            this.BtnAceptar.Location = new System.Drawing.Point(126, 46);
            this.BtnAceptar.Size = new System.Drawing.Size(90, 26);
            this.BtnAceptar.Click += new EventHandler(this.BtnAceptar_Click);
            this.BtnCancelar.Name = "BtnCancelar";
            this.BtnCancelar.Text = "Cancelar";
            this.BtnCancelar.Location = new System.Drawing.Point(222, 46);
            this.BtnCancelar.Size = new System.Drawing.Size(90, 26);
            this.BtnCancelar.Click += new EventHandler(this.BtnCancelar_Click);
            this.Controls.Add(this.CmbImpresoras);
            this.Controls.Add(this.BtnAceptar);
            this.Controls.Add(this.BtnCancelar);
            this.ClientSize = new System.Drawing.Size(324, 84);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.Name = "FrmImpresoras";
            this.Text = "Impresoras";
            this.ResumeLayout(false);
        }

        internal ComboBox CmbImpresoras;
        internal DevComponents.DotNetBar.ButtonX BtnAceptar;
        internal DevComponents.DotNetBar.ButtonX BtnCancelar;
    }
}
