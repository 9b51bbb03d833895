using System.Windows.Forms;

namespace Contabilidad
{
    public partial class frmLibroCaja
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
            this.TxtRut = new DevComponents.Editors.IntegerInput();
            this.CmbLibro = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.ChkMembrete = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.ChkFolio = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.TxtFolioDesde = new DevComponents.Editors.IntegerInput();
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
            this.LabelX3.Text = "Rut (0 todos)";
            //
            // LabelX4
            //
            this.LabelX4.Location = new System.Drawing.Point(12, 96);
            this.LabelX4.Size = new System.Drawing.Size(90, 20);
            this.LabelX4.Text = "Libro";
            //
            // LabelX5
            //
            this.LabelX5.Location = new System.Drawing.Point(12, 180);
            this.LabelX5.Size = new System.Drawing.Size(90, 20);
            this.LabelX5.Text = "Folio desde";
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
            // TxtRut
            //
            this.TxtRut.Location = new System.Drawing.Point(108, 68);
            this.TxtRut.Name = "TxtRut";
            this.TxtRut.Size = new System.Drawing.Size(110, 20);
            //
            // CmbLibro
            //
            this.CmbLibro.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbLibro.Location = new System.Drawing.Point(108, 96);
            this.CmbLibro.Name = "CmbLibro";
            this.CmbLibro.Size = new System.Drawing.Size(220, 21);
            //
            // ChkMembrete
            //
            this.ChkMembrete.Location = new System.Drawing.Point(108, 124);
            this.ChkMembrete.Name = "ChkMembrete";
            this.ChkMembrete.Size = new System.Drawing.Size(200, 20);
            this.ChkMembrete.Text = "Membrete";
            this.ChkMembrete.Checked = true;
            //
            // ChkFolio
            //
            this.ChkFolio.Location = new System.Drawing.Point(108, 152);
            this.ChkFolio.Name = "ChkFolio";
            this.ChkFolio.Size = new System.Drawing.Size(200, 20);
            this.ChkFolio.Text = "Folio";
            //
            // TxtFolioDesde
            //
            this.TxtFolioDesde.Location = new System.Drawing.Point(108, 180);
            this.TxtFolioDesde.Name = "TxtFolioDesde";
            this.TxtFolioDesde.Size = new System.Drawing.Size(110, 20);
            this.TxtFolioDesde.Value = 1;
            //
            // BtnImprimir
            //
            this.BtnImprimir.Location = new System.Drawing.Point(238, 212);
            this.BtnImprimir.Name = "BtnImprimir";
            this.BtnImprimir.Size = new System.Drawing.Size(90, 26);
            this.BtnImprimir.Text = "Imprimir";
            this.BtnImprimir.Click += new System.EventHandler(this.BtnImprimir_Click);
            //
            // frmLibroCaja
            //
            this.ClientSize = new System.Drawing.Size(344, 250);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.LabelX2);
            this.Controls.Add(this.LabelX3);
            this.Controls.Add(this.LabelX4);
            this.Controls.Add(this.LabelX5);
            this.Controls.Add(this.DtpDesde);
            this.Controls.Add(this.DtpHasta);
            this.Controls.Add(this.TxtRut);
            this.Controls.Add(this.CmbLibro);
            this.Controls.Add(this.ChkMembrete);
            this.Controls.Add(this.ChkFolio);
            this.Controls.Add(this.TxtFolioDesde);
            this.Controls.Add(this.BtnImprimir);
            this.Name = "frmLibroCaja";
            this.Text = "Libro de Caja";
            this.ResumeLayout(false);
        }

        private DevComponents.DotNetBar.LabelX LabelX1;
        private DevComponents.DotNetBar.LabelX LabelX2;
        private DevComponents.DotNetBar.LabelX LabelX3;
        private DevComponents.DotNetBar.LabelX LabelX4;
        private DevComponents.DotNetBar.LabelX LabelX5;
        internal DevComponents.Editors.DateTimeAdv.DateTimeInput DtpDesde;
        internal DevComponents.Editors.DateTimeAdv.DateTimeInput DtpHasta;
        internal DevComponents.Editors.IntegerInput TxtRut;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbLibro;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkMembrete;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkFolio;
        internal DevComponents.Editors.IntegerInput TxtFolioDesde;
        internal DevComponents.DotNetBar.ButtonX BtnImprimir;
    }
}
