using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmCertificado1879 : DevComponents.DotNetBar.Office2007Form
    {
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }

        private System.ComponentModel.IContainer components;

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.SuspendLayout();
            this.LabelX1 = new DevComponents.DotNetBar.LabelX();
            this.LabelX1.Text = "Periodo";
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX1);
            this.TxtPeriodo = new DevComponents.Editors.IntegerInput();
            this.TxtPeriodo.Name = "TxtPeriodo";
            this.TxtPeriodo.Location = new System.Drawing.Point(122, 12);
            this.TxtPeriodo.Size = new System.Drawing.Size(70, 20);
            this.Controls.Add(this.TxtPeriodo);
            this.BtnImprimir = new DevComponents.DotNetBar.ButtonX();
            this.BtnImprimir.Name = "BtnImprimir";
            this.BtnImprimir.Text = "Imprimir";
            this.BtnImprimir.Location = new System.Drawing.Point(12, 42);
            this.BtnImprimir.Size = new System.Drawing.Size(90, 26);
            this.BtnImprimir.Click += new EventHandler(this.BtnImprimir_Click);
            this.Controls.Add(this.BtnImprimir);
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Location = new System.Drawing.Point(108, 42);
            this.BtnSalir.Size = new System.Drawing.Size(90, 26);
            this.BtnSalir.Click += new EventHandler(this.BtnSalir_Click);
            this.Controls.Add(this.BtnSalir);
            this.ClientSize = new System.Drawing.Size(300, 80);
            this.Name = "FrmCertificado1879";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Certificado de Honorarios N° 1879";
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.Editors.IntegerInput TxtPeriodo;
        internal DevComponents.DotNetBar.ButtonX BtnImprimir;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
