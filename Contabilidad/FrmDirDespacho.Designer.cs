// Disenador de FrmDirDespacho: solo los controles que su codigo nombra.
namespace Contabilidad
{
    public partial class FrmDirDespacho : DevComponents.DotNetBar.Office2007Form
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
            this.LblDirdes = new DevComponents.DotNetBar.LabelX();
            this.TxtDirdes = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblComdes = new DevComponents.DotNetBar.LabelX();
            this.TxtComdes = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblCiudes = new DevComponents.DotNetBar.LabelX();
            this.TxtCiudes = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblRegdes = new DevComponents.DotNetBar.LabelX();
            this.TxtRegdes = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.dgvDespachos = new System.Windows.Forms.DataGridView();
            this.BtnNuevo = new DevComponents.DotNetBar.ButtonX();
            this.BtnGrabar = new DevComponents.DotNetBar.ButtonX();
            this.BtnEliminar = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            //
            // LblDirdes
            //
            this.LblDirdes.Location = new System.Drawing.Point(12, 12);
            this.LblDirdes.Name = "LblDirdes";
            this.LblDirdes.Size = new System.Drawing.Size(120, 23);
            this.LblDirdes.TabIndex = 0;
            this.LblDirdes.Text = "Dirección";
            //
            // TxtDirdes
            //
            this.TxtDirdes.Location = new System.Drawing.Point(138, 12);
            this.TxtDirdes.Name = "TxtDirdes";
            this.TxtDirdes.Size = new System.Drawing.Size(360, 23);
            this.TxtDirdes.TabIndex = 1;
            //
            // LblComdes
            //
            this.LblComdes.Location = new System.Drawing.Point(12, 41);
            this.LblComdes.Name = "LblComdes";
            this.LblComdes.Size = new System.Drawing.Size(120, 23);
            this.LblComdes.TabIndex = 2;
            this.LblComdes.Text = "Comuna";
            //
            // TxtComdes
            //
            this.TxtComdes.Location = new System.Drawing.Point(138, 41);
            this.TxtComdes.Name = "TxtComdes";
            this.TxtComdes.Size = new System.Drawing.Size(160, 23);
            this.TxtComdes.TabIndex = 3;
            //
            // LblCiudes
            //
            this.LblCiudes.Location = new System.Drawing.Point(12, 70);
            this.LblCiudes.Name = "LblCiudes";
            this.LblCiudes.Size = new System.Drawing.Size(120, 23);
            this.LblCiudes.TabIndex = 4;
            this.LblCiudes.Text = "Ciudad";
            //
            // TxtCiudes
            //
            this.TxtCiudes.Location = new System.Drawing.Point(138, 70);
            this.TxtCiudes.Name = "TxtCiudes";
            this.TxtCiudes.Size = new System.Drawing.Size(160, 23);
            this.TxtCiudes.TabIndex = 5;
            //
            // LblRegdes
            //
            this.LblRegdes.Location = new System.Drawing.Point(12, 99);
            this.LblRegdes.Name = "LblRegdes";
            this.LblRegdes.Size = new System.Drawing.Size(120, 23);
            this.LblRegdes.TabIndex = 6;
            this.LblRegdes.Text = "Región";
            //
            // TxtRegdes
            //
            this.TxtRegdes.Location = new System.Drawing.Point(138, 99);
            this.TxtRegdes.Name = "TxtRegdes";
            this.TxtRegdes.Size = new System.Drawing.Size(160, 23);
            this.TxtRegdes.TabIndex = 7;
            //
            // dgvDespachos
            //
            this.dgvDespachos.Location = new System.Drawing.Point(12, 132);
            this.dgvDespachos.Name = "dgvDespachos";
            this.dgvDespachos.Size = new System.Drawing.Size(496, 200);
            this.dgvDespachos.TabIndex = 8;
            this.dgvDespachos.AllowUserToAddRows = false;
            this.dgvDespachos.AllowUserToDeleteRows = false;
            this.dgvDespachos.ReadOnly = true;
            this.dgvDespachos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvDespachos.MultiSelect = false;
            this.dgvDespachos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.dgvDespachos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvDespachos.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgvDespachos_CellClick);
            //
            // BtnNuevo
            //
            this.BtnNuevo.Location = new System.Drawing.Point(12, 344);
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.Size = new System.Drawing.Size(90, 26);
            this.BtnNuevo.TabIndex = 9;
            this.BtnNuevo.Text = "Nuevo";
            this.BtnNuevo.Click += new System.EventHandler(this.BtnNuevo_Click);
            //
            // BtnGrabar
            //
            this.BtnGrabar.Location = new System.Drawing.Point(108, 344);
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Size = new System.Drawing.Size(90, 26);
            this.BtnGrabar.TabIndex = 10;
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Click += new System.EventHandler(this.BtnGrabar_Click);
            //
            // BtnEliminar
            //
            this.BtnEliminar.Location = new System.Drawing.Point(204, 344);
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.Size = new System.Drawing.Size(90, 26);
            this.BtnEliminar.TabIndex = 11;
            this.BtnEliminar.Text = "Eliminar";
            this.BtnEliminar.Click += new System.EventHandler(this.BtnEliminar_Click);
            //
            // BtnSalir
            //
            this.BtnSalir.Location = new System.Drawing.Point(300, 344);
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Size = new System.Drawing.Size(90, 26);
            this.BtnSalir.TabIndex = 12;
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Click += new System.EventHandler(this.BtnSalir_Click);
            //
            // FrmDirDespacho
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(520, 382);
            this.Controls.Add(this.LblDirdes);
            this.Controls.Add(this.TxtDirdes);
            this.Controls.Add(this.LblComdes);
            this.Controls.Add(this.TxtComdes);
            this.Controls.Add(this.LblCiudes);
            this.Controls.Add(this.TxtCiudes);
            this.Controls.Add(this.LblRegdes);
            this.Controls.Add(this.TxtRegdes);
            this.Controls.Add(this.dgvDespachos);
            this.Controls.Add(this.BtnNuevo);
            this.Controls.Add(this.BtnGrabar);
            this.Controls.Add(this.BtnEliminar);
            this.Controls.Add(this.BtnSalir);
            this.KeyPreview = true;
            this.Name = "FrmDirDespacho";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "DESPACHOS CLIENTE";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal DevComponents.DotNetBar.LabelX LblDirdes;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDirdes;
        internal DevComponents.DotNetBar.LabelX LblComdes;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtComdes;
        internal DevComponents.DotNetBar.LabelX LblCiudes;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCiudes;
        internal DevComponents.DotNetBar.LabelX LblRegdes;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtRegdes;
        internal System.Windows.Forms.DataGridView dgvDespachos;
        internal DevComponents.DotNetBar.ButtonX BtnNuevo;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnEliminar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
