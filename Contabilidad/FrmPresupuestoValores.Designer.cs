using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmPresupuestoValores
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
            this.TxtPeriodo = new DevComponents.Editors.IntegerInput();
            this.TxtGrupo = new TextBox();
            this.BtnGrupo = new DevComponents.DotNetBar.ButtonX();
            this.TxtNombreGrupo = new TextBox();
            this.CmbItem = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.CmbUniNeg = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.DgvValores = new DevComponents.DotNetBar.Controls.DataGridViewX();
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
            this.LabelX2.Text = "Grupo";
            //
            // LabelX3
            //
            this.LabelX3.Location = new System.Drawing.Point(12, 68);
            this.LabelX3.Size = new System.Drawing.Size(90, 20);
            this.LabelX3.Text = "Item";
            //
            // LabelX4
            //
            this.LabelX4.Location = new System.Drawing.Point(12, 96);
            this.LabelX4.Size = new System.Drawing.Size(90, 20);
            this.LabelX4.Text = "U. de Negocio";
            //
            // TxtPeriodo
            //
            this.TxtPeriodo.Location = new System.Drawing.Point(108, 12);
            this.TxtPeriodo.Name = "TxtPeriodo";
            this.TxtPeriodo.Size = new System.Drawing.Size(80, 20);
            //
            // TxtGrupo
            //
            this.TxtGrupo.Location = new System.Drawing.Point(108, 40);
            this.TxtGrupo.Name = "TxtGrupo";
            this.TxtGrupo.Size = new System.Drawing.Size(80, 20);
            this.TxtGrupo.Leave += new System.EventHandler(this.TxtGrupo_Leave);
            //
            // BtnGrupo
            //
            this.BtnGrupo.Location = new System.Drawing.Point(192, 39);
            this.BtnGrupo.Name = "BtnGrupo";
            this.BtnGrupo.Size = new System.Drawing.Size(26, 22);
            this.BtnGrupo.Text = "...";
            this.BtnGrupo.Click += new System.EventHandler(this.BtnGrupo_Click);
            //
            // TxtNombreGrupo
            //
            this.TxtNombreGrupo.Location = new System.Drawing.Point(222, 40);
            this.TxtNombreGrupo.Name = "TxtNombreGrupo";
            this.TxtNombreGrupo.Size = new System.Drawing.Size(230, 20);
            this.TxtNombreGrupo.ReadOnly = true;
            //
            // CmbItem
            //
            this.CmbItem.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbItem.Location = new System.Drawing.Point(108, 68);
            this.CmbItem.Name = "CmbItem";
            this.CmbItem.Size = new System.Drawing.Size(240, 21);
            this.CmbItem.SelectionChangeCommitted += new System.EventHandler(this.CmbItem_SelectionChangeCommitted);
            //
            // CmbUniNeg
            //
            this.CmbUniNeg.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbUniNeg.Location = new System.Drawing.Point(108, 96);
            this.CmbUniNeg.Name = "CmbUniNeg";
            this.CmbUniNeg.Size = new System.Drawing.Size(240, 21);
            this.CmbUniNeg.SelectionChangeCommitted += new System.EventHandler(this.CmbItem_SelectionChangeCommitted);
            //
            // DgvValores
            //
            this.DgvValores.AllowUserToAddRows = false;
            this.DgvValores.Location = new System.Drawing.Point(12, 126);
            this.DgvValores.Name = "DgvValores";
            this.DgvValores.Size = new System.Drawing.Size(440, 300);
            //
            // BtnGuardar
            //
            this.BtnGuardar.Location = new System.Drawing.Point(362, 440);
            this.BtnGuardar.Name = "BtnGuardar";
            this.BtnGuardar.Size = new System.Drawing.Size(90, 26);
            this.BtnGuardar.Text = "Guardar";
            this.BtnGuardar.Click += new System.EventHandler(this.BtnGuardar_Click);
            //
            // FrmPresupuestoValores
            //
            this.ClientSize = new System.Drawing.Size(470, 480);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.LabelX2);
            this.Controls.Add(this.LabelX3);
            this.Controls.Add(this.LabelX4);
            this.Controls.Add(this.TxtPeriodo);
            this.Controls.Add(this.TxtGrupo);
            this.Controls.Add(this.BtnGrupo);
            this.Controls.Add(this.TxtNombreGrupo);
            this.Controls.Add(this.CmbItem);
            this.Controls.Add(this.CmbUniNeg);
            this.Controls.Add(this.DgvValores);
            this.Controls.Add(this.BtnGuardar);
            this.Name = "FrmPresupuestoValores";
            this.Text = "Valores de Presupuesto";
            this.ResumeLayout(false);
        }

        private DevComponents.DotNetBar.LabelX LabelX1;
        private DevComponents.DotNetBar.LabelX LabelX2;
        private DevComponents.DotNetBar.LabelX LabelX3;
        private DevComponents.DotNetBar.LabelX LabelX4;
        internal DevComponents.Editors.IntegerInput TxtPeriodo;
        internal TextBox TxtGrupo;
        internal DevComponents.DotNetBar.ButtonX BtnGrupo;
        internal TextBox TxtNombreGrupo;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbItem;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbUniNeg;
        internal DevComponents.DotNetBar.Controls.DataGridViewX DgvValores;
        internal DevComponents.DotNetBar.ButtonX BtnGuardar;
    }
}
