using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmAfiUbicaciones : DevComponents.DotNetBar.Office2007Form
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
            this.TxtId = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtId.Name = "TxtId";
            this.TxtId.Location = new System.Drawing.Point(122, 12);
            this.TxtId.Size = new System.Drawing.Size(80, 20);
            this.TxtId.Leave += new EventHandler(this.TxtId_Leave);
            this.Controls.Add(this.TxtId);
            this.BtnBuscar = new DevComponents.DotNetBar.ButtonX();
            this.BtnBuscar.Name = "BtnBuscar";
            this.BtnBuscar.Text = "...";
            this.BtnBuscar.Location = new System.Drawing.Point(208, 12);
            this.BtnBuscar.Size = new System.Drawing.Size(30, 20);
            this.BtnBuscar.Click += new EventHandler(this.BtnBuscar_Click);
            this.Controls.Add(this.BtnBuscar);
            this.LabelX2 = new DevComponents.DotNetBar.LabelX();
            this.LabelX2.Text = "Nombre";
            this.LabelX2.Location = new System.Drawing.Point(12, 42);
            this.LabelX2.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX2);
            this.TxtNombre = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtNombre.Name = "TxtNombre";
            this.TxtNombre.Location = new System.Drawing.Point(122, 42);
            this.TxtNombre.Size = new System.Drawing.Size(250, 20);
            this.Controls.Add(this.TxtNombre);
            this.LabelX3 = new DevComponents.DotNetBar.LabelX();
            this.LabelX3.Text = "Dirección";
            this.LabelX3.Location = new System.Drawing.Point(12, 72);
            this.LabelX3.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX3);
            this.TxtDireccion = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtDireccion.Name = "TxtDireccion";
            this.TxtDireccion.Location = new System.Drawing.Point(122, 72);
            this.TxtDireccion.Size = new System.Drawing.Size(250, 20);
            this.Controls.Add(this.TxtDireccion);
            this.LabelX4 = new DevComponents.DotNetBar.LabelX();
            this.LabelX4.Text = "Ciudad";
            this.LabelX4.Location = new System.Drawing.Point(12, 102);
            this.LabelX4.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX4);
            this.TxtCiudad = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtCiudad.Name = "TxtCiudad";
            this.TxtCiudad.Location = new System.Drawing.Point(122, 102);
            this.TxtCiudad.Size = new System.Drawing.Size(150, 20);
            this.Controls.Add(this.TxtCiudad);
            this.LabelX5 = new DevComponents.DotNetBar.LabelX();
            this.LabelX5.Text = "País";
            this.LabelX5.Location = new System.Drawing.Point(12, 132);
            this.LabelX5.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX5);
            this.TxtPais = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtPais.Name = "TxtPais";
            this.TxtPais.Location = new System.Drawing.Point(122, 132);
            this.TxtPais.Size = new System.Drawing.Size(150, 20);
            this.Controls.Add(this.TxtPais);
            this.LabelX6 = new DevComponents.DotNetBar.LabelX();
            this.LabelX6.Text = "Sucursal";
            this.LabelX6.Location = new System.Drawing.Point(12, 162);
            this.LabelX6.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX6);
            this.TxtSucursal = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtSucursal.Name = "TxtSucursal";
            this.TxtSucursal.Location = new System.Drawing.Point(122, 162);
            this.TxtSucursal.Size = new System.Drawing.Size(80, 20);
            this.TxtSucursal.Leave += new EventHandler(this.TxtSucursal_Leave);
            this.Controls.Add(this.TxtSucursal);
            this.LblSucursal = new DevComponents.DotNetBar.LabelX();
            this.LblSucursal.Name = "LblSucursal";
            this.LblSucursal.Text = "";
            this.LblSucursal.Location = new System.Drawing.Point(208, 162);
            this.LblSucursal.Size = new System.Drawing.Size(170, 20);
            this.Controls.Add(this.LblSucursal);
            this.LabelX7 = new DevComponents.DotNetBar.LabelX();
            this.LabelX7.Text = "Tipo Ubicación";
            this.LabelX7.Location = new System.Drawing.Point(12, 192);
            this.LabelX7.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX7);
            this.TxtTipoUbicacion = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtTipoUbicacion.Name = "TxtTipoUbicacion";
            this.TxtTipoUbicacion.Location = new System.Drawing.Point(122, 192);
            this.TxtTipoUbicacion.Size = new System.Drawing.Size(80, 20);
            this.Controls.Add(this.TxtTipoUbicacion);
            this.BtnTipoUbicacion = new DevComponents.DotNetBar.ButtonX();
            this.BtnTipoUbicacion.Name = "BtnTipoUbicacion";
            this.BtnTipoUbicacion.Text = "...";
            this.BtnTipoUbicacion.Location = new System.Drawing.Point(208, 192);
            this.BtnTipoUbicacion.Size = new System.Drawing.Size(30, 20);
            this.BtnTipoUbicacion.Click += new EventHandler(this.BtnTipoUbicacion_Click);
            this.Controls.Add(this.BtnTipoUbicacion);
            this.BtnNuevo = new DevComponents.DotNetBar.ButtonX();
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.Text = "Nuevo";
            this.BtnNuevo.Location = new System.Drawing.Point(12, 222);
            this.BtnNuevo.Size = new System.Drawing.Size(80, 26);
            this.BtnNuevo.Click += new EventHandler(this.BtnNuevo_Click);
            this.Controls.Add(this.BtnNuevo);
            this.BtnGrabar = new DevComponents.DotNetBar.ButtonX();
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Location = new System.Drawing.Point(98, 222);
            this.BtnGrabar.Size = new System.Drawing.Size(80, 26);
            this.BtnGrabar.Click += new EventHandler(this.BtnGrabar_Click);
            this.Controls.Add(this.BtnGrabar);
            this.BtnEliminar = new DevComponents.DotNetBar.ButtonX();
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.Text = "Eliminar";
            this.BtnEliminar.Location = new System.Drawing.Point(184, 222);
            this.BtnEliminar.Size = new System.Drawing.Size(80, 26);
            this.BtnEliminar.Click += new EventHandler(this.BtnEliminar_Click);
            this.Controls.Add(this.BtnEliminar);
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Location = new System.Drawing.Point(270, 222);
            this.BtnSalir.Size = new System.Drawing.Size(80, 26);
            this.BtnSalir.Click += new EventHandler(this.BtnSalir_Click);
            this.Controls.Add(this.BtnSalir);
            this.ClientSize = new System.Drawing.Size(400, 260);
            this.Name = "FrmAfiUbicaciones";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Ubicaciones de Activos";
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtId;
        internal DevComponents.DotNetBar.ButtonX BtnBuscar;
        internal DevComponents.DotNetBar.LabelX LabelX2;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtNombre;
        internal DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDireccion;
        internal DevComponents.DotNetBar.LabelX LabelX4;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCiudad;
        internal DevComponents.DotNetBar.LabelX LabelX5;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtPais;
        internal DevComponents.DotNetBar.LabelX LabelX6;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtSucursal;
        internal DevComponents.DotNetBar.LabelX LblSucursal;
        internal DevComponents.DotNetBar.LabelX LabelX7;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtTipoUbicacion;
        internal DevComponents.DotNetBar.ButtonX BtnTipoUbicacion;
        internal DevComponents.DotNetBar.ButtonX BtnNuevo;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnEliminar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
