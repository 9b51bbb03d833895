using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmCentralizacionPagos : DevComponents.DotNetBar.Office2007Form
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
            this.LabelX1 = new DevComponents.DotNetBar.LabelX();
            this.LabelX2 = new DevComponents.DotNetBar.LabelX();
            this.LabelX3 = new DevComponents.DotNetBar.LabelX();
            this.LabelX4 = new DevComponents.DotNetBar.LabelX();
            this.LabelX5 = new DevComponents.DotNetBar.LabelX();
            this.DtpFecIni = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.DtpFecFin = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.TxtSucursal = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtUnidad = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtCierre = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.BtnCierre = new DevComponents.DotNetBar.ButtonX();
            this.BtnGenerar = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            this.LabelX1.Text = "Desde";
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(90, 20);
            this.DtpFecIni.Name = "DtpFecIni";
            this.DtpFecIni.Format = DateTimePickerFormat.Short;
            this.DtpFecIni.Location = new System.Drawing.Point(110, 12);
            this.DtpFecIni.Size = new System.Drawing.Size(110, 20);
            this.LabelX2.Text = "Hasta";
            this.LabelX2.Location = new System.Drawing.Point(12, 40);
            this.LabelX2.Size = new System.Drawing.Size(90, 20);
            this.DtpFecFin.Name = "DtpFecFin";
            this.DtpFecFin.Format = DateTimePickerFormat.Short;
            this.DtpFecFin.Location = new System.Drawing.Point(110, 40);
            this.DtpFecFin.Size = new System.Drawing.Size(110, 20);
            this.LabelX3.Text = "Sucursal";
            this.LabelX3.Location = new System.Drawing.Point(12, 68);
            this.LabelX3.Size = new System.Drawing.Size(90, 20);
            this.TxtSucursal.Name = "TxtSucursal";
            this.TxtSucursal.Location = new System.Drawing.Point(110, 68);
            this.TxtSucursal.Size = new System.Drawing.Size(60, 20);
            this.LabelX4.Text = "Unidad Negocio";
            this.LabelX4.Location = new System.Drawing.Point(12, 96);
            this.LabelX4.Size = new System.Drawing.Size(90, 20);
            this.TxtUnidad.Name = "TxtUnidad";
            this.TxtUnidad.Location = new System.Drawing.Point(110, 96);
            this.TxtUnidad.Size = new System.Drawing.Size(60, 20);
            this.LabelX5.Text = "Cierre";
            this.LabelX5.Location = new System.Drawing.Point(12, 124);
            this.LabelX5.Size = new System.Drawing.Size(90, 20);
            this.TxtCierre.Name = "TxtCierre";
            this.TxtCierre.Location = new System.Drawing.Point(110, 124);
            this.TxtCierre.Size = new System.Drawing.Size(60, 20);
            this.BtnCierre.Name = "BtnCierre";
            this.BtnCierre.Text = "...";
            this.BtnCierre.Location = new System.Drawing.Point(175, 123);
            this.BtnCierre.Size = new System.Drawing.Size(30, 22);
            this.BtnCierre.Click += new EventHandler(this.BtnCierre_Click);
            this.BtnGenerar.Name = "BtnGenerar";
            this.BtnGenerar.Text = "Generar";
            this.BtnGenerar.Location = new System.Drawing.Point(110, 160);
            this.BtnGenerar.Size = new System.Drawing.Size(110, 26);
            this.BtnGenerar.Click += new EventHandler(this.BtnGenerar_Click);
            this.ClientSize = new System.Drawing.Size(260, 200);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.DtpFecIni);
            this.Controls.Add(this.LabelX2);
            this.Controls.Add(this.DtpFecFin);
            this.Controls.Add(this.LabelX3);
            this.Controls.Add(this.TxtSucursal);
            this.Controls.Add(this.LabelX4);
            this.Controls.Add(this.TxtUnidad);
            this.Controls.Add(this.LabelX5);
            this.Controls.Add(this.TxtCierre);
            this.Controls.Add(this.BtnCierre);
            this.Controls.Add(this.BtnGenerar);
            this.Name = "FrmCentralizacionPagos";
            this.Text = "Centralización Pagos";
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.DotNetBar.LabelX LabelX2;
        internal DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.DotNetBar.LabelX LabelX4;
        internal DevComponents.DotNetBar.LabelX LabelX5;
        internal DevComponents.Editors.DateTimeAdv.DateTimeInput DtpFecIni;
        internal DevComponents.Editors.DateTimeAdv.DateTimeInput DtpFecFin;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtSucursal;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtUnidad;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCierre;
        internal DevComponents.DotNetBar.ButtonX BtnCierre;
        internal DevComponents.DotNetBar.ButtonX BtnGenerar;
    }
}
