using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmAfiSubGrupos : DevComponents.DotNetBar.Office2007Form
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
            this.LabelX1.Text = "Grupo";
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX1);
            this.TxtGrupo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtGrupo.Name = "TxtGrupo";
            this.TxtGrupo.Location = new System.Drawing.Point(122, 12);
            this.TxtGrupo.Size = new System.Drawing.Size(80, 20);
            this.TxtGrupo.Leave += new EventHandler(this.TxtGrupo_Leave);
            this.Controls.Add(this.TxtGrupo);
            this.BtnGrupo = new DevComponents.DotNetBar.ButtonX();
            this.BtnGrupo.Name = "BtnGrupo";
            this.BtnGrupo.Text = "...";
            this.BtnGrupo.Location = new System.Drawing.Point(208, 12);
            this.BtnGrupo.Size = new System.Drawing.Size(30, 20);
            this.BtnGrupo.Click += new EventHandler(this.BtnGrupo_Click);
            this.Controls.Add(this.BtnGrupo);
            this.LblGrupo = new DevComponents.DotNetBar.LabelX();
            this.LblGrupo.Name = "LblGrupo";
            this.LblGrupo.Text = "";
            this.LblGrupo.Location = new System.Drawing.Point(244, 12);
            this.LblGrupo.Size = new System.Drawing.Size(140, 20);
            this.Controls.Add(this.LblGrupo);
            this.LabelX2 = new DevComponents.DotNetBar.LabelX();
            this.LabelX2.Text = "Código";
            this.LabelX2.Location = new System.Drawing.Point(12, 42);
            this.LabelX2.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX2);
            this.TxtId = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtId.Name = "TxtId";
            this.TxtId.Location = new System.Drawing.Point(122, 42);
            this.TxtId.Size = new System.Drawing.Size(80, 20);
            this.TxtId.Leave += new EventHandler(this.TxtId_Leave);
            this.Controls.Add(this.TxtId);
            this.BtnBuscar = new DevComponents.DotNetBar.ButtonX();
            this.BtnBuscar.Name = "BtnBuscar";
            this.BtnBuscar.Text = "...";
            this.BtnBuscar.Location = new System.Drawing.Point(208, 42);
            this.BtnBuscar.Size = new System.Drawing.Size(30, 20);
            this.BtnBuscar.Click += new EventHandler(this.BtnBuscar_Click);
            this.Controls.Add(this.BtnBuscar);
            this.LabelX3 = new DevComponents.DotNetBar.LabelX();
            this.LabelX3.Text = "Nombre";
            this.LabelX3.Location = new System.Drawing.Point(12, 72);
            this.LabelX3.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX3);
            this.TxtNombre = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtNombre.Name = "TxtNombre";
            this.TxtNombre.Location = new System.Drawing.Point(122, 72);
            this.TxtNombre.Size = new System.Drawing.Size(250, 20);
            this.Controls.Add(this.TxtNombre);
            this.LabelX4 = new DevComponents.DotNetBar.LabelX();
            this.LabelX4.Text = "Descripción";
            this.LabelX4.Location = new System.Drawing.Point(12, 102);
            this.LabelX4.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX4);
            this.TxtDescripcion = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtDescripcion.Name = "TxtDescripcion";
            this.TxtDescripcion.Location = new System.Drawing.Point(122, 102);
            this.TxtDescripcion.Size = new System.Drawing.Size(250, 20);
            this.Controls.Add(this.TxtDescripcion);
            this.BtnNuevo = new DevComponents.DotNetBar.ButtonX();
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.Text = "Nuevo";
            this.BtnNuevo.Location = new System.Drawing.Point(12, 132);
            this.BtnNuevo.Size = new System.Drawing.Size(80, 26);
            this.BtnNuevo.Click += new EventHandler(this.BtnNuevo_Click);
            this.Controls.Add(this.BtnNuevo);
            this.BtnGrabar = new DevComponents.DotNetBar.ButtonX();
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Location = new System.Drawing.Point(98, 132);
            this.BtnGrabar.Size = new System.Drawing.Size(80, 26);
            this.BtnGrabar.Click += new EventHandler(this.BtnGrabar_Click);
            this.Controls.Add(this.BtnGrabar);
            this.BtnEliminar = new DevComponents.DotNetBar.ButtonX();
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.Text = "Eliminar";
            this.BtnEliminar.Location = new System.Drawing.Point(184, 132);
            this.BtnEliminar.Size = new System.Drawing.Size(80, 26);
            this.BtnEliminar.Click += new EventHandler(this.BtnEliminar_Click);
            this.Controls.Add(this.BtnEliminar);
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Location = new System.Drawing.Point(270, 132);
            this.BtnSalir.Size = new System.Drawing.Size(80, 26);
            this.BtnSalir.Click += new EventHandler(this.BtnSalir_Click);
            this.Controls.Add(this.BtnSalir);
            this.ClientSize = new System.Drawing.Size(400, 170);
            this.Name = "FrmAfiSubGrupos";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Subgrupos de Activos";
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtGrupo;
        internal DevComponents.DotNetBar.ButtonX BtnGrupo;
        internal DevComponents.DotNetBar.LabelX LblGrupo;
        internal DevComponents.DotNetBar.LabelX LabelX2;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtId;
        internal DevComponents.DotNetBar.ButtonX BtnBuscar;
        internal DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtNombre;
        internal DevComponents.DotNetBar.LabelX LabelX4;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDescripcion;
        internal DevComponents.DotNetBar.ButtonX BtnNuevo;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnEliminar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
