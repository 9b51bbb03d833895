using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmGruposIfrs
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
            this.CmbTipo = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.BtnGuardar = new DevComponents.DotNetBar.ButtonX();
            this.DgvGrupos = new DevComponents.DotNetBar.Controls.DataGridViewX();
            this.DgvCuentas = new DevComponents.DotNetBar.Controls.DataGridViewX();
            this.SuspendLayout();
            //
            // LabelX1
            //
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(60, 20);
            this.LabelX1.Text = "Estado";
            //
            // CmbTipo
            //
            this.CmbTipo.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CmbTipo.Location = new System.Drawing.Point(78, 12);
            this.CmbTipo.Name = "CmbTipo";
            this.CmbTipo.Size = new System.Drawing.Size(220, 21);
            this.CmbTipo.SelectedIndexChanged += new System.EventHandler(this.CmbTipo_SelectedIndexChanged);
            //
            // BtnGuardar
            //
            this.BtnGuardar.Location = new System.Drawing.Point(658, 10);
            this.BtnGuardar.Name = "BtnGuardar";
            this.BtnGuardar.Size = new System.Drawing.Size(90, 26);
            this.BtnGuardar.Text = "Guardar";
            this.BtnGuardar.Click += new System.EventHandler(this.BtnGuardar_Click);
            //
            // DgvGrupos
            //
            this.DgvGrupos.AllowUserToAddRows = false;
            this.DgvGrupos.Location = new System.Drawing.Point(12, 44);
            this.DgvGrupos.Name = "DgvGrupos";
            this.DgvGrupos.Size = new System.Drawing.Size(440, 404);
            this.DgvGrupos.AllowUserToAddRows = true;
            this.DgvGrupos.Columns.Add("codigo", "codigo");
            this.DgvGrupos.Columns.Add("descripcion", "descripcion");
            this.DgvGrupos.Columns.Add("idConcepto", "Nota");
            this.DgvGrupos.Columns.Add("flujo", "flujo");
            this.DgvGrupos.SelectionChanged += new System.EventHandler(this.DgvGrupos_SelectionChanged);
            //
            // DgvCuentas
            //
            this.DgvCuentas.AllowUserToAddRows = false;
            this.DgvCuentas.Location = new System.Drawing.Point(460, 44);
            this.DgvCuentas.Name = "DgvCuentas";
            this.DgvCuentas.Size = new System.Drawing.Size(288, 404);
            this.DgvCuentas.AllowUserToAddRows = true;
            this.DgvCuentas.Columns.Add("cuenta", "cuenta");
            this.DgvCuentas.Columns.Add("descripcion", "descripcion");
            this.DgvCuentas.Columns["descripcion"].ReadOnly = true;
            //
            // FrmGruposIfrs
            //
            this.ClientSize = new System.Drawing.Size(760, 460);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.CmbTipo);
            this.Controls.Add(this.BtnGuardar);
            this.Controls.Add(this.DgvGrupos);
            this.Controls.Add(this.DgvCuentas);
            this.Name = "FrmGruposIfrs";
            this.Text = "Grupos IFRS";
            this.ResumeLayout(false);
        }

        private DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbTipo;
        internal DevComponents.DotNetBar.ButtonX BtnGuardar;
        internal DevComponents.DotNetBar.Controls.DataGridViewX DgvGrupos;
        internal DevComponents.DotNetBar.Controls.DataGridViewX DgvCuentas;
    }
}
