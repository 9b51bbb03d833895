using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmImpComprobante : DevComponents.DotNetBar.Office2007Form
    {
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.LabelX1 = new DevComponents.DotNetBar.LabelX();
            this.TxtArchivo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.BtnExaminar = new DevComponents.DotNetBar.ButtonX();
            this.DgvDatos = new DevComponents.DotNetBar.Controls.DataGridViewX();
            this.BtnImportar = new DevComponents.DotNetBar.ButtonX();
            ((System.ComponentModel.ISupportInitialize)this.DgvDatos).BeginInit();
            this.SuspendLayout();
            this.LabelX1.Text = "Archivo";
            this.LabelX1.Location = new System.Drawing.Point(12, 14);
            this.LabelX1.Size = new System.Drawing.Size(60, 20);
            this.TxtArchivo.Name = "TxtArchivo";
            this.TxtArchivo.ReadOnly = true;
            this.TxtArchivo.Location = new System.Drawing.Point(75, 12);
            this.TxtArchivo.Size = new System.Drawing.Size(500, 20);
            this.BtnExaminar.Name = "BtnExaminar";
            this.BtnExaminar.Text = "...";
            this.BtnExaminar.Location = new System.Drawing.Point(580, 11);
            this.BtnExaminar.Size = new System.Drawing.Size(30, 22);
            this.BtnExaminar.Click += new EventHandler(this.BtnExaminar_Click);
            this.DgvDatos.Name = "DgvDatos";
            this.DgvDatos.ReadOnly = true;
            this.DgvDatos.AllowUserToAddRows = false;
            this.DgvDatos.RowHeadersVisible = false;
            this.DgvDatos.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.DgvDatos.Location = new System.Drawing.Point(12, 42);
            this.DgvDatos.Size = new System.Drawing.Size(760, 330);
            this.BtnImportar.Name = "BtnImportar";
            this.BtnImportar.Text = "Importar";
            this.BtnImportar.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.BtnImportar.Location = new System.Drawing.Point(12, 380);
            this.BtnImportar.Size = new System.Drawing.Size(100, 26);
            this.BtnImportar.Click += new EventHandler(this.BtnImportar_Click);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.TxtArchivo);
            this.Controls.Add(this.BtnExaminar);
            this.Controls.Add(this.DgvDatos);
            this.Controls.Add(this.BtnImportar);
            this.ClientSize = new System.Drawing.Size(784, 416);
            this.Name = "FrmImpComprobante";
            this.Text = "Importador de Comprobantes";
            ((System.ComponentModel.ISupportInitialize)this.DgvDatos).EndInit();
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtArchivo;
        internal DevComponents.DotNetBar.ButtonX BtnExaminar;
        internal DevComponents.DotNetBar.Controls.DataGridViewX DgvDatos;
        internal DevComponents.DotNetBar.ButtonX BtnImportar;
    }
}
