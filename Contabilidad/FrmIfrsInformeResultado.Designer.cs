using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmIfrsInformeResultado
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
            this.TxtPeriodo = new DevComponents.Editors.IntegerInput();
            this.CmbMes = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.CmbClasificacion = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.BtnImprimir = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            //
            // LabelX1
            //
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(90, 20);
            this.LabelX1.Text = "Periodo";
            //
            // LabelX2
            //
            this.LabelX2.Location = new System.Drawing.Point(12, 40);
            this.LabelX2.Size = new System.Drawing.Size(90, 20);
            this.LabelX2.Text = "Mes";
            //
            // LabelX3
            //
            this.LabelX3.Location = new System.Drawing.Point(12, 68);
            this.LabelX3.Size = new System.Drawing.Size(90, 20);
            this.LabelX3.Text = "Clasificacion";
            //
            // TxtPeriodo
            //
            this.TxtPeriodo.Location = new System.Drawing.Point(108, 12);
            this.TxtPeriodo.Name = "TxtPeriodo";
            this.TxtPeriodo.Size = new System.Drawing.Size(80, 20);
            //
            // CmbMes
            //
            this.CmbMes.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbMes.Location = new System.Drawing.Point(108, 40);
            this.CmbMes.Name = "CmbMes";
            this.CmbMes.Size = new System.Drawing.Size(160, 21);
            //
            // CmbClasificacion
            //
            this.CmbClasificacion.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbClasificacion.Location = new System.Drawing.Point(108, 68);
            this.CmbClasificacion.Name = "CmbClasificacion";
            this.CmbClasificacion.Size = new System.Drawing.Size(160, 21);
            //
            // BtnImprimir
            //
            this.BtnImprimir.Location = new System.Drawing.Point(238, 120);
            this.BtnImprimir.Name = "BtnImprimir";
            this.BtnImprimir.Size = new System.Drawing.Size(90, 26);
            this.BtnImprimir.Text = "Imprimir";
            this.BtnImprimir.Click += new System.EventHandler(this.BtnImprimir_Click);
            //
            // FrmIfrsInformeResultado
            //
            this.ClientSize = new System.Drawing.Size(344, 160);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.LabelX2);
            this.Controls.Add(this.LabelX3);
            this.Controls.Add(this.TxtPeriodo);
            this.Controls.Add(this.CmbMes);
            this.Controls.Add(this.CmbClasificacion);
            this.Controls.Add(this.BtnImprimir);
            this.Name = "FrmIfrsInformeResultado";
            this.Text = "Estado de Resultados IFRS";
            this.ResumeLayout(false);
        }

        private DevComponents.DotNetBar.LabelX LabelX1;
        private DevComponents.DotNetBar.LabelX LabelX2;
        private DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.Editors.IntegerInput TxtPeriodo;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbMes;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbClasificacion;
        internal DevComponents.DotNetBar.ButtonX BtnImprimir;
    }
}
