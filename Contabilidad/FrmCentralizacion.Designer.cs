using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmCentralizacion : DevComponents.DotNetBar.Office2007Form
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
            this.TxtPeriodo = new DevComponents.Editors.IntegerInput();
            this.CmbMes = new System.Windows.Forms.ComboBox();
            this.CmbLibro = new System.Windows.Forms.ComboBox();
            this.TxtUnidad = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtCorrDesde = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxtCorrHasta = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.DgvLineas = new DevComponents.DotNetBar.Controls.DataGridViewX();
            this.BtnCalcular = new DevComponents.DotNetBar.ButtonX();
            this.BtnGenerar = new DevComponents.DotNetBar.ButtonX();
            ((System.ComponentModel.ISupportInitialize)this.DgvLineas).BeginInit();
            this.SuspendLayout();
            this.LabelX1.Text = "Periodo / Mes";
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(100, 20);
            this.TxtPeriodo.Name = "TxtPeriodo";
            this.TxtPeriodo.MinValue = 1900;
            this.TxtPeriodo.MaxValue = 2100;
            this.TxtPeriodo.Location = new System.Drawing.Point(115, 12);
            this.TxtPeriodo.Size = new System.Drawing.Size(70, 20);
            this.CmbMes.Name = "CmbMes";
            this.CmbMes.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbMes.Location = new System.Drawing.Point(190, 12);
            this.CmbMes.Size = new System.Drawing.Size(50, 21);
            this.LabelX2.Text = "Libro";
            this.LabelX2.Location = new System.Drawing.Point(12, 40);
            this.LabelX2.Size = new System.Drawing.Size(100, 20);
            this.CmbLibro.Name = "CmbLibro";
            this.CmbLibro.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbLibro.Location = new System.Drawing.Point(115, 40);
            this.CmbLibro.Size = new System.Drawing.Size(125, 21);
            this.LabelX3.Text = "Unidad Negocio";
            this.LabelX3.Location = new System.Drawing.Point(12, 68);
            this.LabelX3.Size = new System.Drawing.Size(100, 20);
            this.TxtUnidad.Name = "TxtUnidad";
            this.TxtUnidad.Location = new System.Drawing.Point(115, 68);
            this.TxtUnidad.Size = new System.Drawing.Size(70, 20);
            this.LabelX4.Text = "Correlativo Desde";
            this.LabelX4.Location = new System.Drawing.Point(260, 12);
            this.LabelX4.Size = new System.Drawing.Size(110, 20);
            this.TxtCorrDesde.Name = "TxtCorrDesde";
            this.TxtCorrDesde.Location = new System.Drawing.Point(375, 12);
            this.TxtCorrDesde.Size = new System.Drawing.Size(70, 20);
            this.LabelX5.Text = "Correlativo Hasta";
            this.LabelX5.Location = new System.Drawing.Point(260, 40);
            this.LabelX5.Size = new System.Drawing.Size(110, 20);
            this.TxtCorrHasta.Name = "TxtCorrHasta";
            this.TxtCorrHasta.Location = new System.Drawing.Point(375, 40);
            this.TxtCorrHasta.Size = new System.Drawing.Size(70, 20);
            this.DgvLineas.Name = "DgvLineas";
            this.DgvLineas.ReadOnly = true;
            this.DgvLineas.AllowUserToAddRows = false;
            this.DgvLineas.RowHeadersVisible = false;
            this.DgvLineas.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.DgvLineas.Location = new System.Drawing.Point(12, 100);
            this.DgvLineas.Size = new System.Drawing.Size(660, 260);
            this.BtnCalcular.Name = "BtnCalcular";
            this.BtnCalcular.Text = "Calcular";
            this.BtnCalcular.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.BtnCalcular.Location = new System.Drawing.Point(12, 370);
            this.BtnCalcular.Size = new System.Drawing.Size(100, 26);
            this.BtnCalcular.Click += new EventHandler(this.BtnCalcular_Click);
            this.BtnGenerar.Name = "BtnGenerar";
            this.BtnGenerar.Text = "Genera Comprobante";
            this.BtnGenerar.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.BtnGenerar.Location = new System.Drawing.Point(120, 370);
            this.BtnGenerar.Size = new System.Drawing.Size(140, 26);
            this.BtnGenerar.Click += new EventHandler(this.BtnGenerar_Click);
            this.ClientSize = new System.Drawing.Size(684, 406);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.TxtPeriodo);
            this.Controls.Add(this.CmbMes);
            this.Controls.Add(this.LabelX2);
            this.Controls.Add(this.CmbLibro);
            this.Controls.Add(this.LabelX3);
            this.Controls.Add(this.TxtUnidad);
            this.Controls.Add(this.LabelX4);
            this.Controls.Add(this.TxtCorrDesde);
            this.Controls.Add(this.LabelX5);
            this.Controls.Add(this.TxtCorrHasta);
            this.Controls.Add(this.DgvLineas);
            this.Controls.Add(this.BtnCalcular);
            this.Controls.Add(this.BtnGenerar);
            this.Name = "FrmCentralizacion";
            this.Text = "Centralización Compras y Ventas";
            ((System.ComponentModel.ISupportInitialize)this.DgvLineas).EndInit();
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.DotNetBar.LabelX LabelX2;
        internal DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.DotNetBar.LabelX LabelX4;
        internal DevComponents.DotNetBar.LabelX LabelX5;
        internal DevComponents.Editors.IntegerInput TxtPeriodo;
        internal ComboBox CmbMes;
        internal ComboBox CmbLibro;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtUnidad;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCorrDesde;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCorrHasta;
        internal DevComponents.DotNetBar.Controls.DataGridViewX DgvLineas;
        internal DevComponents.DotNetBar.ButtonX BtnCalcular;
        internal DevComponents.DotNetBar.ButtonX BtnGenerar;
    }
}
