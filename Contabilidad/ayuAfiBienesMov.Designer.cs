// Disenador de ayuAfiBienesMov: solo los controles que su codigo nombra.
namespace Contabilidad
{
    public partial class ayuAfiBienesMov : DevComponents.DotNetBar.Office2007Form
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
            this.LblBuscar = new DevComponents.DotNetBar.LabelX();
            this.txtBuscar = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.dgvAyuda = new System.Windows.Forms.DataGridView();
            this.SuspendLayout();
            //
            // LblBuscar
            //
            this.LblBuscar.Location = new System.Drawing.Point(12, 12);
            this.LblBuscar.Name = "LblBuscar";
            this.LblBuscar.Size = new System.Drawing.Size(60, 23);
            this.LblBuscar.TabIndex = 0;
            this.LblBuscar.Text = "Buscar";
            //
            // txtBuscar
            //
            this.txtBuscar.Location = new System.Drawing.Point(78, 12);
            this.txtBuscar.Name = "txtBuscar";
            this.txtBuscar.Size = new System.Drawing.Size(220, 23);
            this.txtBuscar.TabIndex = 1;
            this.txtBuscar.TextChanged += new System.EventHandler(this.txtBuscar_TextChanged);
            this.txtBuscar.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtBuscar_KeyDown);
            //
            // dgvAyuda
            //
            this.dgvAyuda.Location = new System.Drawing.Point(12, 45);
            this.dgvAyuda.Name = "dgvAyuda";
            this.dgvAyuda.Size = new System.Drawing.Size(456, 300);
            this.dgvAyuda.TabIndex = 2;
            this.dgvAyuda.AllowUserToAddRows = false;
            this.dgvAyuda.AllowUserToDeleteRows = false;
            this.dgvAyuda.ReadOnly = true;
            this.dgvAyuda.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvAyuda.MultiSelect = false;
            this.dgvAyuda.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.dgvAyuda.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvAyuda.CellDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgvAyuda_CellDoubleClick);
            this.dgvAyuda.KeyDown += new System.Windows.Forms.KeyEventHandler(this.dgvAyuda_KeyDown);
            //
            // ayuAfiBienesMov
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(480, 395);
            this.Controls.Add(this.LblBuscar);
            this.Controls.Add(this.txtBuscar);
            this.Controls.Add(this.dgvAyuda);
            this.KeyPreview = true;
            this.Name = "ayuAfiBienesMov";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Activos con Existencia";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal DevComponents.DotNetBar.LabelX LblBuscar;
        internal DevComponents.DotNetBar.Controls.TextBoxX txtBuscar;
        internal System.Windows.Forms.DataGridView dgvAyuda;
    }
}
