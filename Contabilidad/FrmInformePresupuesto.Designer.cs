using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmInformePresupuesto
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
            this.LabelX4 = new DevComponents.DotNetBar.LabelX();
            this.LabelX5 = new DevComponents.DotNetBar.LabelX();
            this.LabelX6 = new DevComponents.DotNetBar.LabelX();
            this.TxtPeriodo = new DevComponents.Editors.IntegerInput();
            this.CmbMes = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.CmbCodUniNeg = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.CmbItem = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.txtNumero = new TextBox();
            this.BtnGrupo = new DevComponents.DotNetBar.ButtonX();
            this.txtdescripcion = new TextBox();
            this.txtNumero2 = new TextBox();
            this.BtnGrupo2 = new DevComponents.DotNetBar.ButtonX();
            this.txtdescripcion2 = new TextBox();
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
            this.LabelX3.Text = "U. de Negocio";
            //
            // LabelX4
            //
            this.LabelX4.Location = new System.Drawing.Point(12, 96);
            this.LabelX4.Size = new System.Drawing.Size(90, 20);
            this.LabelX4.Text = "Item";
            //
            // LabelX5
            //
            this.LabelX5.Location = new System.Drawing.Point(12, 124);
            this.LabelX5.Size = new System.Drawing.Size(90, 20);
            this.LabelX5.Text = "Grupo Inicial";
            //
            // LabelX6
            //
            this.LabelX6.Location = new System.Drawing.Point(12, 152);
            this.LabelX6.Size = new System.Drawing.Size(90, 20);
            this.LabelX6.Text = "Grupo Final";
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
            // CmbCodUniNeg
            //
            this.CmbCodUniNeg.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbCodUniNeg.Location = new System.Drawing.Point(108, 68);
            this.CmbCodUniNeg.Name = "CmbCodUniNeg";
            this.CmbCodUniNeg.Size = new System.Drawing.Size(240, 21);
            //
            // CmbItem
            //
            this.CmbItem.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbItem.Location = new System.Drawing.Point(108, 96);
            this.CmbItem.Name = "CmbItem";
            this.CmbItem.Size = new System.Drawing.Size(240, 21);
            //
            // txtNumero
            //
            this.txtNumero.Location = new System.Drawing.Point(108, 124);
            this.txtNumero.Name = "txtNumero";
            this.txtNumero.Size = new System.Drawing.Size(80, 20);
            this.txtNumero.Text = "0";
            this.txtNumero.Leave += new System.EventHandler(this.txtNumero_Leave);
            //
            // BtnGrupo
            //
            this.BtnGrupo.Location = new System.Drawing.Point(192, 123);
            this.BtnGrupo.Name = "BtnGrupo";
            this.BtnGrupo.Size = new System.Drawing.Size(26, 22);
            this.BtnGrupo.Text = "...";
            this.BtnGrupo.Click += new System.EventHandler(this.BtnGrupo_Click);
            //
            // txtdescripcion
            //
            this.txtdescripcion.Location = new System.Drawing.Point(222, 124);
            this.txtdescripcion.Name = "txtdescripcion";
            this.txtdescripcion.Size = new System.Drawing.Size(230, 20);
            this.txtdescripcion.ReadOnly = true;
            //
            // txtNumero2
            //
            this.txtNumero2.Location = new System.Drawing.Point(108, 152);
            this.txtNumero2.Name = "txtNumero2";
            this.txtNumero2.Size = new System.Drawing.Size(80, 20);
            this.txtNumero2.Text = "99999999";
            this.txtNumero2.Leave += new System.EventHandler(this.txtNumero2_Leave);
            //
            // BtnGrupo2
            //
            this.BtnGrupo2.Location = new System.Drawing.Point(192, 151);
            this.BtnGrupo2.Name = "BtnGrupo2";
            this.BtnGrupo2.Size = new System.Drawing.Size(26, 22);
            this.BtnGrupo2.Text = "...";
            this.BtnGrupo2.Click += new System.EventHandler(this.BtnGrupo2_Click);
            //
            // txtdescripcion2
            //
            this.txtdescripcion2.Location = new System.Drawing.Point(222, 152);
            this.txtdescripcion2.Name = "txtdescripcion2";
            this.txtdescripcion2.Size = new System.Drawing.Size(230, 20);
            this.txtdescripcion2.ReadOnly = true;
            //
            // BtnImprimir
            //
            this.BtnImprimir.Location = new System.Drawing.Point(362, 212);
            this.BtnImprimir.Name = "BtnImprimir";
            this.BtnImprimir.Size = new System.Drawing.Size(90, 26);
            this.BtnImprimir.Text = "Imprimir";
            this.BtnImprimir.Click += new System.EventHandler(this.BtnImprimir_Click);
            //
            // FrmInformePresupuesto
            //
            this.ClientSize = new System.Drawing.Size(470, 250);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.LabelX2);
            this.Controls.Add(this.LabelX3);
            this.Controls.Add(this.LabelX4);
            this.Controls.Add(this.LabelX5);
            this.Controls.Add(this.LabelX6);
            this.Controls.Add(this.TxtPeriodo);
            this.Controls.Add(this.CmbMes);
            this.Controls.Add(this.CmbCodUniNeg);
            this.Controls.Add(this.CmbItem);
            this.Controls.Add(this.txtNumero);
            this.Controls.Add(this.BtnGrupo);
            this.Controls.Add(this.txtdescripcion);
            this.Controls.Add(this.txtNumero2);
            this.Controls.Add(this.BtnGrupo2);
            this.Controls.Add(this.txtdescripcion2);
            this.Controls.Add(this.BtnImprimir);
            this.Name = "FrmInformePresupuesto";
            this.Text = "Informe Presupuesto";
            this.ResumeLayout(false);
        }

        private DevComponents.DotNetBar.LabelX LabelX1;
        private DevComponents.DotNetBar.LabelX LabelX2;
        private DevComponents.DotNetBar.LabelX LabelX3;
        private DevComponents.DotNetBar.LabelX LabelX4;
        private DevComponents.DotNetBar.LabelX LabelX5;
        private DevComponents.DotNetBar.LabelX LabelX6;
        public DevComponents.Editors.IntegerInput TxtPeriodo;
        public DevComponents.DotNetBar.Controls.ComboBoxEx CmbMes;
        public DevComponents.DotNetBar.Controls.ComboBoxEx CmbCodUniNeg;
        public DevComponents.DotNetBar.Controls.ComboBoxEx CmbItem;
        public TextBox txtNumero;
        internal DevComponents.DotNetBar.ButtonX BtnGrupo;
        public TextBox txtdescripcion;
        public TextBox txtNumero2;
        internal DevComponents.DotNetBar.ButtonX BtnGrupo2;
        public TextBox txtdescripcion2;
        internal DevComponents.DotNetBar.ButtonX BtnImprimir;
    }
}
