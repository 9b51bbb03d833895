using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmPresupuestoGrupo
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
            this.LabelX4 = new DevComponents.DotNetBar.LabelX();
            this.LabelX5 = new DevComponents.DotNetBar.LabelX();
            this.LabelX6 = new DevComponents.DotNetBar.LabelX();
            this.TxtPeriodo = new DevComponents.Editors.IntegerInput();
            this.TxtCodigo = new TextBox();
            this.BtnBuscar = new DevComponents.DotNetBar.ButtonX();
            this.TxtDescripcion = new TextBox();
            this.TxtCuenta = new TextBox();
            this.CmbItem = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.CmbUniNeg = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.ChkActivo = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.BtnGuardar = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            //
            // LabelX1
            //
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(90, 20);
            this.LabelX1.Text = "Periodo";
            //
            // LabelX2
            //
            this.LabelX2.Location = new System.Drawing.Point(12, 40);
            this.LabelX2.Size = new System.Drawing.Size(90, 20);
            this.LabelX2.Text = "Codigo";
            //
            // LabelX3
            //
            this.LabelX3.Location = new System.Drawing.Point(12, 68);
            this.LabelX3.Size = new System.Drawing.Size(90, 20);
            this.LabelX3.Text = "Descripcion";
            //
            // LabelX4
            //
            this.LabelX4.Location = new System.Drawing.Point(12, 96);
            this.LabelX4.Size = new System.Drawing.Size(90, 20);
            this.LabelX4.Text = "Cuenta";
            //
            // LabelX5
            //
            this.LabelX5.Location = new System.Drawing.Point(12, 124);
            this.LabelX5.Size = new System.Drawing.Size(90, 20);
            this.LabelX5.Text = "Item";
            //
            // LabelX6
            //
            this.LabelX6.Location = new System.Drawing.Point(12, 152);
            this.LabelX6.Size = new System.Drawing.Size(90, 20);
            this.LabelX6.Text = "U. de Negocio";
            //
            // TxtPeriodo
            //
            this.TxtPeriodo.Location = new System.Drawing.Point(108, 12);
            this.TxtPeriodo.Name = "TxtPeriodo";
            this.TxtPeriodo.Size = new System.Drawing.Size(80, 20);
            //
            // TxtCodigo
            //
            this.TxtCodigo.Location = new System.Drawing.Point(108, 40);
            this.TxtCodigo.Name = "TxtCodigo";
            this.TxtCodigo.Size = new System.Drawing.Size(80, 20);
            this.TxtCodigo.Leave += new System.EventHandler(this.TxtCodigo_Leave);
            //
            // BtnBuscar
            //
            this.BtnBuscar.Location = new System.Drawing.Point(192, 39);
            this.BtnBuscar.Name = "BtnBuscar";
            this.BtnBuscar.Size = new System.Drawing.Size(26, 22);
            this.BtnBuscar.Text = "...";
            this.BtnBuscar.Click += new System.EventHandler(this.BtnBuscar_Click);
            //
            // TxtDescripcion
            //
            this.TxtDescripcion.Location = new System.Drawing.Point(108, 68);
            this.TxtDescripcion.Name = "TxtDescripcion";
            this.TxtDescripcion.Size = new System.Drawing.Size(344, 20);
            //
            // TxtCuenta
            //
            this.TxtCuenta.Location = new System.Drawing.Point(108, 96);
            this.TxtCuenta.Name = "TxtCuenta";
            this.TxtCuenta.Size = new System.Drawing.Size(110, 20);
            //
            // CmbItem
            //
            this.CmbItem.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbItem.Location = new System.Drawing.Point(108, 124);
            this.CmbItem.Name = "CmbItem";
            this.CmbItem.Size = new System.Drawing.Size(240, 21);
            //
            // CmbUniNeg
            //
            this.CmbUniNeg.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbUniNeg.Location = new System.Drawing.Point(108, 152);
            this.CmbUniNeg.Name = "CmbUniNeg";
            this.CmbUniNeg.Size = new System.Drawing.Size(240, 21);
            //
            // ChkActivo
            //
            this.ChkActivo.Location = new System.Drawing.Point(108, 180);
            this.ChkActivo.Name = "ChkActivo";
            this.ChkActivo.Size = new System.Drawing.Size(120, 20);
            this.ChkActivo.Text = "Activo";
            this.ChkActivo.Checked = true;
            //
            // BtnGuardar
            //
            this.BtnGuardar.Location = new System.Drawing.Point(362, 212);
            this.BtnGuardar.Name = "BtnGuardar";
            this.BtnGuardar.Size = new System.Drawing.Size(90, 26);
            this.BtnGuardar.Text = "Guardar";
            this.BtnGuardar.Click += new System.EventHandler(this.BtnGuardar_Click);
            //
            // FrmPresupuestoGrupo
            //
            this.ClientSize = new System.Drawing.Size(470, 250);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.LabelX2);
            this.Controls.Add(this.LabelX3);
            this.Controls.Add(this.LabelX4);
            this.Controls.Add(this.LabelX5);
            this.Controls.Add(this.LabelX6);
            this.Controls.Add(this.TxtPeriodo);
            this.Controls.Add(this.TxtCodigo);
            this.Controls.Add(this.BtnBuscar);
            this.Controls.Add(this.TxtDescripcion);
            this.Controls.Add(this.TxtCuenta);
            this.Controls.Add(this.CmbItem);
            this.Controls.Add(this.CmbUniNeg);
            this.Controls.Add(this.ChkActivo);
            this.Controls.Add(this.BtnGuardar);
            this.Name = "FrmPresupuestoGrupo";
            this.Text = "Grupos de Presupuesto";
            this.ResumeLayout(false);
        }

        private DevComponents.DotNetBar.LabelX LabelX1;
        private DevComponents.DotNetBar.LabelX LabelX2;
        private DevComponents.DotNetBar.LabelX LabelX3;
        private DevComponents.DotNetBar.LabelX LabelX4;
        private DevComponents.DotNetBar.LabelX LabelX5;
        private DevComponents.DotNetBar.LabelX LabelX6;
        internal DevComponents.Editors.IntegerInput TxtPeriodo;
        internal TextBox TxtCodigo;
        internal DevComponents.DotNetBar.ButtonX BtnBuscar;
        internal TextBox TxtDescripcion;
        internal TextBox TxtCuenta;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbItem;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbUniNeg;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkActivo;
        internal DevComponents.DotNetBar.ButtonX BtnGuardar;
    }
}
