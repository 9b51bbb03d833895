using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmBalanceGeneral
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
            this.DtpDesde = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.DtpHasta = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.CmbUnidadIni = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.CmbUnidadFin = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.CmbSucursal = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.BtnImprimir = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            //
            // LabelX1
            //
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(90, 20);
            this.LabelX1.Text = "Desde";
            //
            // LabelX2
            //
            this.LabelX2.Location = new System.Drawing.Point(12, 40);
            this.LabelX2.Size = new System.Drawing.Size(90, 20);
            this.LabelX2.Text = "Hasta";
            //
            // LabelX3
            //
            this.LabelX3.Location = new System.Drawing.Point(12, 68);
            this.LabelX3.Size = new System.Drawing.Size(90, 20);
            this.LabelX3.Text = "U. Negocio Inicial";
            //
            // LabelX4
            //
            this.LabelX4.Location = new System.Drawing.Point(12, 96);
            this.LabelX4.Size = new System.Drawing.Size(90, 20);
            this.LabelX4.Text = "U. Negocio Final";
            //
            // LabelX5
            //
            this.LabelX5.Location = new System.Drawing.Point(12, 124);
            this.LabelX5.Size = new System.Drawing.Size(90, 20);
            this.LabelX5.Text = "Sucursal";
            //
            // DtpDesde
            //
            this.DtpDesde.Location = new System.Drawing.Point(108, 12);
            this.DtpDesde.Name = "DtpDesde";
            this.DtpDesde.Size = new System.Drawing.Size(110, 20);
            //
            // DtpHasta
            //
            this.DtpHasta.Location = new System.Drawing.Point(108, 40);
            this.DtpHasta.Name = "DtpHasta";
            this.DtpHasta.Size = new System.Drawing.Size(110, 20);
            //
            // CmbUnidadIni
            //
            this.CmbUnidadIni.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbUnidadIni.Location = new System.Drawing.Point(108, 68);
            this.CmbUnidadIni.Name = "CmbUnidadIni";
            this.CmbUnidadIni.Size = new System.Drawing.Size(220, 21);
            //
            // CmbUnidadFin
            //
            this.CmbUnidadFin.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbUnidadFin.Location = new System.Drawing.Point(108, 96);
            this.CmbUnidadFin.Name = "CmbUnidadFin";
            this.CmbUnidadFin.Size = new System.Drawing.Size(220, 21);
            //
            // CmbSucursal
            //
            this.CmbSucursal.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbSucursal.Location = new System.Drawing.Point(108, 124);
            this.CmbSucursal.Name = "CmbSucursal";
            this.CmbSucursal.Size = new System.Drawing.Size(220, 21);
            //
            // BtnImprimir
            //
            this.BtnImprimir.Location = new System.Drawing.Point(238, 160);
            this.BtnImprimir.Name = "BtnImprimir";
            this.BtnImprimir.Size = new System.Drawing.Size(90, 26);
            this.BtnImprimir.Text = "Imprimir";
            this.BtnImprimir.Click += new System.EventHandler(this.BtnImprimir_Click);
            //
            // FrmBalanceGeneral
            //
            this.ClientSize = new System.Drawing.Size(344, 200);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.LabelX2);
            this.Controls.Add(this.LabelX3);
            this.Controls.Add(this.LabelX4);
            this.Controls.Add(this.LabelX5);
            this.Controls.Add(this.DtpDesde);
            this.Controls.Add(this.DtpHasta);
            this.Controls.Add(this.CmbUnidadIni);
            this.Controls.Add(this.CmbUnidadFin);
            this.Controls.Add(this.CmbSucursal);
            this.Controls.Add(this.BtnImprimir);
            this.Name = "FrmBalanceGeneral";
            this.Text = "Balance General";
            this.ResumeLayout(false);
        }

        private DevComponents.DotNetBar.LabelX LabelX1;
        private DevComponents.DotNetBar.LabelX LabelX2;
        private DevComponents.DotNetBar.LabelX LabelX3;
        private DevComponents.DotNetBar.LabelX LabelX4;
        private DevComponents.DotNetBar.LabelX LabelX5;
        internal DevComponents.Editors.DateTimeAdv.DateTimeInput DtpDesde;
        internal DevComponents.Editors.DateTimeAdv.DateTimeInput DtpHasta;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbUnidadIni;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbUnidadFin;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbSucursal;
        internal DevComponents.DotNetBar.ButtonX BtnImprimir;
    }
}
