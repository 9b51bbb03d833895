using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmNotasIfrs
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
            this.TxtCodigo = new DevComponents.Editors.IntegerInput();
            this.BtnGuardar = new DevComponents.DotNetBar.ButtonX();
            this.BtnAgregar = new DevComponents.DotNetBar.ButtonX();
            this.TxtDescripcion = new TextBox();
            this.DgvArchivos = new DevComponents.DotNetBar.Controls.DataGridViewX();
            this.SuspendLayout();
            //
            // LabelX1
            //
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(60, 20);
            this.LabelX1.Text = "Nota";
            //
            // TxtCodigo
            //
            this.TxtCodigo.Location = new System.Drawing.Point(78, 12);
            this.TxtCodigo.Name = "TxtCodigo";
            this.TxtCodigo.Size = new System.Drawing.Size(80, 20);
            this.TxtCodigo.Leave += new System.EventHandler(this.TxtCodigo_Leave);
            //
            // BtnGuardar
            //
            this.BtnGuardar.Location = new System.Drawing.Point(362, 10);
            this.BtnGuardar.Name = "BtnGuardar";
            this.BtnGuardar.Size = new System.Drawing.Size(90, 26);
            this.BtnGuardar.Text = "Guardar";
            this.BtnGuardar.Click += new System.EventHandler(this.BtnGuardar_Click);
            //
            // BtnAgregar
            //
            this.BtnAgregar.Location = new System.Drawing.Point(458, 10);
            this.BtnAgregar.Name = "BtnAgregar";
            this.BtnAgregar.Size = new System.Drawing.Size(90, 26);
            this.BtnAgregar.Text = "Agregar";
            this.BtnAgregar.Click += new System.EventHandler(this.BtnAgregar_Click);
            //
            // TxtDescripcion
            //
            this.TxtDescripcion.Location = new System.Drawing.Point(12, 44);
            this.TxtDescripcion.Name = "TxtDescripcion";
            this.TxtDescripcion.Size = new System.Drawing.Size(536, 180);
            this.TxtDescripcion.Multiline = true;
            this.TxtDescripcion.ScrollBars = ScrollBars.Vertical;
            //
            // DgvArchivos
            //
            this.DgvArchivos.AllowUserToAddRows = false;
            this.DgvArchivos.ReadOnly = true;
            this.DgvArchivos.Location = new System.Drawing.Point(12, 232);
            this.DgvArchivos.Name = "DgvArchivos";
            this.DgvArchivos.Size = new System.Drawing.Size(536, 176);
            this.DgvArchivos.CellDoubleClick += new DataGridViewCellEventHandler(this.DgvArchivos_CellDoubleClick);
            //
            // FrmNotasIfrs
            //
            this.ClientSize = new System.Drawing.Size(560, 420);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.TxtCodigo);
            this.Controls.Add(this.BtnGuardar);
            this.Controls.Add(this.BtnAgregar);
            this.Controls.Add(this.TxtDescripcion);
            this.Controls.Add(this.DgvArchivos);
            this.Name = "FrmNotasIfrs";
            this.Text = "Notas IFRS";
            this.ResumeLayout(false);
        }

        private DevComponents.DotNetBar.LabelX LabelX1;
        public DevComponents.Editors.IntegerInput TxtCodigo;
        internal DevComponents.DotNetBar.ButtonX BtnGuardar;
        internal DevComponents.DotNetBar.ButtonX BtnAgregar;
        internal TextBox TxtDescripcion;
        internal DevComponents.DotNetBar.Controls.DataGridViewX DgvArchivos;
    }
}
