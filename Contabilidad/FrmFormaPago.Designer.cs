// Disenador de FrmFormaPago: solo los controles que su codigo nombra.
namespace Contabilidad
{
    public partial class FrmFormaPago : DevComponents.DotNetBar.Office2007Form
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
            this.LblCodpag = new DevComponents.DotNetBar.LabelX();
            this.TxtCodpag = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblNompag = new DevComponents.DotNetBar.LabelX();
            this.TxtNompag = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblCandia = new DevComponents.DotNetBar.LabelX();
            this.TxtCandia = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblTippag = new DevComponents.DotNetBar.LabelX();
            this.TxtTippag = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblComent = new DevComponents.DotNetBar.LabelX();
            this.TxtComent = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblCuentacontable = new DevComponents.DotNetBar.LabelX();
            this.TxtCuentacontable = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblCuentacontable2 = new DevComponents.DotNetBar.LabelX();
            this.TxtCuentacontable2 = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblDepositable = new DevComponents.DotNetBar.LabelX();
            this.ChkDepositable = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.BtnNuevo = new DevComponents.DotNetBar.ButtonX();
            this.BtnGrabar = new DevComponents.DotNetBar.ButtonX();
            this.BtnEliminar = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            //
            // LblCodpag
            //
            this.LblCodpag.Location = new System.Drawing.Point(12, 12);
            this.LblCodpag.Name = "LblCodpag";
            this.LblCodpag.Size = new System.Drawing.Size(130, 23);
            this.LblCodpag.TabIndex = 0;
            this.LblCodpag.Text = "Código";
            //
            // TxtCodpag
            //
            this.TxtCodpag.Location = new System.Drawing.Point(148, 12);
            this.TxtCodpag.Name = "TxtCodpag";
            this.TxtCodpag.Size = new System.Drawing.Size(90, 23);
            this.TxtCodpag.TabIndex = 1;
            this.TxtCodpag.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TxtCodpag_KeyDown);
            //
            // LblNompag
            //
            this.LblNompag.Location = new System.Drawing.Point(12, 41);
            this.LblNompag.Name = "LblNompag";
            this.LblNompag.Size = new System.Drawing.Size(130, 23);
            this.LblNompag.TabIndex = 2;
            this.LblNompag.Text = "Nombre";
            //
            // TxtNompag
            //
            this.TxtNompag.Location = new System.Drawing.Point(148, 41);
            this.TxtNompag.Name = "TxtNompag";
            this.TxtNompag.Size = new System.Drawing.Size(260, 23);
            this.TxtNompag.TabIndex = 3;
            //
            // LblCandia
            //
            this.LblCandia.Location = new System.Drawing.Point(12, 70);
            this.LblCandia.Name = "LblCandia";
            this.LblCandia.Size = new System.Drawing.Size(130, 23);
            this.LblCandia.TabIndex = 4;
            this.LblCandia.Text = "Cantidad Días";
            //
            // TxtCandia
            //
            this.TxtCandia.Location = new System.Drawing.Point(148, 70);
            this.TxtCandia.Name = "TxtCandia";
            this.TxtCandia.Size = new System.Drawing.Size(90, 23);
            this.TxtCandia.TabIndex = 5;
            //
            // LblTippag
            //
            this.LblTippag.Location = new System.Drawing.Point(12, 99);
            this.LblTippag.Name = "LblTippag";
            this.LblTippag.Size = new System.Drawing.Size(130, 23);
            this.LblTippag.TabIndex = 6;
            this.LblTippag.Text = "Tipo Pago";
            //
            // TxtTippag
            //
            this.TxtTippag.Location = new System.Drawing.Point(148, 99);
            this.TxtTippag.Name = "TxtTippag";
            this.TxtTippag.Size = new System.Drawing.Size(90, 23);
            this.TxtTippag.TabIndex = 7;
            //
            // LblComent
            //
            this.LblComent.Location = new System.Drawing.Point(12, 128);
            this.LblComent.Name = "LblComent";
            this.LblComent.Size = new System.Drawing.Size(130, 23);
            this.LblComent.TabIndex = 8;
            this.LblComent.Text = "Comentario";
            //
            // TxtComent
            //
            this.TxtComent.Location = new System.Drawing.Point(148, 128);
            this.TxtComent.Name = "TxtComent";
            this.TxtComent.Size = new System.Drawing.Size(260, 23);
            this.TxtComent.TabIndex = 9;
            //
            // LblCuentacontable
            //
            this.LblCuentacontable.Location = new System.Drawing.Point(12, 157);
            this.LblCuentacontable.Name = "LblCuentacontable";
            this.LblCuentacontable.Size = new System.Drawing.Size(130, 23);
            this.LblCuentacontable.TabIndex = 10;
            this.LblCuentacontable.Text = "Cuenta Contable";
            //
            // TxtCuentacontable
            //
            this.TxtCuentacontable.Location = new System.Drawing.Point(148, 157);
            this.TxtCuentacontable.Name = "TxtCuentacontable";
            this.TxtCuentacontable.Size = new System.Drawing.Size(160, 23);
            this.TxtCuentacontable.TabIndex = 11;
            this.TxtCuentacontable.ButtonCustom.Visible = true;
            this.TxtCuentacontable.ButtonCustomClick += new System.EventHandler(this.TxtCuenta_ButtonCustomClick);
            //
            // LblCuentacontable2
            //
            this.LblCuentacontable2.Location = new System.Drawing.Point(12, 186);
            this.LblCuentacontable2.Name = "LblCuentacontable2";
            this.LblCuentacontable2.Size = new System.Drawing.Size(130, 23);
            this.LblCuentacontable2.TabIndex = 12;
            this.LblCuentacontable2.Text = "Cuenta Contable 2";
            //
            // TxtCuentacontable2
            //
            this.TxtCuentacontable2.Location = new System.Drawing.Point(148, 186);
            this.TxtCuentacontable2.Name = "TxtCuentacontable2";
            this.TxtCuentacontable2.Size = new System.Drawing.Size(160, 23);
            this.TxtCuentacontable2.TabIndex = 13;
            this.TxtCuentacontable2.ButtonCustom.Visible = true;
            this.TxtCuentacontable2.ButtonCustomClick += new System.EventHandler(this.TxtCuenta_ButtonCustomClick);
            //
            // LblDepositable
            //
            this.LblDepositable.Location = new System.Drawing.Point(12, 215);
            this.LblDepositable.Name = "LblDepositable";
            this.LblDepositable.Size = new System.Drawing.Size(130, 23);
            this.LblDepositable.TabIndex = 14;
            this.LblDepositable.Text = "Depositable";
            //
            // ChkDepositable
            //
            this.ChkDepositable.Location = new System.Drawing.Point(148, 215);
            this.ChkDepositable.Name = "ChkDepositable";
            this.ChkDepositable.Size = new System.Drawing.Size(120, 23);
            this.ChkDepositable.TabIndex = 15;
            //
            // BtnNuevo
            //
            this.BtnNuevo.Location = new System.Drawing.Point(12, 250);
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.Size = new System.Drawing.Size(90, 26);
            this.BtnNuevo.TabIndex = 16;
            this.BtnNuevo.Text = "Nuevo";
            this.BtnNuevo.Click += new System.EventHandler(this.BtnNuevo_Click);
            //
            // BtnGrabar
            //
            this.BtnGrabar.Location = new System.Drawing.Point(108, 250);
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Size = new System.Drawing.Size(90, 26);
            this.BtnGrabar.TabIndex = 17;
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Click += new System.EventHandler(this.BtnGrabar_Click);
            //
            // BtnEliminar
            //
            this.BtnEliminar.Location = new System.Drawing.Point(204, 250);
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.Size = new System.Drawing.Size(90, 26);
            this.BtnEliminar.TabIndex = 18;
            this.BtnEliminar.Text = "Eliminar";
            this.BtnEliminar.Click += new System.EventHandler(this.BtnEliminar_Click);
            //
            // BtnSalir
            //
            this.BtnSalir.Location = new System.Drawing.Point(300, 250);
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Size = new System.Drawing.Size(90, 26);
            this.BtnSalir.TabIndex = 19;
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Click += new System.EventHandler(this.BtnSalir_Click);
            //
            // FrmFormaPago
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(430, 288);
            this.Controls.Add(this.LblCodpag);
            this.Controls.Add(this.TxtCodpag);
            this.Controls.Add(this.LblNompag);
            this.Controls.Add(this.TxtNompag);
            this.Controls.Add(this.LblCandia);
            this.Controls.Add(this.TxtCandia);
            this.Controls.Add(this.LblTippag);
            this.Controls.Add(this.TxtTippag);
            this.Controls.Add(this.LblComent);
            this.Controls.Add(this.TxtComent);
            this.Controls.Add(this.LblCuentacontable);
            this.Controls.Add(this.TxtCuentacontable);
            this.Controls.Add(this.LblCuentacontable2);
            this.Controls.Add(this.TxtCuentacontable2);
            this.Controls.Add(this.LblDepositable);
            this.Controls.Add(this.ChkDepositable);
            this.Controls.Add(this.BtnNuevo);
            this.Controls.Add(this.BtnGrabar);
            this.Controls.Add(this.BtnEliminar);
            this.Controls.Add(this.BtnSalir);
            this.KeyPreview = true;
            this.Name = "FrmFormaPago";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Formas de Pago";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal DevComponents.DotNetBar.LabelX LblCodpag;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCodpag;
        internal DevComponents.DotNetBar.LabelX LblNompag;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtNompag;
        internal DevComponents.DotNetBar.LabelX LblCandia;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCandia;
        internal DevComponents.DotNetBar.LabelX LblTippag;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtTippag;
        internal DevComponents.DotNetBar.LabelX LblComent;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtComent;
        internal DevComponents.DotNetBar.LabelX LblCuentacontable;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCuentacontable;
        internal DevComponents.DotNetBar.LabelX LblCuentacontable2;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCuentacontable2;
        internal DevComponents.DotNetBar.LabelX LblDepositable;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkDepositable;
        internal DevComponents.DotNetBar.ButtonX BtnNuevo;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnEliminar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
