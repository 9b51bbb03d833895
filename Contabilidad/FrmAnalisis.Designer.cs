// Disenador de FrmAnalisis: solo los controles que su codigo nombra.
namespace Contabilidad
{
    public partial class FrmAnalisis : DevComponents.DotNetBar.Office2007Form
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
            this.LblTipo = new DevComponents.DotNetBar.LabelX();
            this.TxtTipo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblDesTipo = new DevComponents.DotNetBar.LabelX();
            this.TxtDesTipo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblCodigo = new DevComponents.DotNetBar.LabelX();
            this.TxtCodigo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblDescripcion = new DevComponents.DotNetBar.LabelX();
            this.TxtDescripcion = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblCuenta = new DevComponents.DotNetBar.LabelX();
            this.TxtCuenta = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.BtnNuevo = new DevComponents.DotNetBar.ButtonX();
            this.BtnGrabar = new DevComponents.DotNetBar.ButtonX();
            this.BtnEliminar = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            //
            // LblTipo
            //
            this.LblTipo.Location = new System.Drawing.Point(12, 12);
            this.LblTipo.Name = "LblTipo";
            this.LblTipo.Size = new System.Drawing.Size(120, 23);
            this.LblTipo.TabIndex = 0;
            this.LblTipo.Text = "Tipo Análisis";
            //
            // TxtTipo
            //
            this.TxtTipo.Location = new System.Drawing.Point(138, 12);
            this.TxtTipo.Name = "TxtTipo";
            this.TxtTipo.Size = new System.Drawing.Size(90, 23);
            this.TxtTipo.TabIndex = 1;
            this.TxtTipo.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TxtTipo_KeyDown);
            //
            // LblDesTipo
            //
            this.LblDesTipo.Location = new System.Drawing.Point(12, 41);
            this.LblDesTipo.Name = "LblDesTipo";
            this.LblDesTipo.Size = new System.Drawing.Size(120, 23);
            this.LblDesTipo.TabIndex = 2;
            this.LblDesTipo.Text = "Descripción Tipo";
            //
            // TxtDesTipo
            //
            this.TxtDesTipo.Location = new System.Drawing.Point(138, 41);
            this.TxtDesTipo.Name = "TxtDesTipo";
            this.TxtDesTipo.Size = new System.Drawing.Size(280, 23);
            this.TxtDesTipo.TabIndex = 3;
            //
            // LblCodigo
            //
            this.LblCodigo.Location = new System.Drawing.Point(12, 70);
            this.LblCodigo.Name = "LblCodigo";
            this.LblCodigo.Size = new System.Drawing.Size(120, 23);
            this.LblCodigo.TabIndex = 4;
            this.LblCodigo.Text = "Código";
            //
            // TxtCodigo
            //
            this.TxtCodigo.Location = new System.Drawing.Point(138, 70);
            this.TxtCodigo.Name = "TxtCodigo";
            this.TxtCodigo.Size = new System.Drawing.Size(90, 23);
            this.TxtCodigo.TabIndex = 5;
            this.TxtCodigo.ButtonCustom.Visible = true;
            this.TxtCodigo.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TxtCodigo_KeyDown);
            this.TxtCodigo.ButtonCustomClick += new System.EventHandler(this.TxtCodigo_ButtonCustomClick);
            //
            // LblDescripcion
            //
            this.LblDescripcion.Location = new System.Drawing.Point(12, 99);
            this.LblDescripcion.Name = "LblDescripcion";
            this.LblDescripcion.Size = new System.Drawing.Size(120, 23);
            this.LblDescripcion.TabIndex = 6;
            this.LblDescripcion.Text = "Descripción";
            //
            // TxtDescripcion
            //
            this.TxtDescripcion.Location = new System.Drawing.Point(138, 99);
            this.TxtDescripcion.Name = "TxtDescripcion";
            this.TxtDescripcion.Size = new System.Drawing.Size(280, 23);
            this.TxtDescripcion.TabIndex = 7;
            //
            // LblCuenta
            //
            this.LblCuenta.Location = new System.Drawing.Point(12, 128);
            this.LblCuenta.Name = "LblCuenta";
            this.LblCuenta.Size = new System.Drawing.Size(120, 23);
            this.LblCuenta.TabIndex = 8;
            this.LblCuenta.Text = "Cuenta Contable";
            //
            // TxtCuenta
            //
            this.TxtCuenta.Location = new System.Drawing.Point(138, 128);
            this.TxtCuenta.Name = "TxtCuenta";
            this.TxtCuenta.Size = new System.Drawing.Size(160, 23);
            this.TxtCuenta.TabIndex = 9;
            this.TxtCuenta.ButtonCustom.Visible = true;
            this.TxtCuenta.ButtonCustomClick += new System.EventHandler(this.TxtCuenta_ButtonCustomClick);
            //
            // BtnNuevo
            //
            this.BtnNuevo.Location = new System.Drawing.Point(12, 163);
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.Size = new System.Drawing.Size(90, 26);
            this.BtnNuevo.TabIndex = 10;
            this.BtnNuevo.Text = "Nuevo";
            this.BtnNuevo.Click += new System.EventHandler(this.BtnNuevo_Click);
            //
            // BtnGrabar
            //
            this.BtnGrabar.Location = new System.Drawing.Point(108, 163);
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Size = new System.Drawing.Size(90, 26);
            this.BtnGrabar.TabIndex = 11;
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Click += new System.EventHandler(this.BtnGrabar_Click);
            //
            // BtnEliminar
            //
            this.BtnEliminar.Location = new System.Drawing.Point(204, 163);
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.Size = new System.Drawing.Size(90, 26);
            this.BtnEliminar.TabIndex = 12;
            this.BtnEliminar.Text = "Eliminar";
            this.BtnEliminar.Click += new System.EventHandler(this.BtnEliminar_Click);
            //
            // BtnSalir
            //
            this.BtnSalir.Location = new System.Drawing.Point(300, 163);
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Size = new System.Drawing.Size(90, 26);
            this.BtnSalir.TabIndex = 13;
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Click += new System.EventHandler(this.BtnSalir_Click);
            //
            // FrmAnalisis
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(440, 201);
            this.Controls.Add(this.LblTipo);
            this.Controls.Add(this.TxtTipo);
            this.Controls.Add(this.LblDesTipo);
            this.Controls.Add(this.TxtDesTipo);
            this.Controls.Add(this.LblCodigo);
            this.Controls.Add(this.TxtCodigo);
            this.Controls.Add(this.LblDescripcion);
            this.Controls.Add(this.TxtDescripcion);
            this.Controls.Add(this.LblCuenta);
            this.Controls.Add(this.TxtCuenta);
            this.Controls.Add(this.BtnNuevo);
            this.Controls.Add(this.BtnGrabar);
            this.Controls.Add(this.BtnEliminar);
            this.Controls.Add(this.BtnSalir);
            this.KeyPreview = true;
            this.Name = "FrmAnalisis";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Maestro de Análisis";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal DevComponents.DotNetBar.LabelX LblTipo;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtTipo;
        internal DevComponents.DotNetBar.LabelX LblDesTipo;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDesTipo;
        internal DevComponents.DotNetBar.LabelX LblCodigo;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCodigo;
        internal DevComponents.DotNetBar.LabelX LblDescripcion;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDescripcion;
        internal DevComponents.DotNetBar.LabelX LblCuenta;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCuenta;
        internal DevComponents.DotNetBar.ButtonX BtnNuevo;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnEliminar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
