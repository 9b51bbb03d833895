using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmAfiEstados : DevComponents.DotNetBar.Office2007Form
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
            this.LabelX3.Text = "Descripción";
            this.LabelX3.Location = new System.Drawing.Point(12, 72);
            this.LabelX3.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX3);
            this.TxtDescripcion = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtDescripcion.Name = "TxtDescripcion";
            this.TxtDescripcion.Location = new System.Drawing.Point(122, 72);
            this.TxtDescripcion.Size = new System.Drawing.Size(250, 20);
            this.Controls.Add(this.TxtDescripcion);
            this.BtnNuevo = new DevComponents.DotNetBar.ButtonX();
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.Text = "Nuevo";
            this.BtnNuevo.Location = new System.Drawing.Point(12, 102);
            this.BtnNuevo.Size = new System.Drawing.Size(80, 26);
            this.BtnNuevo.Click += new EventHandler(this.BtnNuevo_Click);
            this.Controls.Add(this.BtnNuevo);
            this.BtnGrabar = new DevComponents.DotNetBar.ButtonX();
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Location = new System.Drawing.Point(98, 102);
            this.BtnGrabar.Size = new System.Drawing.Size(80, 26);
            this.BtnGrabar.Click += new EventHandler(this.BtnGrabar_Click);
            this.Controls.Add(this.BtnGrabar);
            this.BtnEliminar = new DevComponents.DotNetBar.ButtonX();
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.Text = "Eliminar";
            this.BtnEliminar.Location = new System.Drawing.Point(184, 102);
            this.BtnEliminar.Size = new System.Drawing.Size(80, 26);
            this.BtnEliminar.Click += new EventHandler(this.BtnEliminar_Click);
            this.Controls.Add(this.BtnEliminar);
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Location = new System.Drawing.Point(270, 102);
            this.BtnSalir.Size = new System.Drawing.Size(80, 26);
            this.BtnSalir.Click += new EventHandler(this.BtnSalir_Click);
            this.Controls.Add(this.BtnSalir);
            this.ClientSize = new System.Drawing.Size(400, 140);
            this.Name = "FrmAfiEstados";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Estados de Activos";
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtId;
        internal DevComponents.DotNetBar.ButtonX BtnBuscar;
        internal DevComponents.DotNetBar.LabelX LabelX2;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtNombre;
        internal DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDescripcion;
        internal DevComponents.DotNetBar.ButtonX BtnNuevo;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnEliminar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
