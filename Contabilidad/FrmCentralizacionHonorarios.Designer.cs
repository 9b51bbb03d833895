using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmCentralizacionHonorarios : DevComponents.DotNetBar.Office2007Form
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
            this.CmbMes = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.CmbMes.Name = "CmbMes";
            this.CmbMes.Location = new System.Drawing.Point(198, 12);
            this.CmbMes.Size = new System.Drawing.Size(120, 20);
            this.CmbMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.Controls.Add(this.CmbMes);
            this.LabelX2 = new DevComponents.DotNetBar.LabelX();
            this.LabelX2.Text = "Fecha Comprobante";
            this.LabelX2.Location = new System.Drawing.Point(12, 42);
            this.LabelX2.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX2);
            this.DtpFecha = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.DtpFecha.Name = "DtpFecha";
            this.DtpFecha.Location = new System.Drawing.Point(122, 42);
            this.DtpFecha.Size = new System.Drawing.Size(110, 20);
            this.Controls.Add(this.DtpFecha);
            this.LabelX3 = new DevComponents.DotNetBar.LabelX();
            this.LabelX3.Text = "Glosa";
            this.LabelX3.Location = new System.Drawing.Point(12, 72);
            this.LabelX3.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX3);
            this.TxtGlosa = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtGlosa.Name = "TxtGlosa";
            this.TxtGlosa.Location = new System.Drawing.Point(122, 72);
            this.TxtGlosa.Size = new System.Drawing.Size(280, 20);
            this.Controls.Add(this.TxtGlosa);
            this.ChkPorDocumento = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.ChkPorDocumento.Name = "ChkPorDocumento";
            this.ChkPorDocumento.Text = "Líquido por documento";
            this.ChkPorDocumento.Location = new System.Drawing.Point(12, 102);
            this.ChkPorDocumento.Size = new System.Drawing.Size(200, 20);
            this.Controls.Add(this.ChkPorDocumento);
            this.BtnGenerar = new DevComponents.DotNetBar.ButtonX();
            this.BtnGenerar.Name = "BtnGenerar";
            this.BtnGenerar.Text = "Generar";
            this.BtnGenerar.Location = new System.Drawing.Point(12, 132);
            this.BtnGenerar.Size = new System.Drawing.Size(90, 26);
            this.BtnGenerar.Click += new EventHandler(this.BtnGenerar_Click);
            this.Controls.Add(this.BtnGenerar);
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Location = new System.Drawing.Point(108, 132);
            this.BtnSalir.Size = new System.Drawing.Size(90, 26);
            this.BtnSalir.Click += new EventHandler(this.BtnSalir_Click);
            this.Controls.Add(this.BtnSalir);
            this.ClientSize = new System.Drawing.Size(420, 170);
            this.Name = "FrmCentralizacionHonorarios";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Centralización Honorarios";
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.Editors.IntegerInput TxtPeriodo;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbMes;
        internal DevComponents.DotNetBar.LabelX LabelX2;
        internal DevComponents.Editors.DateTimeAdv.DateTimeInput DtpFecha;
        internal DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtGlosa;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkPorDocumento;
        internal DevComponents.DotNetBar.ButtonX BtnGenerar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
