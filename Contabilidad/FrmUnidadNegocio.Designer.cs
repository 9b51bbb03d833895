// Disenador de FrmUnidadNegocio: solo los controles que su codigo nombra.
namespace Contabilidad
{
    public partial class FrmUnidadNegocio : DevComponents.DotNetBar.Office2007Form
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
            this.LblComentario = new DevComponents.DotNetBar.LabelX();
            this.TxtComentario = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblTipoAnalisis = new DevComponents.DotNetBar.LabelX();
            this.TxtTipoAnalisis = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblAnalisis = new DevComponents.DotNetBar.LabelX();
            this.TxtAnalisis = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblRindeOnline = new DevComponents.DotNetBar.LabelX();
            this.TxtRindeOnline = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblActivo = new DevComponents.DotNetBar.LabelX();
            this.ChkActivo = new DevComponents.DotNetBar.Controls.CheckBoxX();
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
            this.LblCodigo.Size = new System.Drawing.Size(130, 23);
            this.LblCodigo.TabIndex = 0;
            this.LblCodigo.Text = "Código";
            //
            // TxtCodigo
            //
            this.TxtCodigo.Location = new System.Drawing.Point(148, 12);
            this.TxtCodigo.Name = "TxtCodigo";
            this.TxtCodigo.Size = new System.Drawing.Size(90, 23);
            this.TxtCodigo.TabIndex = 1;
            this.TxtCodigo.ButtonCustom.Visible = true;
            this.TxtCodigo.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TxtCodigo_KeyDown);
            this.TxtCodigo.ButtonCustomClick += new System.EventHandler(this.TxtCodigo_ButtonCustomClick);
            //
            // LblDescripcion
            //
            this.LblDescripcion.Location = new System.Drawing.Point(12, 41);
            this.LblDescripcion.Name = "LblDescripcion";
            this.LblDescripcion.Size = new System.Drawing.Size(130, 23);
            this.LblDescripcion.TabIndex = 2;
            this.LblDescripcion.Text = "Descripción";
            //
            // TxtDescripcion
            //
            this.TxtDescripcion.Location = new System.Drawing.Point(148, 41);
            this.TxtDescripcion.Name = "TxtDescripcion";
            this.TxtDescripcion.Size = new System.Drawing.Size(280, 23);
            this.TxtDescripcion.TabIndex = 3;
            //
            // LblComentario
            //
            this.LblComentario.Location = new System.Drawing.Point(12, 70);
            this.LblComentario.Name = "LblComentario";
            this.LblComentario.Size = new System.Drawing.Size(130, 23);
            this.LblComentario.TabIndex = 4;
            this.LblComentario.Text = "Comentario";
            //
            // TxtComentario
            //
            this.TxtComentario.Location = new System.Drawing.Point(148, 70);
            this.TxtComentario.Name = "TxtComentario";
            this.TxtComentario.Size = new System.Drawing.Size(280, 23);
            this.TxtComentario.TabIndex = 5;
            //
            // LblTipoAnalisis
            //
            this.LblTipoAnalisis.Location = new System.Drawing.Point(12, 99);
            this.LblTipoAnalisis.Name = "LblTipoAnalisis";
            this.LblTipoAnalisis.Size = new System.Drawing.Size(130, 23);
            this.LblTipoAnalisis.TabIndex = 6;
            this.LblTipoAnalisis.Text = "Tipo Análisis";
            //
            // TxtTipoAnalisis
            //
            this.TxtTipoAnalisis.Location = new System.Drawing.Point(148, 99);
            this.TxtTipoAnalisis.Name = "TxtTipoAnalisis";
            this.TxtTipoAnalisis.Size = new System.Drawing.Size(90, 23);
            this.TxtTipoAnalisis.TabIndex = 7;
            //
            // LblAnalisis
            //
            this.LblAnalisis.Location = new System.Drawing.Point(12, 128);
            this.LblAnalisis.Name = "LblAnalisis";
            this.LblAnalisis.Size = new System.Drawing.Size(130, 23);
            this.LblAnalisis.TabIndex = 8;
            this.LblAnalisis.Text = "Análisis";
            //
            // TxtAnalisis
            //
            this.TxtAnalisis.Location = new System.Drawing.Point(148, 128);
            this.TxtAnalisis.Name = "TxtAnalisis";
            this.TxtAnalisis.Size = new System.Drawing.Size(90, 23);
            this.TxtAnalisis.TabIndex = 9;
            this.TxtAnalisis.ButtonCustom.Visible = true;
            this.TxtAnalisis.ButtonCustomClick += new System.EventHandler(this.TxtAnalisis_ButtonCustomClick);
            //
            // LblRindeOnline
            //
            this.LblRindeOnline.Location = new System.Drawing.Point(12, 157);
            this.LblRindeOnline.Name = "LblRindeOnline";
            this.LblRindeOnline.Size = new System.Drawing.Size(130, 23);
            this.LblRindeOnline.TabIndex = 10;
            this.LblRindeOnline.Text = "Unidad Rinde Online";
            //
            // TxtRindeOnline
            //
            this.TxtRindeOnline.Location = new System.Drawing.Point(148, 157);
            this.TxtRindeOnline.Name = "TxtRindeOnline";
            this.TxtRindeOnline.Size = new System.Drawing.Size(90, 23);
            this.TxtRindeOnline.TabIndex = 11;
            //
            // LblActivo
            //
            this.LblActivo.Location = new System.Drawing.Point(12, 186);
            this.LblActivo.Name = "LblActivo";
            this.LblActivo.Size = new System.Drawing.Size(130, 23);
            this.LblActivo.TabIndex = 12;
            this.LblActivo.Text = "Activo";
            //
            // ChkActivo
            //
            this.ChkActivo.Location = new System.Drawing.Point(148, 186);
            this.ChkActivo.Name = "ChkActivo";
            this.ChkActivo.Size = new System.Drawing.Size(120, 23);
            this.ChkActivo.TabIndex = 13;
            //
            // BtnNuevo
            //
            this.BtnNuevo.Location = new System.Drawing.Point(12, 221);
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.Size = new System.Drawing.Size(90, 26);
            this.BtnNuevo.TabIndex = 14;
            this.BtnNuevo.Text = "Nuevo";
            this.BtnNuevo.Click += new System.EventHandler(this.BtnNuevo_Click);
            //
            // BtnGrabar
            //
            this.BtnGrabar.Location = new System.Drawing.Point(108, 221);
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Size = new System.Drawing.Size(90, 26);
            this.BtnGrabar.TabIndex = 15;
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Click += new System.EventHandler(this.BtnGrabar_Click);
            //
            // BtnEliminar
            //
            this.BtnEliminar.Location = new System.Drawing.Point(204, 221);
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.Size = new System.Drawing.Size(90, 26);
            this.BtnEliminar.TabIndex = 16;
            this.BtnEliminar.Text = "Eliminar";
            this.BtnEliminar.Click += new System.EventHandler(this.BtnEliminar_Click);
            //
            // BtnSalir
            //
            this.BtnSalir.Location = new System.Drawing.Point(300, 221);
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Size = new System.Drawing.Size(90, 26);
            this.BtnSalir.TabIndex = 17;
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Click += new System.EventHandler(this.BtnSalir_Click);
            //
            // FrmUnidadNegocio
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(440, 259);
            this.Controls.Add(this.LblCodigo);
            this.Controls.Add(this.TxtCodigo);
            this.Controls.Add(this.LblDescripcion);
            this.Controls.Add(this.TxtDescripcion);
            this.Controls.Add(this.LblComentario);
            this.Controls.Add(this.TxtComentario);
            this.Controls.Add(this.LblTipoAnalisis);
            this.Controls.Add(this.TxtTipoAnalisis);
            this.Controls.Add(this.LblAnalisis);
            this.Controls.Add(this.TxtAnalisis);
            this.Controls.Add(this.LblRindeOnline);
            this.Controls.Add(this.TxtRindeOnline);
            this.Controls.Add(this.LblActivo);
            this.Controls.Add(this.ChkActivo);
            this.Controls.Add(this.BtnNuevo);
            this.Controls.Add(this.BtnGrabar);
            this.Controls.Add(this.BtnEliminar);
            this.Controls.Add(this.BtnSalir);
            this.KeyPreview = true;
            this.Name = "FrmUnidadNegocio";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Unidades de Negocio";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal DevComponents.DotNetBar.LabelX LblCodigo;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCodigo;
        internal DevComponents.DotNetBar.LabelX LblDescripcion;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDescripcion;
        internal DevComponents.DotNetBar.LabelX LblComentario;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtComentario;
        internal DevComponents.DotNetBar.LabelX LblTipoAnalisis;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtTipoAnalisis;
        internal DevComponents.DotNetBar.LabelX LblAnalisis;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtAnalisis;
        internal DevComponents.DotNetBar.LabelX LblRindeOnline;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtRindeOnline;
        internal DevComponents.DotNetBar.LabelX LblActivo;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkActivo;
        internal DevComponents.DotNetBar.ButtonX BtnNuevo;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnEliminar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
