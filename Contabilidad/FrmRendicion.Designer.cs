using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmRendicion : DevComponents.DotNetBar.Office2007Form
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
            this.txtCodigoRendicion = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.txtCodigoRendicion.Name = "txtCodigoRendicion";
            this.txtCodigoRendicion.Location = new System.Drawing.Point(122, 12);
            this.txtCodigoRendicion.Size = new System.Drawing.Size(80, 20);
            this.txtCodigoRendicion.Leave += new EventHandler(this.txtCodigoRendicion_Leave);
            this.Controls.Add(this.txtCodigoRendicion);
            this.LblEstado = new DevComponents.DotNetBar.LabelX();
            this.LblEstado.Name = "LblEstado";
            this.LblEstado.Text = "";
            this.LblEstado.Location = new System.Drawing.Point(208, 12);
            this.LblEstado.Size = new System.Drawing.Size(150, 20);
            this.Controls.Add(this.LblEstado);
            this.LabelX2 = new DevComponents.DotNetBar.LabelX();
            this.LabelX2.Text = "Fecha";
            this.LabelX2.Location = new System.Drawing.Point(364, 12);
            this.LabelX2.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX2);
            this.DtpFecha = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.DtpFecha.Name = "DtpFecha";
            this.DtpFecha.Location = new System.Drawing.Point(474, 12);
            this.DtpFecha.Size = new System.Drawing.Size(110, 20);
            this.Controls.Add(this.DtpFecha);
            this.LabelX3 = new DevComponents.DotNetBar.LabelX();
            this.LabelX3.Text = "Descripción";
            this.LabelX3.Location = new System.Drawing.Point(12, 42);
            this.LabelX3.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX3);
            this.TxtDescripcion = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtDescripcion.Name = "TxtDescripcion";
            this.TxtDescripcion.Location = new System.Drawing.Point(122, 42);
            this.TxtDescripcion.Size = new System.Drawing.Size(440, 20);
            this.Controls.Add(this.TxtDescripcion);
            this.LabelX4 = new DevComponents.DotNetBar.LabelX();
            this.LabelX4.Text = "Fondo";
            this.LabelX4.Location = new System.Drawing.Point(12, 72);
            this.LabelX4.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX4);
            this.TxtFondo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtFondo.Name = "TxtFondo";
            this.TxtFondo.Location = new System.Drawing.Point(122, 72);
            this.TxtFondo.Size = new System.Drawing.Size(80, 20);
            this.TxtFondo.Leave += new EventHandler(this.TxtFondo_Leave);
            this.Controls.Add(this.TxtFondo);
            this.LblFondo = new DevComponents.DotNetBar.LabelX();
            this.LblFondo.Name = "LblFondo";
            this.LblFondo.Text = "";
            this.LblFondo.Location = new System.Drawing.Point(208, 72);
            this.LblFondo.Size = new System.Drawing.Size(330, 20);
            this.Controls.Add(this.LblFondo);
            this.LabelX5 = new DevComponents.DotNetBar.LabelX();
            this.LabelX5.Text = "RUT Colaborador";
            this.LabelX5.Location = new System.Drawing.Point(12, 102);
            this.LabelX5.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX5);
            this.TxtColaborador = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtColaborador.Name = "TxtColaborador";
            this.TxtColaborador.Location = new System.Drawing.Point(122, 102);
            this.TxtColaborador.Size = new System.Drawing.Size(90, 20);
            this.Controls.Add(this.TxtColaborador);
            this.LabelX6 = new DevComponents.DotNetBar.LabelX();
            this.LabelX6.Text = "Tipo Fondo";
            this.LabelX6.Location = new System.Drawing.Point(218, 102);
            this.LabelX6.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX6);
            this.TxtTipoFondo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtTipoFondo.Name = "TxtTipoFondo";
            this.TxtTipoFondo.Location = new System.Drawing.Point(328, 102);
            this.TxtTipoFondo.Size = new System.Drawing.Size(60, 20);
            this.Controls.Add(this.TxtTipoFondo);
            this.DgvDetalle = new DevComponents.DotNetBar.Controls.DataGridViewX();
            this.DgvDetalle.Name = "DgvDetalle";
            this.DgvDetalle.Location = new System.Drawing.Point(12, 132);
            this.DgvDetalle.Size = new System.Drawing.Size(690, 200);
            this.DgvDetalle.CellValidating += new DataGridViewCellValidatingEventHandler(this.DgvDetalle_CellValidating);
            this.DgvDetalle.CellEndEdit += new DataGridViewCellEventHandler(this.DgvDetalle_CellEndEdit);
            this.Controls.Add(this.DgvDetalle);
            this.LabelX7 = new DevComponents.DotNetBar.LabelX();
            this.LabelX7.Text = "Saldo por Rendir";
            this.LabelX7.Location = new System.Drawing.Point(12, 336);
            this.LabelX7.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX7);
            this.TxtSaldo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtSaldo.Name = "TxtSaldo";
            this.TxtSaldo.Location = new System.Drawing.Point(122, 336);
            this.TxtSaldo.Size = new System.Drawing.Size(100, 20);
            this.Controls.Add(this.TxtSaldo);
            this.LabelX8 = new DevComponents.DotNetBar.LabelX();
            this.LabelX8.Text = "Total";
            this.LabelX8.Location = new System.Drawing.Point(228, 336);
            this.LabelX8.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX8);
            this.TxtTotal = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtTotal.Name = "TxtTotal";
            this.TxtTotal.Location = new System.Drawing.Point(338, 336);
            this.TxtTotal.Size = new System.Drawing.Size(100, 20);
            this.Controls.Add(this.TxtTotal);
            this.LabelX9 = new DevComponents.DotNetBar.LabelX();
            this.LabelX9.Text = "Diferencia";
            this.LabelX9.Location = new System.Drawing.Point(444, 336);
            this.LabelX9.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX9);
            this.TxtDiferencia = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtDiferencia.Name = "TxtDiferencia";
            this.TxtDiferencia.Location = new System.Drawing.Point(554, 336);
            this.TxtDiferencia.Size = new System.Drawing.Size(100, 20);
            this.Controls.Add(this.TxtDiferencia);
            this.BtnNuevo = new DevComponents.DotNetBar.ButtonX();
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.Text = "Nuevo";
            this.BtnNuevo.Location = new System.Drawing.Point(12, 366);
            this.BtnNuevo.Size = new System.Drawing.Size(80, 26);
            this.BtnNuevo.Click += new EventHandler(this.BtnNuevo_Click);
            this.Controls.Add(this.BtnNuevo);
            this.BtnGrabar = new DevComponents.DotNetBar.ButtonX();
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Location = new System.Drawing.Point(98, 366);
            this.BtnGrabar.Size = new System.Drawing.Size(80, 26);
            this.BtnGrabar.Click += new EventHandler(this.BtnGrabar_Click);
            this.Controls.Add(this.BtnGrabar);
            this.BtnEliminar = new DevComponents.DotNetBar.ButtonX();
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.Text = "Eliminar";
            this.BtnEliminar.Location = new System.Drawing.Point(184, 366);
            this.BtnEliminar.Size = new System.Drawing.Size(80, 26);
            this.BtnEliminar.Click += new EventHandler(this.BtnEliminar_Click);
            this.Controls.Add(this.BtnEliminar);
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Location = new System.Drawing.Point(270, 366);
            this.BtnSalir.Size = new System.Drawing.Size(80, 26);
            this.BtnSalir.Click += new EventHandler(this.BtnSalir_Click);
            this.Controls.Add(this.BtnSalir);
            this.ClientSize = new System.Drawing.Size(720, 404);
            this.Name = "FrmRendicion";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Rendición de Gastos";
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.DotNetBar.Controls.TextBoxX txtCodigoRendicion;
        internal DevComponents.DotNetBar.LabelX LblEstado;
        internal DevComponents.DotNetBar.LabelX LabelX2;
        internal DevComponents.Editors.DateTimeAdv.DateTimeInput DtpFecha;
        internal DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDescripcion;
        internal DevComponents.DotNetBar.LabelX LabelX4;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtFondo;
        internal DevComponents.DotNetBar.LabelX LblFondo;
        internal DevComponents.DotNetBar.LabelX LabelX5;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtColaborador;
        internal DevComponents.DotNetBar.LabelX LabelX6;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtTipoFondo;
        internal DevComponents.DotNetBar.Controls.DataGridViewX DgvDetalle;
        internal DevComponents.DotNetBar.LabelX LabelX7;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtSaldo;
        internal DevComponents.DotNetBar.LabelX LabelX8;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtTotal;
        internal DevComponents.DotNetBar.LabelX LabelX9;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDiferencia;
        internal DevComponents.DotNetBar.ButtonX BtnNuevo;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnEliminar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
