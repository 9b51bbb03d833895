using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmLibroMayor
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
            this.TxtCuenta = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblDescripcion = new DevComponents.DotNetBar.LabelX();
            this.DtpDesde = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.DtpHasta = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.BtnConsultar = new DevComponents.DotNetBar.ButtonX();
            this.DgvMayor = new DevComponents.DotNetBar.Controls.DataGridViewX();
            this.SuspendLayout();
            //
            // LabelX1
            //
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(60, 20);
            this.LabelX1.Text = "Cuenta";
            //
            // LabelX2
            //
            this.LabelX2.Location = new System.Drawing.Point(12, 40);
            this.LabelX2.Size = new System.Drawing.Size(60, 20);
            this.LabelX2.Text = "Desde";
            //
            // LabelX3
            //
            this.LabelX3.Location = new System.Drawing.Point(200, 40);
            this.LabelX3.Size = new System.Drawing.Size(60, 20);
            this.LabelX3.Text = "Hasta";
            //
            // TxtCuenta
            //
            this.TxtCuenta.Location = new System.Drawing.Point(78, 12);
            this.TxtCuenta.Name = "TxtCuenta";
            this.TxtCuenta.Size = new System.Drawing.Size(110, 20);
            //
            // LblDescripcion
            //
            this.LblDescripcion.Location = new System.Drawing.Point(200, 12);
            this.LblDescripcion.Size = new System.Drawing.Size(400, 20);
            this.LblDescripcion.Text = "";
            //
            // DtpDesde
            //
            this.DtpDesde.Location = new System.Drawing.Point(78, 40);
            this.DtpDesde.Name = "DtpDesde";
            this.DtpDesde.Size = new System.Drawing.Size(110, 20);
            //
            // DtpHasta
            //
            this.DtpHasta.Location = new System.Drawing.Point(266, 40);
            this.DtpHasta.Name = "DtpHasta";
            this.DtpHasta.Size = new System.Drawing.Size(110, 20);
            //
            // BtnConsultar
            //
            this.BtnConsultar.Location = new System.Drawing.Point(390, 38);
            this.BtnConsultar.Name = "BtnConsultar";
            this.BtnConsultar.Size = new System.Drawing.Size(90, 24);
            this.BtnConsultar.Text = "Consultar";
            this.BtnConsultar.Click += new System.EventHandler(this.BtnConsultar_Click);
            //
            // DgvMayor
            //
            this.DgvMayor.AllowUserToAddRows = false;
            this.DgvMayor.ReadOnly = true;
            this.DgvMayor.Location = new System.Drawing.Point(12, 72);
            this.DgvMayor.Name = "DgvMayor";
            this.DgvMayor.Size = new System.Drawing.Size(736, 376);
            this.DgvMayor.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            //
            // FrmLibroMayor
            //
            this.ClientSize = new System.Drawing.Size(760, 460);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.LabelX2);
            this.Controls.Add(this.LabelX3);
            this.Controls.Add(this.TxtCuenta);
            this.Controls.Add(this.LblDescripcion);
            this.Controls.Add(this.DtpDesde);
            this.Controls.Add(this.DtpHasta);
            this.Controls.Add(this.BtnConsultar);
            this.Controls.Add(this.DgvMayor);
            this.Name = "FrmLibroMayor";
            this.Text = "Libro Mayor";
            this.ResumeLayout(false);
        }

        private DevComponents.DotNetBar.LabelX LabelX1;
        private DevComponents.DotNetBar.LabelX LabelX2;
        private DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCuenta;
        internal DevComponents.DotNetBar.LabelX LblDescripcion;
        internal DevComponents.Editors.DateTimeAdv.DateTimeInput DtpDesde;
        internal DevComponents.Editors.DateTimeAdv.DateTimeInput DtpHasta;
        internal DevComponents.DotNetBar.ButtonX BtnConsultar;
        internal DevComponents.DotNetBar.Controls.DataGridViewX DgvMayor;
    }
}
