using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmFondos : DevComponents.DotNetBar.Office2007Form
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
            this.LblEstado = new DevComponents.DotNetBar.LabelX();
            this.LblEstado.Name = "LblEstado";
            this.LblEstado.Text = "";
            this.LblEstado.Location = new System.Drawing.Point(208, 12);
            this.LblEstado.Size = new System.Drawing.Size(150, 20);
            this.Controls.Add(this.LblEstado);
            this.LabelX2 = new DevComponents.DotNetBar.LabelX();
            this.LabelX2.Text = "Fecha";
            this.LabelX2.Location = new System.Drawing.Point(12, 42);
            this.LabelX2.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX2);
            this.DtpFecha = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.DtpFecha.Name = "DtpFecha";
            this.DtpFecha.Location = new System.Drawing.Point(122, 42);
            this.DtpFecha.Size = new System.Drawing.Size(110, 20);
            this.Controls.Add(this.DtpFecha);
            this.LabelX3 = new DevComponents.DotNetBar.LabelX();
            this.LabelX3.Text = "Descripción";
            this.LabelX3.Location = new System.Drawing.Point(12, 72);
            this.LabelX3.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX3);
            this.TxtDescripcion = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtDescripcion.Name = "TxtDescripcion";
            this.TxtDescripcion.Location = new System.Drawing.Point(122, 72);
            this.TxtDescripcion.Size = new System.Drawing.Size(300, 20);
            this.Controls.Add(this.TxtDescripcion);
            this.LabelX4 = new DevComponents.DotNetBar.LabelX();
            this.LabelX4.Text = "RUT Colaborador";
            this.LabelX4.Location = new System.Drawing.Point(12, 102);
            this.LabelX4.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX4);
            this.TxtColaborador = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtColaborador.Name = "TxtColaborador";
            this.TxtColaborador.Location = new System.Drawing.Point(122, 102);
            this.TxtColaborador.Size = new System.Drawing.Size(90, 20);
            this.TxtColaborador.Leave += new EventHandler(this.TxtColaborador_Leave);
            this.Controls.Add(this.TxtColaborador);
            this.LblColaborador = new DevComponents.DotNetBar.LabelX();
            this.LblColaborador.Name = "LblColaborador";
            this.LblColaborador.Text = "";
            this.LblColaborador.Location = new System.Drawing.Point(218, 102);
            this.LblColaborador.Size = new System.Drawing.Size(200, 20);
            this.Controls.Add(this.LblColaborador);
            this.LabelX5 = new DevComponents.DotNetBar.LabelX();
            this.LabelX5.Text = "Tipo Fondo";
            this.LabelX5.Location = new System.Drawing.Point(12, 132);
            this.LabelX5.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX5);
            this.TxtTipoFondo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtTipoFondo.Name = "TxtTipoFondo";
            this.TxtTipoFondo.Location = new System.Drawing.Point(122, 132);
            this.TxtTipoFondo.Size = new System.Drawing.Size(60, 20);
            this.TxtTipoFondo.Leave += new EventHandler(this.TxtTipoFondo_Leave);
            this.Controls.Add(this.TxtTipoFondo);
            this.LblTipoFondo = new DevComponents.DotNetBar.LabelX();
            this.LblTipoFondo.Name = "LblTipoFondo";
            this.LblTipoFondo.Text = "";
            this.LblTipoFondo.Location = new System.Drawing.Point(188, 132);
            this.LblTipoFondo.Size = new System.Drawing.Size(230, 20);
            this.Controls.Add(this.LblTipoFondo);
            this.LabelX6 = new DevComponents.DotNetBar.LabelX();
            this.LabelX6.Text = "Monto";
            this.LabelX6.Location = new System.Drawing.Point(12, 162);
            this.LabelX6.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX6);
            this.TxtMonto = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtMonto.Name = "TxtMonto";
            this.TxtMonto.Location = new System.Drawing.Point(122, 162);
            this.TxtMonto.Size = new System.Drawing.Size(110, 20);
            this.Controls.Add(this.TxtMonto);
            this.LabelX7 = new DevComponents.DotNetBar.LabelX();
            this.LabelX7.Text = "Saldo";
            this.LabelX7.Location = new System.Drawing.Point(238, 162);
            this.LabelX7.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX7);
            this.TxtSaldo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtSaldo.Name = "TxtSaldo";
            this.TxtSaldo.Location = new System.Drawing.Point(348, 162);
            this.TxtSaldo.Size = new System.Drawing.Size(110, 20);
            this.Controls.Add(this.TxtSaldo);
            this.LabelX8 = new DevComponents.DotNetBar.LabelX();
            this.LabelX8.Text = "Unidad Negocio";
            this.LabelX8.Location = new System.Drawing.Point(12, 192);
            this.LabelX8.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX8);
            this.CmbUnidad = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.CmbUnidad.Name = "CmbUnidad";
            this.CmbUnidad.Location = new System.Drawing.Point(122, 192);
            this.CmbUnidad.Size = new System.Drawing.Size(200, 20);
            this.CmbUnidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.Controls.Add(this.CmbUnidad);
            this.ChkExcedente = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.ChkExcedente.Name = "ChkExcedente";
            this.ChkExcedente.Text = "Permite excedente";
            this.ChkExcedente.Location = new System.Drawing.Point(12, 222);
            this.ChkExcedente.Size = new System.Drawing.Size(200, 20);
            this.Controls.Add(this.ChkExcedente);
            this.BtnNuevo = new DevComponents.DotNetBar.ButtonX();
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.Text = "Nuevo";
            this.BtnNuevo.Location = new System.Drawing.Point(12, 252);
            this.BtnNuevo.Size = new System.Drawing.Size(80, 26);
            this.BtnNuevo.Click += new EventHandler(this.BtnNuevo_Click);
            this.Controls.Add(this.BtnNuevo);
            this.BtnGrabar = new DevComponents.DotNetBar.ButtonX();
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Location = new System.Drawing.Point(98, 252);
            this.BtnGrabar.Size = new System.Drawing.Size(80, 26);
            this.BtnGrabar.Click += new EventHandler(this.BtnGrabar_Click);
            this.Controls.Add(this.BtnGrabar);
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Location = new System.Drawing.Point(184, 252);
            this.BtnSalir.Size = new System.Drawing.Size(80, 26);
            this.BtnSalir.Click += new EventHandler(this.BtnSalir_Click);
            this.Controls.Add(this.BtnSalir);
            this.ClientSize = new System.Drawing.Size(460, 290);
            this.Name = "FrmFondos";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Fondos por Rendir";
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCodigo;
        internal DevComponents.DotNetBar.LabelX LblEstado;
        internal DevComponents.DotNetBar.LabelX LabelX2;
        internal DevComponents.Editors.DateTimeAdv.DateTimeInput DtpFecha;
        internal DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDescripcion;
        internal DevComponents.DotNetBar.LabelX LabelX4;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtColaborador;
        internal DevComponents.DotNetBar.LabelX LblColaborador;
        internal DevComponents.DotNetBar.LabelX LabelX5;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtTipoFondo;
        internal DevComponents.DotNetBar.LabelX LblTipoFondo;
        internal DevComponents.DotNetBar.LabelX LabelX6;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtMonto;
        internal DevComponents.DotNetBar.LabelX LabelX7;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtSaldo;
        internal DevComponents.DotNetBar.LabelX LabelX8;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbUnidad;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkExcedente;
        internal DevComponents.DotNetBar.ButtonX BtnNuevo;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
