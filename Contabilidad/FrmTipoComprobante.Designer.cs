// Disenador de FrmTipoComprobante: solo los controles que su codigo nombra.
namespace Contabilidad
{
    public partial class FrmTipoComprobante : DevComponents.DotNetBar.Office2007Form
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
            this.TxtCodigo.ButtonCustom.Visible = true;
            this.TxtCodigo.ButtonCustomClick += new System.EventHandler(this.TxtCodigo_ButtonCustomClick);
            this.TxtCodigo.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TxtCodigo_KeyDown);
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
            this.TxtDescripcion.Size = new System.Drawing.Size(260, 23);
            this.TxtDescripcion.TabIndex = 3;
            //
            // BtnNuevo
            //
            this.BtnNuevo.Location = new System.Drawing.Point(12, 76);
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.Size = new System.Drawing.Size(90, 26);
            this.BtnNuevo.TabIndex = 4;
            this.BtnNuevo.Text = "Nuevo";
            this.BtnNuevo.Click += new System.EventHandler(this.BtnNuevo_Click);
            //
            // BtnGrabar
            //
            this.BtnGrabar.Location = new System.Drawing.Point(108, 76);
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Size = new System.Drawing.Size(90, 26);
            this.BtnGrabar.TabIndex = 5;
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Click += new System.EventHandler(this.BtnGrabar_Click);
            //
            // BtnEliminar
            //
            this.BtnEliminar.Location = new System.Drawing.Point(204, 76);
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.Size = new System.Drawing.Size(90, 26);
            this.BtnEliminar.TabIndex = 6;
            this.BtnEliminar.Text = "Eliminar";
            this.BtnEliminar.Click += new System.EventHandler(this.BtnEliminar_Click);
            //
            // BtnSalir
            //
            this.BtnSalir.Location = new System.Drawing.Point(300, 76);
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Size = new System.Drawing.Size(90, 26);
            this.BtnSalir.TabIndex = 7;
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Click += new System.EventHandler(this.BtnSalir_Click);
            //
            // FrmTipoComprobante
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(420, 114);
            this.Controls.Add(this.LblCodigo);
            this.Controls.Add(this.TxtCodigo);
            this.Controls.Add(this.LblDescripcion);
            this.Controls.Add(this.TxtDescripcion);
            this.Controls.Add(this.BtnNuevo);
            this.Controls.Add(this.BtnGrabar);
            this.Controls.Add(this.BtnEliminar);
            this.Controls.Add(this.BtnSalir);
            this.KeyPreview = true;
            this.Name = "FrmTipoComprobante";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Tipos de Comprobante";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal DevComponents.DotNetBar.LabelX LblCodigo;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCodigo;
        internal DevComponents.DotNetBar.LabelX LblDescripcion;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDescripcion;
        internal DevComponents.DotNetBar.ButtonX BtnNuevo;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnEliminar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
