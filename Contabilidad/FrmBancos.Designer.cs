// Disenador de FrmBancos: solo los controles que su codigo nombra.
namespace Contabilidad
{
    public partial class FrmBancos : DevComponents.DotNetBar.Office2007Form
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
            this.LblCodban = new DevComponents.DotNetBar.LabelX();
            this.TxtCodban = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblCtacorriente = new DevComponents.DotNetBar.LabelX();
            this.TxtCtacorriente = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblNomban = new DevComponents.DotNetBar.LabelX();
            this.TxtNomban = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblNdepositos = new DevComponents.DotNetBar.LabelX();
            this.TxtNdepositos = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblCuenta = new DevComponents.DotNetBar.LabelX();
            this.TxtCuenta = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblCuentaafecha = new DevComponents.DotNetBar.LabelX();
            this.TxtCuentaafecha = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblNomejecutivo = new DevComponents.DotNetBar.LabelX();
            this.TxtNomejecutivo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblFonoejecutivo = new DevComponents.DotNetBar.LabelX();
            this.TxtFonoejecutivo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblSaldoInicial = new DevComponents.DotNetBar.LabelX();
            this.TxtSaldoInicial = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblMes = new DevComponents.DotNetBar.LabelX();
            this.TxtMes = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblAgno = new DevComponents.DotNetBar.LabelX();
            this.TxtAgno = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblUnineg = new DevComponents.DotNetBar.LabelX();
            this.TxtUnineg = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblItemgasto = new DevComponents.DotNetBar.LabelX();
            this.TxtItemgasto = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblTipodocto = new DevComponents.DotNetBar.LabelX();
            this.TxtTipodocto = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.BtnNuevo = new DevComponents.DotNetBar.ButtonX();
            this.BtnGrabar = new DevComponents.DotNetBar.ButtonX();
            this.BtnEliminar = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            //
            // LblCodban
            //
            this.LblCodban.Location = new System.Drawing.Point(12, 12);
            this.LblCodban.Name = "LblCodban";
            this.LblCodban.Size = new System.Drawing.Size(130, 23);
            this.LblCodban.TabIndex = 0;
            this.LblCodban.Text = "Banco";
            //
            // TxtCodban
            //
            this.TxtCodban.Location = new System.Drawing.Point(148, 12);
            this.TxtCodban.Name = "TxtCodban";
            this.TxtCodban.Size = new System.Drawing.Size(90, 23);
            this.TxtCodban.TabIndex = 1;
            this.TxtCodban.ButtonCustom.Visible = true;
            this.TxtCodban.ButtonCustomClick += new System.EventHandler(this.TxtCodban_ButtonCustomClick);
            //
            // LblCtacorriente
            //
            this.LblCtacorriente.Location = new System.Drawing.Point(12, 41);
            this.LblCtacorriente.Name = "LblCtacorriente";
            this.LblCtacorriente.Size = new System.Drawing.Size(130, 23);
            this.LblCtacorriente.TabIndex = 2;
            this.LblCtacorriente.Text = "Cuenta Corriente";
            //
            // TxtCtacorriente
            //
            this.TxtCtacorriente.Location = new System.Drawing.Point(148, 41);
            this.TxtCtacorriente.Name = "TxtCtacorriente";
            this.TxtCtacorriente.Size = new System.Drawing.Size(160, 23);
            this.TxtCtacorriente.TabIndex = 3;
            this.TxtCtacorriente.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TxtCtacorriente_KeyDown);
            //
            // LblNomban
            //
            this.LblNomban.Location = new System.Drawing.Point(12, 70);
            this.LblNomban.Name = "LblNomban";
            this.LblNomban.Size = new System.Drawing.Size(130, 23);
            this.LblNomban.TabIndex = 4;
            this.LblNomban.Text = "Nombre";
            //
            // TxtNomban
            //
            this.TxtNomban.Location = new System.Drawing.Point(148, 70);
            this.TxtNomban.Name = "TxtNomban";
            this.TxtNomban.Size = new System.Drawing.Size(260, 23);
            this.TxtNomban.TabIndex = 5;
            //
            // LblNdepositos
            //
            this.LblNdepositos.Location = new System.Drawing.Point(12, 99);
            this.LblNdepositos.Name = "LblNdepositos";
            this.LblNdepositos.Size = new System.Drawing.Size(130, 23);
            this.LblNdepositos.TabIndex = 6;
            this.LblNdepositos.Text = "N° Depósitos";
            //
            // TxtNdepositos
            //
            this.TxtNdepositos.Location = new System.Drawing.Point(148, 99);
            this.TxtNdepositos.Name = "TxtNdepositos";
            this.TxtNdepositos.Size = new System.Drawing.Size(90, 23);
            this.TxtNdepositos.TabIndex = 7;
            //
            // LblCuenta
            //
            this.LblCuenta.Location = new System.Drawing.Point(12, 128);
            this.LblCuenta.Name = "LblCuenta";
            this.LblCuenta.Size = new System.Drawing.Size(130, 23);
            this.LblCuenta.TabIndex = 8;
            this.LblCuenta.Text = "Cuenta Contable";
            //
            // TxtCuenta
            //
            this.TxtCuenta.Location = new System.Drawing.Point(148, 128);
            this.TxtCuenta.Name = "TxtCuenta";
            this.TxtCuenta.Size = new System.Drawing.Size(160, 23);
            this.TxtCuenta.TabIndex = 9;
            this.TxtCuenta.ButtonCustom.Visible = true;
            this.TxtCuenta.ButtonCustomClick += new System.EventHandler(this.TxtCuenta_ButtonCustomClick);
            //
            // LblCuentaafecha
            //
            this.LblCuentaafecha.Location = new System.Drawing.Point(12, 157);
            this.LblCuentaafecha.Name = "LblCuentaafecha";
            this.LblCuentaafecha.Size = new System.Drawing.Size(130, 23);
            this.LblCuentaafecha.TabIndex = 10;
            this.LblCuentaafecha.Text = "Cuenta a Fecha";
            //
            // TxtCuentaafecha
            //
            this.TxtCuentaafecha.Location = new System.Drawing.Point(148, 157);
            this.TxtCuentaafecha.Name = "TxtCuentaafecha";
            this.TxtCuentaafecha.Size = new System.Drawing.Size(160, 23);
            this.TxtCuentaafecha.TabIndex = 11;
            this.TxtCuentaafecha.ButtonCustom.Visible = true;
            this.TxtCuentaafecha.ButtonCustomClick += new System.EventHandler(this.TxtCuenta_ButtonCustomClick);
            //
            // LblNomejecutivo
            //
            this.LblNomejecutivo.Location = new System.Drawing.Point(12, 186);
            this.LblNomejecutivo.Name = "LblNomejecutivo";
            this.LblNomejecutivo.Size = new System.Drawing.Size(130, 23);
            this.LblNomejecutivo.TabIndex = 12;
            this.LblNomejecutivo.Text = "Ejecutivo";
            //
            // TxtNomejecutivo
            //
            this.TxtNomejecutivo.Location = new System.Drawing.Point(148, 186);
            this.TxtNomejecutivo.Name = "TxtNomejecutivo";
            this.TxtNomejecutivo.Size = new System.Drawing.Size(260, 23);
            this.TxtNomejecutivo.TabIndex = 13;
            //
            // LblFonoejecutivo
            //
            this.LblFonoejecutivo.Location = new System.Drawing.Point(12, 215);
            this.LblFonoejecutivo.Name = "LblFonoejecutivo";
            this.LblFonoejecutivo.Size = new System.Drawing.Size(130, 23);
            this.LblFonoejecutivo.TabIndex = 14;
            this.LblFonoejecutivo.Text = "Fono Ejecutivo";
            //
            // TxtFonoejecutivo
            //
            this.TxtFonoejecutivo.Location = new System.Drawing.Point(148, 215);
            this.TxtFonoejecutivo.Name = "TxtFonoejecutivo";
            this.TxtFonoejecutivo.Size = new System.Drawing.Size(160, 23);
            this.TxtFonoejecutivo.TabIndex = 15;
            //
            // LblSaldoInicial
            //
            this.LblSaldoInicial.Location = new System.Drawing.Point(12, 244);
            this.LblSaldoInicial.Name = "LblSaldoInicial";
            this.LblSaldoInicial.Size = new System.Drawing.Size(130, 23);
            this.LblSaldoInicial.TabIndex = 16;
            this.LblSaldoInicial.Text = "Saldo Inicial";
            //
            // TxtSaldoInicial
            //
            this.TxtSaldoInicial.Location = new System.Drawing.Point(148, 244);
            this.TxtSaldoInicial.Name = "TxtSaldoInicial";
            this.TxtSaldoInicial.Size = new System.Drawing.Size(120, 23);
            this.TxtSaldoInicial.TabIndex = 17;
            //
            // LblMes
            //
            this.LblMes.Location = new System.Drawing.Point(12, 273);
            this.LblMes.Name = "LblMes";
            this.LblMes.Size = new System.Drawing.Size(130, 23);
            this.LblMes.TabIndex = 18;
            this.LblMes.Text = "Mes";
            //
            // TxtMes
            //
            this.TxtMes.Location = new System.Drawing.Point(148, 273);
            this.TxtMes.Name = "TxtMes";
            this.TxtMes.Size = new System.Drawing.Size(60, 23);
            this.TxtMes.TabIndex = 19;
            //
            // LblAgno
            //
            this.LblAgno.Location = new System.Drawing.Point(12, 302);
            this.LblAgno.Name = "LblAgno";
            this.LblAgno.Size = new System.Drawing.Size(130, 23);
            this.LblAgno.TabIndex = 20;
            this.LblAgno.Text = "Año";
            //
            // TxtAgno
            //
            this.TxtAgno.Location = new System.Drawing.Point(148, 302);
            this.TxtAgno.Name = "TxtAgno";
            this.TxtAgno.Size = new System.Drawing.Size(60, 23);
            this.TxtAgno.TabIndex = 21;
            //
            // LblUnineg
            //
            this.LblUnineg.Location = new System.Drawing.Point(12, 331);
            this.LblUnineg.Name = "LblUnineg";
            this.LblUnineg.Size = new System.Drawing.Size(130, 23);
            this.LblUnineg.TabIndex = 22;
            this.LblUnineg.Text = "Unidad Negocio";
            //
            // TxtUnineg
            //
            this.TxtUnineg.Location = new System.Drawing.Point(148, 331);
            this.TxtUnineg.Name = "TxtUnineg";
            this.TxtUnineg.Size = new System.Drawing.Size(90, 23);
            this.TxtUnineg.TabIndex = 23;
            this.TxtUnineg.ButtonCustom.Visible = true;
            this.TxtUnineg.ButtonCustomClick += new System.EventHandler(this.TxtUnineg_ButtonCustomClick);
            //
            // LblItemgasto
            //
            this.LblItemgasto.Location = new System.Drawing.Point(12, 360);
            this.LblItemgasto.Name = "LblItemgasto";
            this.LblItemgasto.Size = new System.Drawing.Size(130, 23);
            this.LblItemgasto.TabIndex = 24;
            this.LblItemgasto.Text = "Item Gasto";
            //
            // TxtItemgasto
            //
            this.TxtItemgasto.Location = new System.Drawing.Point(148, 360);
            this.TxtItemgasto.Name = "TxtItemgasto";
            this.TxtItemgasto.Size = new System.Drawing.Size(90, 23);
            this.TxtItemgasto.TabIndex = 25;
            //
            // LblTipodocto
            //
            this.LblTipodocto.Location = new System.Drawing.Point(12, 389);
            this.LblTipodocto.Name = "LblTipodocto";
            this.LblTipodocto.Size = new System.Drawing.Size(130, 23);
            this.LblTipodocto.TabIndex = 26;
            this.LblTipodocto.Text = "Tipo Docto";
            //
            // TxtTipodocto
            //
            this.TxtTipodocto.Location = new System.Drawing.Point(148, 389);
            this.TxtTipodocto.Name = "TxtTipodocto";
            this.TxtTipodocto.Size = new System.Drawing.Size(90, 23);
            this.TxtTipodocto.TabIndex = 27;
            //
            // BtnNuevo
            //
            this.BtnNuevo.Location = new System.Drawing.Point(12, 424);
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.Size = new System.Drawing.Size(90, 26);
            this.BtnNuevo.TabIndex = 28;
            this.BtnNuevo.Text = "Nuevo";
            this.BtnNuevo.Click += new System.EventHandler(this.BtnNuevo_Click);
            //
            // BtnGrabar
            //
            this.BtnGrabar.Location = new System.Drawing.Point(108, 424);
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Size = new System.Drawing.Size(90, 26);
            this.BtnGrabar.TabIndex = 29;
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Click += new System.EventHandler(this.BtnGrabar_Click);
            //
            // BtnEliminar
            //
            this.BtnEliminar.Location = new System.Drawing.Point(204, 424);
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.Size = new System.Drawing.Size(90, 26);
            this.BtnEliminar.TabIndex = 30;
            this.BtnEliminar.Text = "Eliminar";
            this.BtnEliminar.Click += new System.EventHandler(this.BtnEliminar_Click);
            //
            // BtnSalir
            //
            this.BtnSalir.Location = new System.Drawing.Point(300, 424);
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Size = new System.Drawing.Size(90, 26);
            this.BtnSalir.TabIndex = 31;
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Click += new System.EventHandler(this.BtnSalir_Click);
            //
            // FrmBancos
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(430, 462);
            this.Controls.Add(this.LblCodban);
            this.Controls.Add(this.TxtCodban);
            this.Controls.Add(this.LblCtacorriente);
            this.Controls.Add(this.TxtCtacorriente);
            this.Controls.Add(this.LblNomban);
            this.Controls.Add(this.TxtNomban);
            this.Controls.Add(this.LblNdepositos);
            this.Controls.Add(this.TxtNdepositos);
            this.Controls.Add(this.LblCuenta);
            this.Controls.Add(this.TxtCuenta);
            this.Controls.Add(this.LblCuentaafecha);
            this.Controls.Add(this.TxtCuentaafecha);
            this.Controls.Add(this.LblNomejecutivo);
            this.Controls.Add(this.TxtNomejecutivo);
            this.Controls.Add(this.LblFonoejecutivo);
            this.Controls.Add(this.TxtFonoejecutivo);
            this.Controls.Add(this.LblSaldoInicial);
            this.Controls.Add(this.TxtSaldoInicial);
            this.Controls.Add(this.LblMes);
            this.Controls.Add(this.TxtMes);
            this.Controls.Add(this.LblAgno);
            this.Controls.Add(this.TxtAgno);
            this.Controls.Add(this.LblUnineg);
            this.Controls.Add(this.TxtUnineg);
            this.Controls.Add(this.LblItemgasto);
            this.Controls.Add(this.TxtItemgasto);
            this.Controls.Add(this.LblTipodocto);
            this.Controls.Add(this.TxtTipodocto);
            this.Controls.Add(this.BtnNuevo);
            this.Controls.Add(this.BtnGrabar);
            this.Controls.Add(this.BtnEliminar);
            this.Controls.Add(this.BtnSalir);
            this.KeyPreview = true;
            this.Name = "FrmBancos";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Mis Bancos";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal DevComponents.DotNetBar.LabelX LblCodban;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCodban;
        internal DevComponents.DotNetBar.LabelX LblCtacorriente;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCtacorriente;
        internal DevComponents.DotNetBar.LabelX LblNomban;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtNomban;
        internal DevComponents.DotNetBar.LabelX LblNdepositos;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtNdepositos;
        internal DevComponents.DotNetBar.LabelX LblCuenta;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCuenta;
        internal DevComponents.DotNetBar.LabelX LblCuentaafecha;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCuentaafecha;
        internal DevComponents.DotNetBar.LabelX LblNomejecutivo;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtNomejecutivo;
        internal DevComponents.DotNetBar.LabelX LblFonoejecutivo;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtFonoejecutivo;
        internal DevComponents.DotNetBar.LabelX LblSaldoInicial;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtSaldoInicial;
        internal DevComponents.DotNetBar.LabelX LblMes;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtMes;
        internal DevComponents.DotNetBar.LabelX LblAgno;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtAgno;
        internal DevComponents.DotNetBar.LabelX LblUnineg;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtUnineg;
        internal DevComponents.DotNetBar.LabelX LblItemgasto;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtItemgasto;
        internal DevComponents.DotNetBar.LabelX LblTipodocto;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtTipodocto;
        internal DevComponents.DotNetBar.ButtonX BtnNuevo;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnEliminar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
