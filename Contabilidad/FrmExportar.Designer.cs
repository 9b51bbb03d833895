using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmExportar : DevComponents.DotNetBar.Office2007Form
    {
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.LabelX1 = new DevComponents.DotNetBar.LabelX();
            this.TxtArchivo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.BtnExaminar = new DevComponents.DotNetBar.ButtonX();
            this.BtnExportar = new DevComponents.DotNetBar.ButtonX();
            this.BtnCancelar = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            this.LabelX1.Text = "Archivo";
            this.LabelX1.Location = new System.Drawing.Point(12, 14);
            this.LabelX1.Size = new System.Drawing.Size(60, 20);
            this.TxtArchivo.Name = "TxtArchivo";
            this.TxtArchivo.Location = new System.Drawing.Point(75, 12);
            this.TxtArchivo.Size = new System.Drawing.Size(380, 20);
            this.BtnExaminar.Name = "BtnExaminar";
            this.BtnExaminar.Text = "...";
            this.BtnExaminar.Location = new System.Drawing.Point(460, 11);
            this.BtnExaminar.Size = new System.Drawing.Size(30, 22);
            this.BtnExaminar.Click += new EventHandler(this.BtnExaminar_Click);
            this.BtnExportar.Name = "BtnExportar";
            this.BtnExportar.Text = "Exportar";
            this.BtnExportar.Location = new System.Drawing.Point(300, 48);
            this.BtnExportar.Size = new System.Drawing.Size(90, 26);
            this.BtnExportar.Click += new EventHandler(this.BtnExportar_Click);
            this.BtnCancelar.Name = "BtnCancelar";
            this.BtnCancelar.Text = "Cancelar";
            this.BtnCancelar.Location = new System.Drawing.Point(400, 48);
            this.BtnCancelar.Size = new System.Drawing.Size(90, 26);
            this.BtnCancelar.Click += new EventHandler(this.BtnCancelar_Click);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.TxtArchivo);
            this.Controls.Add(this.BtnExaminar);
            this.Controls.Add(this.BtnExportar);
            this.Controls.Add(this.BtnCancelar);
            this.ClientSize = new System.Drawing.Size(504, 86);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Name = "FrmExportar";
            this.Text = "Exportar";
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtArchivo;
        internal DevComponents.DotNetBar.ButtonX BtnExaminar;
        internal DevComponents.DotNetBar.ButtonX BtnExportar;
        internal DevComponents.DotNetBar.ButtonX BtnCancelar;
    }
}
