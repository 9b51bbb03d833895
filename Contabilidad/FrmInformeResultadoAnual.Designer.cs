using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmInformeResultadoAnual
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
                components.Dispose();
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.LabelX1 = new DevComponents.DotNetBar.LabelX();
            this.LabelX2 = new DevComponents.DotNetBar.LabelX();
            this.LabelX3 = new DevComponents.DotNetBar.LabelX();
            this.CmbMes = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.TxtPeriodo = new DevComponents.Editors.IntegerInput();
            this.CmbUniNeg = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.ChkAcumulado = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.OptDetallado = new RadioButton();
            this.OptResumido = new RadioButton();
            this.BtnImprimir = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            //
            // LabelX1
            //
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(90, 20);
            this.LabelX1.Text = "Mes";
            //
            // LabelX2
            //
            this.LabelX2.Location = new System.Drawing.Point(12, 40);
            this.LabelX2.Size = new System.Drawing.Size(90, 20);
            this.LabelX2.Text = "Periodo";
            //
            // LabelX3
            //
            this.LabelX3.Location = new System.Drawing.Point(12, 68);
            this.LabelX3.Size = new System.Drawing.Size(90, 20);
            this.LabelX3.Text = "U. de Negocio";
            //
            // CmbMes
            //
            this.CmbMes.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbMes.Location = new System.Drawing.Point(108, 12);
            this.CmbMes.Name = "CmbMes";
            this.CmbMes.Size = new System.Drawing.Size(160, 21);
            //
            // TxtPeriodo
            //
            this.TxtPeriodo.Location = new System.Drawing.Point(108, 40);
            this.TxtPeriodo.Name = "TxtPeriodo";
            this.TxtPeriodo.Size = new System.Drawing.Size(80, 20);
            //
            // CmbUniNeg
            //
            this.CmbUniNeg.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbUniNeg.Location = new System.Drawing.Point(108, 68);
            this.CmbUniNeg.Name = "CmbUniNeg";
            this.CmbUniNeg.Size = new System.Drawing.Size(220, 21);
            //
            // ChkAcumulado
            //
            this.ChkAcumulado.Location = new System.Drawing.Point(108, 96);
            this.ChkAcumulado.Name = "ChkAcumulado";
            this.ChkAcumulado.Size = new System.Drawing.Size(120, 20);
            this.ChkAcumulado.Text = "Acumulado";
            //
            // OptDetallado
            //
            this.OptDetallado.Checked = true;
            this.OptDetallado.Location = new System.Drawing.Point(108, 122);
            this.OptDetallado.Name = "OptDetallado";
            this.OptDetallado.Size = new System.Drawing.Size(100, 20);
            this.OptDetallado.Text = "Detallado";
            //
            // OptResumido
            //
            this.OptResumido.Location = new System.Drawing.Point(214, 122);
            this.OptResumido.Name = "OptResumido";
            this.OptResumido.Size = new System.Drawing.Size(100, 20);
            this.OptResumido.Text = "Resumido";
            //
            // BtnImprimir
            //
            this.BtnImprimir.Location = new System.Drawing.Point(238, 152);
            this.BtnImprimir.Name = "BtnImprimir";
            this.BtnImprimir.Size = new System.Drawing.Size(90, 26);
            this.BtnImprimir.Text = "Imprimir";
            this.BtnImprimir.Click += new System.EventHandler(this.BtnImprimir_Click);
            //
            // FrmInformeResultadoAnual
            //
            this.ClientSize = new System.Drawing.Size(344, 192);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.LabelX2);
            this.Controls.Add(this.LabelX3);
            this.Controls.Add(this.CmbMes);
            this.Controls.Add(this.TxtPeriodo);
            this.Controls.Add(this.CmbUniNeg);
            this.Controls.Add(this.ChkAcumulado);
            this.Controls.Add(this.OptDetallado);
            this.Controls.Add(this.OptResumido);
            this.Controls.Add(this.BtnImprimir);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.Name = "FrmInformeResultadoAnual";
            this.Text = "Estado de Resultados";
            this.ResumeLayout(false);
        }

        private DevComponents.DotNetBar.LabelX LabelX1;
        private DevComponents.DotNetBar.LabelX LabelX2;
        private DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbMes;
        internal DevComponents.Editors.IntegerInput TxtPeriodo;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbUniNeg;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkAcumulado;
        internal RadioButton OptDetallado;
        internal RadioButton OptResumido;
        internal DevComponents.DotNetBar.ButtonX BtnImprimir;
    }
}
