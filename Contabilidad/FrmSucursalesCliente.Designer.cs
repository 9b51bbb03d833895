// Disenador de FrmSucursalesCliente: solo los controles que su codigo nombra.
namespace Contabilidad
{
    public partial class FrmSucursalesCliente : DevComponents.DotNetBar.Office2007Form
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
            this.LblCodsuc = new DevComponents.DotNetBar.LabelX();
            this.TxtCodsuc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblNomsuc = new DevComponents.DotNetBar.LabelX();
            this.TxtNomsuc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblDirsuc = new DevComponents.DotNetBar.LabelX();
            this.TxtDirsuc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblDirdes = new DevComponents.DotNetBar.LabelX();
            this.TxtDirdes = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblComsuc = new DevComponents.DotNetBar.LabelX();
            this.TxtComsuc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblCiusuc = new DevComponents.DotNetBar.LabelX();
            this.TxtCiusuc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblRegsuc = new DevComponents.DotNetBar.LabelX();
            this.TxtRegsuc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblFonsuc = new DevComponents.DotNetBar.LabelX();
            this.TxtFonsuc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblFaxsuc = new DevComponents.DotNetBar.LabelX();
            this.TxtFaxsuc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.dgvSucursales = new System.Windows.Forms.DataGridView();
            this.BtnNuevo = new DevComponents.DotNetBar.ButtonX();
            this.BtnGrabar = new DevComponents.DotNetBar.ButtonX();
            this.BtnEliminar = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            //
            // LblCodsuc
            //
            this.LblCodsuc.Location = new System.Drawing.Point(12, 12);
            this.LblCodsuc.Name = "LblCodsuc";
            this.LblCodsuc.Size = new System.Drawing.Size(120, 23);
            this.LblCodsuc.TabIndex = 0;
            this.LblCodsuc.Text = "Código";
            //
            // TxtCodsuc
            //
            this.TxtCodsuc.Location = new System.Drawing.Point(138, 12);
            this.TxtCodsuc.Name = "TxtCodsuc";
            this.TxtCodsuc.Size = new System.Drawing.Size(90, 23);
            this.TxtCodsuc.TabIndex = 1;
            //
            // LblNomsuc
            //
            this.LblNomsuc.Location = new System.Drawing.Point(12, 41);
            this.LblNomsuc.Name = "LblNomsuc";
            this.LblNomsuc.Size = new System.Drawing.Size(120, 23);
            this.LblNomsuc.TabIndex = 2;
            this.LblNomsuc.Text = "Nombre";
            //
            // TxtNomsuc
            //
            this.TxtNomsuc.Location = new System.Drawing.Point(138, 41);
            this.TxtNomsuc.Name = "TxtNomsuc";
            this.TxtNomsuc.Size = new System.Drawing.Size(360, 23);
            this.TxtNomsuc.TabIndex = 3;
            //
            // LblDirsuc
            //
            this.LblDirsuc.Location = new System.Drawing.Point(12, 70);
            this.LblDirsuc.Name = "LblDirsuc";
            this.LblDirsuc.Size = new System.Drawing.Size(120, 23);
            this.LblDirsuc.TabIndex = 4;
            this.LblDirsuc.Text = "Dirección";
            //
            // TxtDirsuc
            //
            this.TxtDirsuc.Location = new System.Drawing.Point(138, 70);
            this.TxtDirsuc.Name = "TxtDirsuc";
            this.TxtDirsuc.Size = new System.Drawing.Size(360, 23);
            this.TxtDirsuc.TabIndex = 5;
            //
            // LblDirdes
            //
            this.LblDirdes.Location = new System.Drawing.Point(12, 99);
            this.LblDirdes.Name = "LblDirdes";
            this.LblDirdes.Size = new System.Drawing.Size(120, 23);
            this.LblDirdes.TabIndex = 6;
            this.LblDirdes.Text = "Dirección Despacho";
            //
            // TxtDirdes
            //
            this.TxtDirdes.Location = new System.Drawing.Point(138, 99);
            this.TxtDirdes.Name = "TxtDirdes";
            this.TxtDirdes.Size = new System.Drawing.Size(360, 23);
            this.TxtDirdes.TabIndex = 7;
            //
            // LblComsuc
            //
            this.LblComsuc.Location = new System.Drawing.Point(12, 128);
            this.LblComsuc.Name = "LblComsuc";
            this.LblComsuc.Size = new System.Drawing.Size(120, 23);
            this.LblComsuc.TabIndex = 8;
            this.LblComsuc.Text = "Comuna";
            //
            // TxtComsuc
            //
            this.TxtComsuc.Location = new System.Drawing.Point(138, 128);
            this.TxtComsuc.Name = "TxtComsuc";
            this.TxtComsuc.Size = new System.Drawing.Size(90, 23);
            this.TxtComsuc.TabIndex = 9;
            //
            // LblCiusuc
            //
            this.LblCiusuc.Location = new System.Drawing.Point(12, 157);
            this.LblCiusuc.Name = "LblCiusuc";
            this.LblCiusuc.Size = new System.Drawing.Size(120, 23);
            this.LblCiusuc.TabIndex = 10;
            this.LblCiusuc.Text = "Ciudad";
            //
            // TxtCiusuc
            //
            this.TxtCiusuc.Location = new System.Drawing.Point(138, 157);
            this.TxtCiusuc.Name = "TxtCiusuc";
            this.TxtCiusuc.Size = new System.Drawing.Size(90, 23);
            this.TxtCiusuc.TabIndex = 11;
            //
            // LblRegsuc
            //
            this.LblRegsuc.Location = new System.Drawing.Point(12, 186);
            this.LblRegsuc.Name = "LblRegsuc";
            this.LblRegsuc.Size = new System.Drawing.Size(120, 23);
            this.LblRegsuc.TabIndex = 12;
            this.LblRegsuc.Text = "Región";
            //
            // TxtRegsuc
            //
            this.TxtRegsuc.Location = new System.Drawing.Point(138, 186);
            this.TxtRegsuc.Name = "TxtRegsuc";
            this.TxtRegsuc.Size = new System.Drawing.Size(90, 23);
            this.TxtRegsuc.TabIndex = 13;
            //
            // LblFonsuc
            //
            this.LblFonsuc.Location = new System.Drawing.Point(12, 215);
            this.LblFonsuc.Name = "LblFonsuc";
            this.LblFonsuc.Size = new System.Drawing.Size(120, 23);
            this.LblFonsuc.TabIndex = 14;
            this.LblFonsuc.Text = "Fono";
            //
            // TxtFonsuc
            //
            this.TxtFonsuc.Location = new System.Drawing.Point(138, 215);
            this.TxtFonsuc.Name = "TxtFonsuc";
            this.TxtFonsuc.Size = new System.Drawing.Size(160, 23);
            this.TxtFonsuc.TabIndex = 15;
            //
            // LblFaxsuc
            //
            this.LblFaxsuc.Location = new System.Drawing.Point(12, 244);
            this.LblFaxsuc.Name = "LblFaxsuc";
            this.LblFaxsuc.Size = new System.Drawing.Size(120, 23);
            this.LblFaxsuc.TabIndex = 16;
            this.LblFaxsuc.Text = "Fax";
            //
            // TxtFaxsuc
            //
            this.TxtFaxsuc.Location = new System.Drawing.Point(138, 244);
            this.TxtFaxsuc.Name = "TxtFaxsuc";
            this.TxtFaxsuc.Size = new System.Drawing.Size(160, 23);
            this.TxtFaxsuc.TabIndex = 17;
            //
            // dgvSucursales
            //
            this.dgvSucursales.Location = new System.Drawing.Point(12, 277);
            this.dgvSucursales.Name = "dgvSucursales";
            this.dgvSucursales.Size = new System.Drawing.Size(496, 180);
            this.dgvSucursales.TabIndex = 18;
            this.dgvSucursales.AllowUserToAddRows = false;
            this.dgvSucursales.AllowUserToDeleteRows = false;
            this.dgvSucursales.ReadOnly = true;
            this.dgvSucursales.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvSucursales.MultiSelect = false;
            this.dgvSucursales.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.dgvSucursales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvSucursales.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgvSucursales_CellClick);
            //
            // BtnNuevo
            //
            this.BtnNuevo.Location = new System.Drawing.Point(12, 469);
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.Size = new System.Drawing.Size(90, 26);
            this.BtnNuevo.TabIndex = 19;
            this.BtnNuevo.Text = "Nuevo";
            this.BtnNuevo.Click += new System.EventHandler(this.BtnNuevo_Click);
            //
            // BtnGrabar
            //
            this.BtnGrabar.Location = new System.Drawing.Point(108, 469);
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Size = new System.Drawing.Size(90, 26);
            this.BtnGrabar.TabIndex = 20;
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Click += new System.EventHandler(this.BtnGrabar_Click);
            //
            // BtnEliminar
            //
            this.BtnEliminar.Location = new System.Drawing.Point(204, 469);
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.Size = new System.Drawing.Size(90, 26);
            this.BtnEliminar.TabIndex = 21;
            this.BtnEliminar.Text = "Eliminar";
            this.BtnEliminar.Click += new System.EventHandler(this.BtnEliminar_Click);
            //
            // BtnSalir
            //
            this.BtnSalir.Location = new System.Drawing.Point(300, 469);
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Size = new System.Drawing.Size(90, 26);
            this.BtnSalir.TabIndex = 22;
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Click += new System.EventHandler(this.BtnSalir_Click);
            //
            // FrmSucursalesCliente
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(520, 507);
            this.Controls.Add(this.LblCodsuc);
            this.Controls.Add(this.TxtCodsuc);
            this.Controls.Add(this.LblNomsuc);
            this.Controls.Add(this.TxtNomsuc);
            this.Controls.Add(this.LblDirsuc);
            this.Controls.Add(this.TxtDirsuc);
            this.Controls.Add(this.LblDirdes);
            this.Controls.Add(this.TxtDirdes);
            this.Controls.Add(this.LblComsuc);
            this.Controls.Add(this.TxtComsuc);
            this.Controls.Add(this.LblCiusuc);
            this.Controls.Add(this.TxtCiusuc);
            this.Controls.Add(this.LblRegsuc);
            this.Controls.Add(this.TxtRegsuc);
            this.Controls.Add(this.LblFonsuc);
            this.Controls.Add(this.TxtFonsuc);
            this.Controls.Add(this.LblFaxsuc);
            this.Controls.Add(this.TxtFaxsuc);
            this.Controls.Add(this.dgvSucursales);
            this.Controls.Add(this.BtnNuevo);
            this.Controls.Add(this.BtnGrabar);
            this.Controls.Add(this.BtnEliminar);
            this.Controls.Add(this.BtnSalir);
            this.KeyPreview = true;
            this.Name = "FrmSucursalesCliente";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "SUCURSALES";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal DevComponents.DotNetBar.LabelX LblCodsuc;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCodsuc;
        internal DevComponents.DotNetBar.LabelX LblNomsuc;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtNomsuc;
        internal DevComponents.DotNetBar.LabelX LblDirsuc;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDirsuc;
        internal DevComponents.DotNetBar.LabelX LblDirdes;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDirdes;
        internal DevComponents.DotNetBar.LabelX LblComsuc;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtComsuc;
        internal DevComponents.DotNetBar.LabelX LblCiusuc;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCiusuc;
        internal DevComponents.DotNetBar.LabelX LblRegsuc;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtRegsuc;
        internal DevComponents.DotNetBar.LabelX LblFonsuc;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtFonsuc;
        internal DevComponents.DotNetBar.LabelX LblFaxsuc;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtFaxsuc;
        internal System.Windows.Forms.DataGridView dgvSucursales;
        internal DevComponents.DotNetBar.ButtonX BtnNuevo;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnEliminar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
