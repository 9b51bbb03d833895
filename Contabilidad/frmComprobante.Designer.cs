using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class frmComprobante : DevComponents.DotNetBar.Office2007Form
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
            this.CmbTipo = new System.Windows.Forms.ComboBox();
            this.TxtNumero = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.DtpFecha = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.TxtGlosa = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.DgvLineas = new DevComponents.DotNetBar.Controls.DataGridViewX();
            this.TxtTotalDebe = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtTotalHaber = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtDiferencia = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblEstado = new DevComponents.DotNetBar.LabelX();
            this.BtnNuevo = new DevComponents.DotNetBar.ButtonX();
            this.BtnBuscar = new DevComponents.DotNetBar.ButtonX();
            this.BtnGuardar = new DevComponents.DotNetBar.ButtonX();
            this.BtnEliminar = new DevComponents.DotNetBar.ButtonX();
            this.BtnRecuperar = new DevComponents.DotNetBar.ButtonX();
            ((System.ComponentModel.ISupportInitialize)this.DgvLineas).BeginInit();
            this.SuspendLayout();
            //
            // encabezado
            //
            this.LabelX1.Text = "Tipo";
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(60, 20);
            this.CmbTipo.Name = "CmbTipo";
            this.CmbTipo.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbTipo.Location = new System.Drawing.Point(75, 12);
            this.CmbTipo.Size = new System.Drawing.Size(120, 21);
            this.LabelX2.Text = "Número";
            this.LabelX2.Location = new System.Drawing.Point(210, 12);
            this.LabelX2.Size = new System.Drawing.Size(60, 20);
            this.TxtNumero.Name = "TxtNumero";
            this.TxtNumero.Location = new System.Drawing.Point(270, 12);
            this.TxtNumero.Size = new System.Drawing.Size(80, 20);
            this.LabelX3.Text = "Fecha";
            this.LabelX3.Location = new System.Drawing.Point(365, 12);
            this.LabelX3.Size = new System.Drawing.Size(50, 20);
            this.DtpFecha.Name = "DtpFecha";
            this.DtpFecha.Format = DateTimePickerFormat.Short;
            this.DtpFecha.Location = new System.Drawing.Point(415, 12);
            this.DtpFecha.Size = new System.Drawing.Size(110, 20);
            this.LabelX4.Text = "Glosa";
            this.LabelX4.Location = new System.Drawing.Point(12, 40);
            this.LabelX4.Size = new System.Drawing.Size(60, 20);
            this.TxtGlosa.Name = "TxtGlosa";
            this.TxtGlosa.Location = new System.Drawing.Point(75, 40);
            this.TxtGlosa.Size = new System.Drawing.Size(650, 20);
            //
            // DgvLineas
            //
            this.DgvLineas.Name = "DgvLineas";
            this.DgvLineas.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.DgvLineas.Location = new System.Drawing.Point(12, 70);
            this.DgvLineas.Size = new System.Drawing.Size(960, 380);
            this.DgvLineas.RowHeadersVisible = false;
            this.DgvLineas.Columns.Add("cuenta", "Cuenta");
            this.DgvLineas.Columns.Add("descripcion", "Descripción");
            this.DgvLineas.Columns.Add("debe", "Debe");
            this.DgvLineas.Columns.Add("haber", "Haber");
            this.DgvLineas.Columns.Add("glosa_linea", "Glosa");
            this.DgvLineas.Columns.Add("ctacte", "Cta.Cte.");
            this.DgvLineas.Columns.Add("item", "Item");
            this.DgvLineas.Columns.Add("tipo_docto", "Tipo Docto");
            this.DgvLineas.Columns.Add("num_docto", "Nº Docto");
            this.DgvLineas.Columns.Add("vencimiento", "Vencimiento");
            this.DgvLineas.Columns.Add("analisis", "Análisis");
            this.DgvLineas.Columns.Add("uni_negocio", "Unidad");
            this.DgvLineas.Columns["descripcion"].ReadOnly = true;
            this.DgvLineas.Columns["descripcion"].Width = 180;
            this.DgvLineas.Columns["glosa_linea"].Width = 180;
            this.DgvLineas.Columns["debe"].DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            this.DgvLineas.Columns["haber"].DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            this.DgvLineas.CellEndEdit += new DataGridViewCellEventHandler(this.DgvLineas_CellEndEdit);
            this.DgvLineas.CellValidating += new DataGridViewCellValidatingEventHandler(this.DgvLineas_CellValidating);
            //
            // totales
            //
            this.TxtTotalDebe.Name = "TxtTotalDebe";
            this.TxtTotalDebe.ReadOnly = true;
            this.TxtTotalDebe.TextAlign = HorizontalAlignment.Right;
            this.TxtTotalDebe.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.TxtTotalDebe.Location = new System.Drawing.Point(612, 458);
            this.TxtTotalDebe.Size = new System.Drawing.Size(110, 20);
            this.TxtTotalHaber.Name = "TxtTotalHaber";
            this.TxtTotalHaber.ReadOnly = true;
            this.TxtTotalHaber.TextAlign = HorizontalAlignment.Right;
            this.TxtTotalHaber.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.TxtTotalHaber.Location = new System.Drawing.Point(728, 458);
            this.TxtTotalHaber.Size = new System.Drawing.Size(110, 20);
            this.TxtDiferencia.Name = "TxtDiferencia";
            this.TxtDiferencia.ReadOnly = true;
            this.TxtDiferencia.TextAlign = HorizontalAlignment.Right;
            this.TxtDiferencia.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.TxtDiferencia.Location = new System.Drawing.Point(862, 458);
            this.TxtDiferencia.Size = new System.Drawing.Size(110, 20);
            this.LblEstado.Name = "LblEstado";
            this.LblEstado.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.LblEstado.Location = new System.Drawing.Point(12, 458);
            this.LblEstado.Size = new System.Drawing.Size(400, 20);
            //
            // botones
            //
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.Text = "Nuevo";
            this.BtnNuevo.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.BtnNuevo.Location = new System.Drawing.Point(12, 490);
            this.BtnNuevo.Size = new System.Drawing.Size(90, 26);
            this.BtnNuevo.Click += new EventHandler(this.BtnNuevo_Click);
            this.BtnBuscar.Name = "BtnBuscar";
            this.BtnBuscar.Text = "Buscar";
            this.BtnBuscar.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.BtnBuscar.Location = new System.Drawing.Point(108, 490);
            this.BtnBuscar.Size = new System.Drawing.Size(90, 26);
            this.BtnBuscar.Click += new EventHandler(this.BtnBuscar_Click);
            this.BtnGuardar.Name = "BtnGuardar";
            this.BtnGuardar.Text = "Guardar";
            this.BtnGuardar.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.BtnGuardar.Location = new System.Drawing.Point(204, 490);
            this.BtnGuardar.Size = new System.Drawing.Size(90, 26);
            this.BtnGuardar.Click += new EventHandler(this.BtnGuardar_Click);
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.Text = "Eliminar";
            this.BtnEliminar.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.BtnEliminar.Location = new System.Drawing.Point(300, 490);
            this.BtnEliminar.Size = new System.Drawing.Size(90, 26);
            this.BtnEliminar.Click += new EventHandler(this.BtnEliminar_Click);
            this.BtnRecuperar.Name = "BtnRecuperar";
            this.BtnRecuperar.Text = "Recuperar";
            this.BtnRecuperar.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.BtnRecuperar.Location = new System.Drawing.Point(396, 490);
            this.BtnRecuperar.Size = new System.Drawing.Size(90, 26);
            this.BtnRecuperar.Visible = false;
            this.BtnRecuperar.Click += new EventHandler(this.BtnRecuperar_Click);
            //
            // frmComprobante
            //
            this.ClientSize = new System.Drawing.Size(984, 528);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.CmbTipo);
            this.Controls.Add(this.LabelX2);
            this.Controls.Add(this.TxtNumero);
            this.Controls.Add(this.LabelX3);
            this.Controls.Add(this.DtpFecha);
            this.Controls.Add(this.LabelX4);
            this.Controls.Add(this.TxtGlosa);
            this.Controls.Add(this.DgvLineas);
            this.Controls.Add(this.LblEstado);
            this.Controls.Add(this.TxtTotalDebe);
            this.Controls.Add(this.TxtTotalHaber);
            this.Controls.Add(this.TxtDiferencia);
            this.Controls.Add(this.BtnNuevo);
            this.Controls.Add(this.BtnBuscar);
            this.Controls.Add(this.BtnGuardar);
            this.Controls.Add(this.BtnEliminar);
            this.Controls.Add(this.BtnRecuperar);
            this.KeyPreview = true;
            this.KeyDown += new KeyEventHandler(this.frmComprobante_KeyDown);
            this.Name = "frmComprobante";
            this.Text = "Comprobante";
            ((System.ComponentModel.ISupportInitialize)this.DgvLineas).EndInit();
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.DotNetBar.LabelX LabelX2;
        internal DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.DotNetBar.LabelX LabelX4;
        internal ComboBox CmbTipo;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtNumero;
        internal DevComponents.Editors.DateTimeAdv.DateTimeInput DtpFecha;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtGlosa;
        internal DevComponents.DotNetBar.Controls.DataGridViewX DgvLineas;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtTotalDebe;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtTotalHaber;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDiferencia;
        internal DevComponents.DotNetBar.LabelX LblEstado;
        internal DevComponents.DotNetBar.ButtonX BtnNuevo;
        internal DevComponents.DotNetBar.ButtonX BtnBuscar;
        internal DevComponents.DotNetBar.ButtonX BtnGuardar;
        internal DevComponents.DotNetBar.ButtonX BtnEliminar;
        internal DevComponents.DotNetBar.ButtonX BtnRecuperar;
    }
}
