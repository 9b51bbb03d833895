// Disenador de FrmItem: solo los controles que su codigo nombra.
namespace Contabilidad
{
    public partial class FrmItem : DevComponents.DotNetBar.Office2007Form
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.LblCodigo = new DevComponents.DotNetBar.LabelX();
            this.TxtCodigo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblDescripcion = new DevComponents.DotNetBar.LabelX();
            this.TxtDescripcion = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblCuenta = new DevComponents.DotNetBar.LabelX();
            this.TxtCuenta = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblActivo = new DevComponents.DotNetBar.LabelX();
            this.ChkActivo = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.dgvItem = new System.Windows.Forms.DataGridView();
            this.BtnNuevo = new DevComponents.DotNetBar.ButtonX();
            this.BtnGrabar = new DevComponents.DotNetBar.ButtonX();
            this.BtnEliminar = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            //
            // LblCodigo
            //
            this.LblCodigo.Location = new System.Drawing.Point(12, 12);
            this.LblCodigo.Name = "LblCodigo";
            this.LblCodigo.Size = new System.Drawing.Size(110, 23);
            this.LblCodigo.TabIndex = 0;
            this.LblCodigo.Text = "Código";
            //
            // TxtCodigo
            //
            this.TxtCodigo.Location = new System.Drawing.Point(128, 12);
            this.TxtCodigo.Name = "TxtCodigo";
            this.TxtCodigo.Size = new System.Drawing.Size(90, 23);
            this.TxtCodigo.TabIndex = 1;
            //
            // LblDescripcion
            //
            this.LblDescripcion.Location = new System.Drawing.Point(12, 41);
            this.LblDescripcion.Name = "LblDescripcion";
            this.LblDescripcion.Size = new System.Drawing.Size(110, 23);
            this.LblDescripcion.TabIndex = 2;
            this.LblDescripcion.Text = "Descripción";
            //
            // TxtDescripcion
            //
            this.TxtDescripcion.Location = new System.Drawing.Point(128, 41);
            this.TxtDescripcion.Name = "TxtDescripcion";
            this.TxtDescripcion.Size = new System.Drawing.Size(300, 23);
            this.TxtDescripcion.TabIndex = 3;
            //
            // LblCuenta
            //
            this.LblCuenta.Location = new System.Drawing.Point(12, 70);
            this.LblCuenta.Name = "LblCuenta";
            this.LblCuenta.Size = new System.Drawing.Size(110, 23);
            this.LblCuenta.TabIndex = 4;
            this.LblCuenta.Text = "Cuenta";
            //
            // TxtCuenta
            //
            this.TxtCuenta.Location = new System.Drawing.Point(128, 70);
            this.TxtCuenta.Name = "TxtCuenta";
            this.TxtCuenta.Size = new System.Drawing.Size(160, 23);
            this.TxtCuenta.TabIndex = 5;
            this.TxtCuenta.ButtonCustom.Visible = true;
            this.TxtCuenta.ButtonCustomClick += new System.EventHandler(this.TxtCuenta_ButtonCustomClick);
            //
            // LblActivo
            //
            this.LblActivo.Location = new System.Drawing.Point(12, 99);
            this.LblActivo.Name = "LblActivo";
            this.LblActivo.Size = new System.Drawing.Size(110, 23);
            this.LblActivo.TabIndex = 6;
            this.LblActivo.Text = "Activo";
            //
            // ChkActivo
            //
            this.ChkActivo.Location = new System.Drawing.Point(128, 99);
            this.ChkActivo.Name = "ChkActivo";
            this.ChkActivo.Size = new System.Drawing.Size(120, 23);
            this.ChkActivo.TabIndex = 7;
            //
            // dgvItem
            //
            this.dgvItem.Location = new System.Drawing.Point(12, 132);
            this.dgvItem.Name = "dgvItem";
            this.dgvItem.Size = new System.Drawing.Size(436, 220);
            this.dgvItem.TabIndex = 8;
            this.dgvItem.AllowUserToAddRows = false;
            this.dgvItem.AllowUserToDeleteRows = false;
            this.dgvItem.ReadOnly = true;
            this.dgvItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvItem.MultiSelect = false;
            this.dgvItem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.dgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvItem.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgvItem_CellClick);
            //
            // BtnNuevo
            //
            this.BtnNuevo.Location = new System.Drawing.Point(12, 364);
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.Size = new System.Drawing.Size(90, 26);
            this.BtnNuevo.TabIndex = 9;
            this.BtnNuevo.Text = "Nuevo";
            this.BtnNuevo.Click += new System.EventHandler(this.BtnNuevo_Click);
            //
            // BtnGrabar
            //
            this.BtnGrabar.Location = new System.Drawing.Point(108, 364);
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Size = new System.Drawing.Size(90, 26);
            this.BtnGrabar.TabIndex = 10;
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Click += new System.EventHandler(this.BtnGrabar_Click);
            //
            // BtnEliminar
            //
            this.BtnEliminar.Location = new System.Drawing.Point(204, 364);
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.Size = new System.Drawing.Size(90, 26);
            this.BtnEliminar.TabIndex = 11;
            this.BtnEliminar.Text = "Eliminar";
            this.BtnEliminar.Click += new System.EventHandler(this.BtnEliminar_Click);
            //
            // BtnSalir
            //
            this.BtnSalir.Location = new System.Drawing.Point(300, 364);
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Size = new System.Drawing.Size(90, 26);
            this.BtnSalir.TabIndex = 12;
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Click += new System.EventHandler(this.BtnSalir_Click);
            //
            // FrmItem
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(460, 402);
            this.Controls.Add(this.LblCodigo);
            this.Controls.Add(this.TxtCodigo);
            this.Controls.Add(this.LblDescripcion);
            this.Controls.Add(this.TxtDescripcion);
            this.Controls.Add(this.LblCuenta);
            this.Controls.Add(this.TxtCuenta);
            this.Controls.Add(this.LblActivo);
            this.Controls.Add(this.ChkActivo);
            this.Controls.Add(this.dgvItem);
            this.Controls.Add(this.BtnNuevo);
            this.Controls.Add(this.BtnGrabar);
            this.Controls.Add(this.BtnEliminar);
            this.Controls.Add(this.BtnSalir);
            this.KeyPreview = true;
            this.Name = "FrmItem";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Items";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal DevComponents.DotNetBar.LabelX LblCodigo;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCodigo;
        internal DevComponents.DotNetBar.LabelX LblDescripcion;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDescripcion;
        internal DevComponents.DotNetBar.LabelX LblCuenta;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCuenta;
        internal DevComponents.DotNetBar.LabelX LblActivo;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkActivo;
        internal System.Windows.Forms.DataGridView dgvItem;
        internal DevComponents.DotNetBar.ButtonX BtnNuevo;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnEliminar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
