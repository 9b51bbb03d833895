using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmInformeUnidadItem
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
            this.DtpDesde = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.LabelX2 = new DevComponents.DotNetBar.LabelX();
            this.DtpHasta = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.LabelX3 = new DevComponents.DotNetBar.LabelX();
            this.TxtCuentaIni = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX4 = new DevComponents.DotNetBar.LabelX();
            this.TxtCuentaFin = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX5 = new DevComponents.DotNetBar.LabelX();
            this.CmbUnidadIni = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.LabelX6 = new DevComponents.DotNetBar.LabelX();
            this.CmbUnidadFin = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.LabelX7 = new DevComponents.DotNetBar.LabelX();
            this.CmbItemIni = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.LabelX8 = new DevComponents.DotNetBar.LabelX();
            this.CmbItemFin = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.LabelX9 = new DevComponents.DotNetBar.LabelX();
            this.CmbCondicion = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.ChkSoloSaldo = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.BtnImprimir = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            //
            // LabelX1
            //
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(100, 20);
            this.LabelX1.Text = "Desde";
            //
            // DtpDesde
            //
            this.DtpDesde.Location = new System.Drawing.Point(118, 12);
            this.DtpDesde.Name = "DtpDesde";
            this.DtpDesde.Size = new System.Drawing.Size(110, 20);
            //
            // LabelX2
            //
            this.LabelX2.Location = new System.Drawing.Point(12, 40);
            this.LabelX2.Size = new System.Drawing.Size(100, 20);
            this.LabelX2.Text = "Hasta";
            //
            // DtpHasta
            //
            this.DtpHasta.Location = new System.Drawing.Point(118, 40);
            this.DtpHasta.Name = "DtpHasta";
            this.DtpHasta.Size = new System.Drawing.Size(110, 20);
            //
            // LabelX3
            //
            this.LabelX3.Location = new System.Drawing.Point(12, 68);
            this.LabelX3.Size = new System.Drawing.Size(100, 20);
            this.LabelX3.Text = "Cuenta Inicial";
            //
            // TxtCuentaIni
            //
            this.TxtCuentaIni.Location = new System.Drawing.Point(118, 68);
            this.TxtCuentaIni.Name = "TxtCuentaIni";
            this.TxtCuentaIni.Size = new System.Drawing.Size(110, 20);
            this.TxtCuentaIni.Text = "0";
            //
            // LabelX4
            //
            this.LabelX4.Location = new System.Drawing.Point(12, 96);
            this.LabelX4.Size = new System.Drawing.Size(100, 20);
            this.LabelX4.Text = "Cuenta Final";
            //
            // TxtCuentaFin
            //
            this.TxtCuentaFin.Location = new System.Drawing.Point(118, 96);
            this.TxtCuentaFin.Name = "TxtCuentaFin";
            this.TxtCuentaFin.Size = new System.Drawing.Size(110, 20);
            this.TxtCuentaFin.Text = "99999999";
            //
            // LabelX5
            //
            this.LabelX5.Location = new System.Drawing.Point(12, 124);
            this.LabelX5.Size = new System.Drawing.Size(100, 20);
            this.LabelX5.Text = "U. Negocio Inicial";
            //
            // CmbUnidadIni
            //
            this.CmbUnidadIni.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbUnidadIni.Location = new System.Drawing.Point(118, 124);
            this.CmbUnidadIni.Name = "CmbUnidadIni";
            this.CmbUnidadIni.Size = new System.Drawing.Size(230, 21);
            //
            // LabelX6
            //
            this.LabelX6.Location = new System.Drawing.Point(12, 152);
            this.LabelX6.Size = new System.Drawing.Size(100, 20);
            this.LabelX6.Text = "U. Negocio Final";
            //
            // CmbUnidadFin
            //
            this.CmbUnidadFin.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbUnidadFin.Location = new System.Drawing.Point(118, 152);
            this.CmbUnidadFin.Name = "CmbUnidadFin";
            this.CmbUnidadFin.Size = new System.Drawing.Size(230, 21);
            //
            // LabelX7
            //
            this.LabelX7.Location = new System.Drawing.Point(12, 180);
            this.LabelX7.Size = new System.Drawing.Size(100, 20);
            this.LabelX7.Text = "Item Inicial";
            //
            // CmbItemIni
            //
            this.CmbItemIni.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbItemIni.Location = new System.Drawing.Point(118, 180);
            this.CmbItemIni.Name = "CmbItemIni";
            this.CmbItemIni.Size = new System.Drawing.Size(230, 21);
            //
            // LabelX8
            //
            this.LabelX8.Location = new System.Drawing.Point(12, 208);
            this.LabelX8.Size = new System.Drawing.Size(100, 20);
            this.LabelX8.Text = "Item Final";
            //
            // CmbItemFin
            //
            this.CmbItemFin.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbItemFin.Location = new System.Drawing.Point(118, 208);
            this.CmbItemFin.Name = "CmbItemFin";
            this.CmbItemFin.Size = new System.Drawing.Size(230, 21);
            //
            // LabelX9
            //
            this.LabelX9.Location = new System.Drawing.Point(12, 236);
            this.LabelX9.Size = new System.Drawing.Size(100, 20);
            this.LabelX9.Text = "Informe";
            //
            // CmbCondicion
            //
            this.CmbCondicion.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbCondicion.Location = new System.Drawing.Point(118, 236);
            this.CmbCondicion.Name = "CmbCondicion";
            this.CmbCondicion.Size = new System.Drawing.Size(230, 21);
            //
            // ChkSoloSaldo
            //
            this.ChkSoloSaldo.Location = new System.Drawing.Point(118, 264);
            this.ChkSoloSaldo.Name = "ChkSoloSaldo";
            this.ChkSoloSaldo.Size = new System.Drawing.Size(200, 20);
            this.ChkSoloSaldo.Text = "Solo con saldo";
            //
            // BtnImprimir
            //
            this.BtnImprimir.Location = new System.Drawing.Point(258, 294);
            this.BtnImprimir.Name = "BtnImprimir";
            this.BtnImprimir.Size = new System.Drawing.Size(90, 26);
            this.BtnImprimir.Text = "Imprimir";
            this.BtnImprimir.Click += new System.EventHandler(this.BtnImprimir_Click);
            //
            // FrmInformeUnidadItem
            //
            this.ClientSize = new System.Drawing.Size(364, 334);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.DtpDesde);
            this.Controls.Add(this.LabelX2);
            this.Controls.Add(this.DtpHasta);
            this.Controls.Add(this.LabelX3);
            this.Controls.Add(this.TxtCuentaIni);
            this.Controls.Add(this.LabelX4);
            this.Controls.Add(this.TxtCuentaFin);
            this.Controls.Add(this.LabelX5);
            this.Controls.Add(this.CmbUnidadIni);
            this.Controls.Add(this.LabelX6);
            this.Controls.Add(this.CmbUnidadFin);
            this.Controls.Add(this.LabelX7);
            this.Controls.Add(this.CmbItemIni);
            this.Controls.Add(this.LabelX8);
            this.Controls.Add(this.CmbItemFin);
            this.Controls.Add(this.LabelX9);
            this.Controls.Add(this.CmbCondicion);
            this.Controls.Add(this.ChkSoloSaldo);
            this.Controls.Add(this.BtnImprimir);
            this.Name = "FrmInformeUnidadItem";
            this.Text = "Análisis por U. de Negocio/Item";
            this.ResumeLayout(false);
        }

        private DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.Editors.DateTimeAdv.DateTimeInput DtpDesde;
        private DevComponents.DotNetBar.LabelX LabelX2;
        internal DevComponents.Editors.DateTimeAdv.DateTimeInput DtpHasta;
        private DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCuentaIni;
        private DevComponents.DotNetBar.LabelX LabelX4;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCuentaFin;
        private DevComponents.DotNetBar.LabelX LabelX5;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbUnidadIni;
        private DevComponents.DotNetBar.LabelX LabelX6;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbUnidadFin;
        private DevComponents.DotNetBar.LabelX LabelX7;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbItemIni;
        private DevComponents.DotNetBar.LabelX LabelX8;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbItemFin;
        private DevComponents.DotNetBar.LabelX LabelX9;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbCondicion;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkSoloSaldo;
        internal DevComponents.DotNetBar.ButtonX BtnImprimir;
    }
}
