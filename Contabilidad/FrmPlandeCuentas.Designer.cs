// Disenador de FrmPlandeCuentas: solo los controles que su codigo nombra.
namespace Contabilidad
{
    public partial class FrmPlandeCuentas : DevComponents.DotNetBar.Office2007Form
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
            this.LblPeriodo = new DevComponents.DotNetBar.LabelX();
            this.TxtPeriodo = new System.Windows.Forms.NumericUpDown();
            this.LblCuenta = new DevComponents.DotNetBar.LabelX();
            this.TxtCuenta = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblDescripcion = new DevComponents.DotNetBar.LabelX();
            this.TxtDescripcion = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblCtacte = new DevComponents.DotNetBar.LabelX();
            this.ChkCtacte = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.LblDocumento = new DevComponents.DotNetBar.LabelX();
            this.ChkDocumento = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.LblItem = new DevComponents.DotNetBar.LabelX();
            this.ChkItem = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.LblMoneda = new DevComponents.DotNetBar.LabelX();
            this.ChkMoneda = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.LblNegocio = new DevComponents.DotNetBar.LabelX();
            this.ChkNegocio = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.LblFlujo = new DevComponents.DotNetBar.LabelX();
            this.ChkFlujo = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.LblAnalisis = new DevComponents.DotNetBar.LabelX();
            this.ChkAnalisis = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.LblTipoAnalisis = new DevComponents.DotNetBar.LabelX();
            this.TxtTipoAnalisis = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblIfrs = new DevComponents.DotNetBar.LabelX();
            this.TxtIfrs = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblBalanceClas = new DevComponents.DotNetBar.LabelX();
            this.TxtBalanceClas = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblEstadoResul = new DevComponents.DotNetBar.LabelX();
            this.TxtEstadoResul = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblCodForm22 = new DevComponents.DotNetBar.LabelX();
            this.TxtCodForm22 = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LblClasForm1847 = new DevComponents.DotNetBar.LabelX();
            this.TxtClasForm1847 = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.dgvCuentas = new System.Windows.Forms.DataGridView();
            this.BtnNuevaCuenta = new DevComponents.DotNetBar.ButtonX();
            this.BtnNuevoNivel = new DevComponents.DotNetBar.ButtonX();
            this.BtnGrabar = new DevComponents.DotNetBar.ButtonX();
            this.BtnEliminar = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            //
            // LblPeriodo
            //
            this.LblPeriodo.Location = new System.Drawing.Point(12, 12);
            this.LblPeriodo.Name = "LblPeriodo";
            this.LblPeriodo.Size = new System.Drawing.Size(130, 23);
            this.LblPeriodo.TabIndex = 0;
            this.LblPeriodo.Text = "Periodo";
            //
            // TxtPeriodo
            //
            this.TxtPeriodo.Location = new System.Drawing.Point(148, 12);
            this.TxtPeriodo.Name = "TxtPeriodo";
            this.TxtPeriodo.Size = new System.Drawing.Size(90, 20);
            this.TxtPeriodo.TabIndex = 1;
            this.TxtPeriodo.Maximum = new decimal(new int[] { 999999999, 0, 0, 0 });
            this.TxtPeriodo.ValueChanged += new System.EventHandler(this.TxtPeriodo_ValueChanged);
            //
            // LblCuenta
            //
            this.LblCuenta.Location = new System.Drawing.Point(12, 41);
            this.LblCuenta.Name = "LblCuenta";
            this.LblCuenta.Size = new System.Drawing.Size(130, 23);
            this.LblCuenta.TabIndex = 2;
            this.LblCuenta.Text = "Cuenta";
            //
            // TxtCuenta
            //
            this.TxtCuenta.Location = new System.Drawing.Point(148, 41);
            this.TxtCuenta.Name = "TxtCuenta";
            this.TxtCuenta.Size = new System.Drawing.Size(160, 23);
            this.TxtCuenta.TabIndex = 3;
            //
            // LblDescripcion
            //
            this.LblDescripcion.Location = new System.Drawing.Point(12, 70);
            this.LblDescripcion.Name = "LblDescripcion";
            this.LblDescripcion.Size = new System.Drawing.Size(130, 23);
            this.LblDescripcion.TabIndex = 4;
            this.LblDescripcion.Text = "Descripción";
            //
            // TxtDescripcion
            //
            this.TxtDescripcion.Location = new System.Drawing.Point(148, 70);
            this.TxtDescripcion.Name = "TxtDescripcion";
            this.TxtDescripcion.Size = new System.Drawing.Size(400, 23);
            this.TxtDescripcion.TabIndex = 5;
            //
            // LblCtacte
            //
            this.LblCtacte.Location = new System.Drawing.Point(12, 99);
            this.LblCtacte.Name = "LblCtacte";
            this.LblCtacte.Size = new System.Drawing.Size(130, 23);
            this.LblCtacte.TabIndex = 6;
            this.LblCtacte.Text = "Cuenta Corriente";
            //
            // ChkCtacte
            //
            this.ChkCtacte.Location = new System.Drawing.Point(148, 99);
            this.ChkCtacte.Name = "ChkCtacte";
            this.ChkCtacte.Size = new System.Drawing.Size(140, 23);
            this.ChkCtacte.TabIndex = 7;
            //
            // LblDocumento
            //
            this.LblDocumento.Location = new System.Drawing.Point(12, 128);
            this.LblDocumento.Name = "LblDocumento";
            this.LblDocumento.Size = new System.Drawing.Size(130, 23);
            this.LblDocumento.TabIndex = 8;
            this.LblDocumento.Text = "Documento";
            //
            // ChkDocumento
            //
            this.ChkDocumento.Location = new System.Drawing.Point(148, 128);
            this.ChkDocumento.Name = "ChkDocumento";
            this.ChkDocumento.Size = new System.Drawing.Size(140, 23);
            this.ChkDocumento.TabIndex = 9;
            //
            // LblItem
            //
            this.LblItem.Location = new System.Drawing.Point(12, 157);
            this.LblItem.Name = "LblItem";
            this.LblItem.Size = new System.Drawing.Size(130, 23);
            this.LblItem.TabIndex = 10;
            this.LblItem.Text = "Item";
            //
            // ChkItem
            //
            this.ChkItem.Location = new System.Drawing.Point(148, 157);
            this.ChkItem.Name = "ChkItem";
            this.ChkItem.Size = new System.Drawing.Size(140, 23);
            this.ChkItem.TabIndex = 11;
            //
            // LblMoneda
            //
            this.LblMoneda.Location = new System.Drawing.Point(12, 186);
            this.LblMoneda.Name = "LblMoneda";
            this.LblMoneda.Size = new System.Drawing.Size(130, 23);
            this.LblMoneda.TabIndex = 12;
            this.LblMoneda.Text = "Moneda";
            //
            // ChkMoneda
            //
            this.ChkMoneda.Location = new System.Drawing.Point(148, 186);
            this.ChkMoneda.Name = "ChkMoneda";
            this.ChkMoneda.Size = new System.Drawing.Size(140, 23);
            this.ChkMoneda.TabIndex = 13;
            //
            // LblNegocio
            //
            this.LblNegocio.Location = new System.Drawing.Point(12, 215);
            this.LblNegocio.Name = "LblNegocio";
            this.LblNegocio.Size = new System.Drawing.Size(130, 23);
            this.LblNegocio.TabIndex = 14;
            this.LblNegocio.Text = "Unidad Negocio";
            //
            // ChkNegocio
            //
            this.ChkNegocio.Location = new System.Drawing.Point(148, 215);
            this.ChkNegocio.Name = "ChkNegocio";
            this.ChkNegocio.Size = new System.Drawing.Size(140, 23);
            this.ChkNegocio.TabIndex = 15;
            //
            // LblFlujo
            //
            this.LblFlujo.Location = new System.Drawing.Point(12, 244);
            this.LblFlujo.Name = "LblFlujo";
            this.LblFlujo.Size = new System.Drawing.Size(130, 23);
            this.LblFlujo.TabIndex = 16;
            this.LblFlujo.Text = "Flujo";
            //
            // ChkFlujo
            //
            this.ChkFlujo.Location = new System.Drawing.Point(148, 244);
            this.ChkFlujo.Name = "ChkFlujo";
            this.ChkFlujo.Size = new System.Drawing.Size(140, 23);
            this.ChkFlujo.TabIndex = 17;
            //
            // LblAnalisis
            //
            this.LblAnalisis.Location = new System.Drawing.Point(12, 273);
            this.LblAnalisis.Name = "LblAnalisis";
            this.LblAnalisis.Size = new System.Drawing.Size(130, 23);
            this.LblAnalisis.TabIndex = 18;
            this.LblAnalisis.Text = "Análisis";
            //
            // ChkAnalisis
            //
            this.ChkAnalisis.Location = new System.Drawing.Point(148, 273);
            this.ChkAnalisis.Name = "ChkAnalisis";
            this.ChkAnalisis.Size = new System.Drawing.Size(140, 23);
            this.ChkAnalisis.TabIndex = 19;
            //
            // LblTipoAnalisis
            //
            this.LblTipoAnalisis.Location = new System.Drawing.Point(12, 302);
            this.LblTipoAnalisis.Name = "LblTipoAnalisis";
            this.LblTipoAnalisis.Size = new System.Drawing.Size(130, 23);
            this.LblTipoAnalisis.TabIndex = 20;
            this.LblTipoAnalisis.Text = "Tipo Análisis";
            //
            // TxtTipoAnalisis
            //
            this.TxtTipoAnalisis.Location = new System.Drawing.Point(148, 302);
            this.TxtTipoAnalisis.Name = "TxtTipoAnalisis";
            this.TxtTipoAnalisis.Size = new System.Drawing.Size(90, 23);
            this.TxtTipoAnalisis.TabIndex = 21;
            //
            // LblIfrs
            //
            this.LblIfrs.Location = new System.Drawing.Point(12, 331);
            this.LblIfrs.Name = "LblIfrs";
            this.LblIfrs.Size = new System.Drawing.Size(130, 23);
            this.LblIfrs.TabIndex = 22;
            this.LblIfrs.Text = "IFRS";
            //
            // TxtIfrs
            //
            this.TxtIfrs.Location = new System.Drawing.Point(148, 331);
            this.TxtIfrs.Name = "TxtIfrs";
            this.TxtIfrs.Size = new System.Drawing.Size(160, 23);
            this.TxtIfrs.TabIndex = 23;
            this.TxtIfrs.ButtonCustom.Visible = true;
            this.TxtIfrs.ButtonCustomClick += new System.EventHandler(this.TxtIfrs_ButtonCustomClick);
            //
            // LblBalanceClas
            //
            this.LblBalanceClas.Location = new System.Drawing.Point(12, 360);
            this.LblBalanceClas.Name = "LblBalanceClas";
            this.LblBalanceClas.Size = new System.Drawing.Size(130, 23);
            this.LblBalanceClas.TabIndex = 24;
            this.LblBalanceClas.Text = "Balance Clasificado";
            //
            // TxtBalanceClas
            //
            this.TxtBalanceClas.Location = new System.Drawing.Point(148, 360);
            this.TxtBalanceClas.Name = "TxtBalanceClas";
            this.TxtBalanceClas.Size = new System.Drawing.Size(160, 23);
            this.TxtBalanceClas.TabIndex = 25;
            this.TxtBalanceClas.ButtonCustom.Visible = true;
            this.TxtBalanceClas.ButtonCustomClick += new System.EventHandler(this.TxtBalanceClas_ButtonCustomClick);
            //
            // LblEstadoResul
            //
            this.LblEstadoResul.Location = new System.Drawing.Point(12, 389);
            this.LblEstadoResul.Name = "LblEstadoResul";
            this.LblEstadoResul.Size = new System.Drawing.Size(130, 23);
            this.LblEstadoResul.TabIndex = 26;
            this.LblEstadoResul.Text = "Estado Resultado";
            //
            // TxtEstadoResul
            //
            this.TxtEstadoResul.Location = new System.Drawing.Point(148, 389);
            this.TxtEstadoResul.Name = "TxtEstadoResul";
            this.TxtEstadoResul.Size = new System.Drawing.Size(160, 23);
            this.TxtEstadoResul.TabIndex = 27;
            this.TxtEstadoResul.ButtonCustom.Visible = true;
            this.TxtEstadoResul.ButtonCustomClick += new System.EventHandler(this.TxtEstadoResul_ButtonCustomClick);
            //
            // LblCodForm22
            //
            this.LblCodForm22.Location = new System.Drawing.Point(12, 418);
            this.LblCodForm22.Name = "LblCodForm22";
            this.LblCodForm22.Size = new System.Drawing.Size(130, 23);
            this.LblCodForm22.TabIndex = 28;
            this.LblCodForm22.Text = "Código F22";
            //
            // TxtCodForm22
            //
            this.TxtCodForm22.Location = new System.Drawing.Point(148, 418);
            this.TxtCodForm22.Name = "TxtCodForm22";
            this.TxtCodForm22.Size = new System.Drawing.Size(90, 23);
            this.TxtCodForm22.TabIndex = 29;
            //
            // LblClasForm1847
            //
            this.LblClasForm1847.Location = new System.Drawing.Point(12, 447);
            this.LblClasForm1847.Name = "LblClasForm1847";
            this.LblClasForm1847.Size = new System.Drawing.Size(130, 23);
            this.LblClasForm1847.TabIndex = 30;
            this.LblClasForm1847.Text = "Clasif. F1847";
            //
            // TxtClasForm1847
            //
            this.TxtClasForm1847.Location = new System.Drawing.Point(148, 447);
            this.TxtClasForm1847.Name = "TxtClasForm1847";
            this.TxtClasForm1847.Size = new System.Drawing.Size(90, 23);
            this.TxtClasForm1847.TabIndex = 31;
            //
            // dgvCuentas
            //
            this.dgvCuentas.Location = new System.Drawing.Point(12, 480);
            this.dgvCuentas.Name = "dgvCuentas";
            this.dgvCuentas.Size = new System.Drawing.Size(736, 260);
            this.dgvCuentas.TabIndex = 32;
            this.dgvCuentas.AllowUserToAddRows = false;
            this.dgvCuentas.AllowUserToDeleteRows = false;
            this.dgvCuentas.ReadOnly = true;
            this.dgvCuentas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvCuentas.MultiSelect = false;
            this.dgvCuentas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.dgvCuentas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvCuentas.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgvCuentas_CellClick);
            //
            // BtnNuevaCuenta
            //
            this.BtnNuevaCuenta.Location = new System.Drawing.Point(12, 752);
            this.BtnNuevaCuenta.Name = "BtnNuevaCuenta";
            this.BtnNuevaCuenta.Size = new System.Drawing.Size(90, 26);
            this.BtnNuevaCuenta.TabIndex = 33;
            this.BtnNuevaCuenta.Text = "Nueva Cuenta";
            this.BtnNuevaCuenta.Click += new System.EventHandler(this.BtnNuevaCuenta_Click);
            //
            // BtnNuevoNivel
            //
            this.BtnNuevoNivel.Location = new System.Drawing.Point(108, 752);
            this.BtnNuevoNivel.Name = "BtnNuevoNivel";
            this.BtnNuevoNivel.Size = new System.Drawing.Size(90, 26);
            this.BtnNuevoNivel.TabIndex = 34;
            this.BtnNuevoNivel.Text = "Nuevo Nivel";
            this.BtnNuevoNivel.Click += new System.EventHandler(this.BtnNuevoNivel_Click);
            //
            // BtnGrabar
            //
            this.BtnGrabar.Location = new System.Drawing.Point(204, 752);
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Size = new System.Drawing.Size(90, 26);
            this.BtnGrabar.TabIndex = 35;
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Click += new System.EventHandler(this.BtnGrabar_Click);
            //
            // BtnEliminar
            //
            this.BtnEliminar.Location = new System.Drawing.Point(300, 752);
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.Size = new System.Drawing.Size(90, 26);
            this.BtnEliminar.TabIndex = 36;
            this.BtnEliminar.Text = "Eliminar";
            this.BtnEliminar.Click += new System.EventHandler(this.BtnEliminar_Click);
            //
            // BtnSalir
            //
            this.BtnSalir.Location = new System.Drawing.Point(396, 752);
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Size = new System.Drawing.Size(90, 26);
            this.BtnSalir.TabIndex = 37;
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Click += new System.EventHandler(this.BtnSalir_Click);
            //
            // FrmPlandeCuentas
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(760, 790);
            this.Controls.Add(this.LblPeriodo);
            this.Controls.Add(this.TxtPeriodo);
            this.Controls.Add(this.LblCuenta);
            this.Controls.Add(this.TxtCuenta);
            this.Controls.Add(this.LblDescripcion);
            this.Controls.Add(this.TxtDescripcion);
            this.Controls.Add(this.LblCtacte);
            this.Controls.Add(this.ChkCtacte);
            this.Controls.Add(this.LblDocumento);
            this.Controls.Add(this.ChkDocumento);
            this.Controls.Add(this.LblItem);
            this.Controls.Add(this.ChkItem);
            this.Controls.Add(this.LblMoneda);
            this.Controls.Add(this.ChkMoneda);
            this.Controls.Add(this.LblNegocio);
            this.Controls.Add(this.ChkNegocio);
            this.Controls.Add(this.LblFlujo);
            this.Controls.Add(this.ChkFlujo);
            this.Controls.Add(this.LblAnalisis);
            this.Controls.Add(this.ChkAnalisis);
            this.Controls.Add(this.LblTipoAnalisis);
            this.Controls.Add(this.TxtTipoAnalisis);
            this.Controls.Add(this.LblIfrs);
            this.Controls.Add(this.TxtIfrs);
            this.Controls.Add(this.LblBalanceClas);
            this.Controls.Add(this.TxtBalanceClas);
            this.Controls.Add(this.LblEstadoResul);
            this.Controls.Add(this.TxtEstadoResul);
            this.Controls.Add(this.LblCodForm22);
            this.Controls.Add(this.TxtCodForm22);
            this.Controls.Add(this.LblClasForm1847);
            this.Controls.Add(this.TxtClasForm1847);
            this.Controls.Add(this.dgvCuentas);
            this.Controls.Add(this.BtnNuevaCuenta);
            this.Controls.Add(this.BtnNuevoNivel);
            this.Controls.Add(this.BtnGrabar);
            this.Controls.Add(this.BtnEliminar);
            this.Controls.Add(this.BtnSalir);
            this.KeyPreview = true;
            this.Name = "FrmPlandeCuentas";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Plan de Cuentas";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal DevComponents.DotNetBar.LabelX LblPeriodo;
        internal System.Windows.Forms.NumericUpDown TxtPeriodo;
        internal DevComponents.DotNetBar.LabelX LblCuenta;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCuenta;
        internal DevComponents.DotNetBar.LabelX LblDescripcion;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtDescripcion;
        internal DevComponents.DotNetBar.LabelX LblCtacte;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkCtacte;
        internal DevComponents.DotNetBar.LabelX LblDocumento;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkDocumento;
        internal DevComponents.DotNetBar.LabelX LblItem;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkItem;
        internal DevComponents.DotNetBar.LabelX LblMoneda;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkMoneda;
        internal DevComponents.DotNetBar.LabelX LblNegocio;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkNegocio;
        internal DevComponents.DotNetBar.LabelX LblFlujo;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkFlujo;
        internal DevComponents.DotNetBar.LabelX LblAnalisis;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkAnalisis;
        internal DevComponents.DotNetBar.LabelX LblTipoAnalisis;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtTipoAnalisis;
        internal DevComponents.DotNetBar.LabelX LblIfrs;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtIfrs;
        internal DevComponents.DotNetBar.LabelX LblBalanceClas;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtBalanceClas;
        internal DevComponents.DotNetBar.LabelX LblEstadoResul;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtEstadoResul;
        internal DevComponents.DotNetBar.LabelX LblCodForm22;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCodForm22;
        internal DevComponents.DotNetBar.LabelX LblClasForm1847;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtClasForm1847;
        internal System.Windows.Forms.DataGridView dgvCuentas;
        internal DevComponents.DotNetBar.ButtonX BtnNuevaCuenta;
        internal DevComponents.DotNetBar.ButtonX BtnNuevoNivel;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnEliminar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
