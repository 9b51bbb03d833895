using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmTipoFondos : DevComponents.DotNetBar.Office2007Form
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
            this.LabelX1.Text = "Código";
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX1);
            this.TxtCodigo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtCodigo.Name = "TxtCodigo";
            this.TxtCodigo.Location = new System.Drawing.Point(122, 12);
            this.TxtCodigo.Size = new System.Drawing.Size(80, 20);
            this.TxtCodigo.Leave += new EventHandler(this.TxtCodigo_Leave);
            this.Controls.Add(this.TxtCodigo);
            this.LabelX2 = new DevComponents.DotNetBar.LabelX();
            this.LabelX2.Text = "Descripción";
            this.LabelX2.Location = new System.Drawing.Point(12, 42);
            this.LabelX2.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX2);
            this.TxtDescripcion = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtDescripcion.Name = "TxtDescripcion";
            this.TxtDescripcion.Location = new System.Drawing.Point(122, 42);
            this.TxtDescripcion.Size = new System.Drawing.Size(300, 20);
            this.Controls.Add(this.TxtDescripcion);
            this.LabelX3 = new DevComponents.DotNetBar.LabelX();
            this.LabelX3.Text = "Cuenta";
            this.LabelX3.Location = new System.Drawing.Point(12, 72);
            this.LabelX3.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX3);
            this.TxtCuenta = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtCuenta.Name = "TxtCuenta";
            this.TxtCuenta.Location = new System.Drawing.Point(122, 72);
            this.TxtCuenta.Size = new System.Drawing.Size(110, 20);
            this.TxtCuenta.Leave += new EventHandler(this.TxtCuenta_Leave);
            this.Controls.Add(this.TxtCuenta);
            this.LblCuenta = new DevComponents.DotNetBar.LabelX();
            this.LblCuenta.Name = "LblCuenta";
            this.LblCuenta.Text = "";
            this.LblCuenta.Location = new System.Drawing.Point(238, 72);
            this.LblCuenta.Size = new System.Drawing.Size(200, 20);
            this.Controls.Add(this.LblCuenta);
            this.LabelX4 = new DevComponents.DotNetBar.LabelX();
            this.LabelX4.Text = "Unidad Negocio";
            this.LabelX4.Location = new System.Drawing.Point(12, 102);
            this.LabelX4.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX4);
            this.CmbUnidad = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.CmbUnidad.Name = "CmbUnidad";
            this.CmbUnidad.Location = new System.Drawing.Point(122, 102);
            this.CmbUnidad.Size = new System.Drawing.Size(200, 20);
            this.CmbUnidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.Controls.Add(this.CmbUnidad);
            this.LabelX5 = new DevComponents.DotNetBar.LabelX();
            this.LabelX5.Text = "Item";
            this.LabelX5.Location = new System.Drawing.Point(12, 132);
            this.LabelX5.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX5);
            this.CmbItem = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.CmbItem.Name = "CmbItem";
            this.CmbItem.Location = new System.Drawing.Point(122, 132);
            this.CmbItem.Size = new System.Drawing.Size(200, 20);
            this.CmbItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.Controls.Add(this.CmbItem);
            this.LabelX6 = new DevComponents.DotNetBar.LabelX();
            this.LabelX6.Text = "Tipo Documento";
            this.LabelX6.Location = new System.Drawing.Point(12, 162);
            this.LabelX6.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX6);
            this.TxtTipoDoc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtTipoDoc.Name = "TxtTipoDoc";
            this.TxtTipoDoc.Location = new System.Drawing.Point(122, 162);
            this.TxtTipoDoc.Size = new System.Drawing.Size(60, 20);
            this.Controls.Add(this.TxtTipoDoc);
            this.BtnNuevo = new DevComponents.DotNetBar.ButtonX();
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.Text = "Nuevo";
            this.BtnNuevo.Location = new System.Drawing.Point(12, 192);
            this.BtnNuevo.Size = new System.Drawing.Size(80, 26);
            this.BtnNuevo.Click += new EventHandler(this.BtnNuevo_Click);
            this.Controls.Add(this.BtnNuevo);
            this.BtnGrabar = new DevComponents.DotNetBar.ButtonX();
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Location = new System.Drawing.Point(98, 192);
            this.BtnGrabar.Size = new System.Drawing.Size(80, 26);
            this.BtnGrabar.Click += new EventHandler(this.BtnGrabar_Click);
            this.Controls.Add(this.BtnGrabar);
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Location = new System.Drawing.Point(184, 192);
            this.BtnSalir.Size = new System.Drawing.Size(80, 26);
            this.BtnSalir.Click += new EventHandler(this.BtnSalir_Click);
            this.Controls.Add(this.BtnSalir);
            this.ClientSize = new System.Drawing.Size(460, 230);
            this.Name = "FrmTipoFondos";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Tipos de Fondo";
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCodigo;
        internal DevComponents.DotNetBar.LabelX LabelX2;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDescripcion;
        internal DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCuenta;
        internal DevComponents.DotNetBar.LabelX LblCuenta;
        internal DevComponents.DotNetBar.LabelX LabelX4;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbUnidad;
        internal DevComponents.DotNetBar.LabelX LabelX5;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbItem;
        internal DevComponents.DotNetBar.LabelX LabelX6;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtTipoDoc;
        internal DevComponents.DotNetBar.ButtonX BtnNuevo;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
