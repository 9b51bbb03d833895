using System;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
	public partial class FrmCuentasCorrientes : global::DevComponents.DotNetBar.Office2007RibbonForm
	{
		private DevComponents.DotNetBar.ButtonX _btnGuardaSuc;
		internal virtual DevComponents.DotNetBar.ButtonX btnGuardaSuc
		{
			get { return _btnGuardaSuc; }
			set
			{
				if (_btnGuardaSuc != null) _btnGuardaSuc.Click -= btnGuardaSuc_Click;
				_btnGuardaSuc = value;
				if (_btnGuardaSuc != null) _btnGuardaSuc.Click += btnGuardaSuc_Click;
			}
		}

		private DevComponents.DotNetBar.ButtonX _btnNuevaDirDesp;
		internal virtual DevComponents.DotNetBar.ButtonX btnNuevaDirDesp
		{
			get { return _btnNuevaDirDesp; }
			set
			{
				if (_btnNuevaDirDesp != null) _btnNuevaDirDesp.Click -= btnNuevaDirDesp_Click;
				_btnNuevaDirDesp = value;
				if (_btnNuevaDirDesp != null) _btnNuevaDirDesp.Click += btnNuevaDirDesp_Click;
			}
		}

		private DevComponents.DotNetBar.ButtonX _btnGuardaDirDesp;
		internal virtual DevComponents.DotNetBar.ButtonX btnGuardaDirDesp
		{
			get { return _btnGuardaDirDesp; }
			set
			{
				if (_btnGuardaDirDesp != null) _btnGuardaDirDesp.Click -= btnGuardaDirDesp_Click;
				_btnGuardaDirDesp = value;
				if (_btnGuardaDirDesp != null) _btnGuardaDirDesp.Click += btnGuardaDirDesp_Click;
			}
		}

		private DevComponents.DotNetBar.ButtonX _btnNuevaSuc;
		internal virtual DevComponents.DotNetBar.ButtonX btnNuevaSuc
		{
			get { return _btnNuevaSuc; }
			set
			{
				if (_btnNuevaSuc != null) _btnNuevaSuc.Click -= btnNuevaSuc_Click;
				_btnNuevaSuc = value;
				if (_btnNuevaSuc != null) _btnNuevaSuc.Click += btnNuevaSuc_Click;
			}
		}

		private DevComponents.DotNetBar.ButtonX _btnEliminaDirDesp;
		internal virtual DevComponents.DotNetBar.ButtonX btnEliminaDirDesp
		{
			get { return _btnEliminaDirDesp; }
			set
			{
				if (_btnEliminaDirDesp != null) _btnEliminaDirDesp.Click -= btnEliminaDirDesp_Click;
				_btnEliminaDirDesp = value;
				if (_btnEliminaDirDesp != null) _btnEliminaDirDesp.Click += btnEliminaDirDesp_Click;
			}
		}

		private DevComponents.DotNetBar.ButtonX _btnEliminaSuc;
		internal virtual DevComponents.DotNetBar.ButtonX btnEliminaSuc
		{
			get { return _btnEliminaSuc; }
			set
			{
				if (_btnEliminaSuc != null) _btnEliminaSuc.Click -= btnEliminaSuc_Click;
				_btnEliminaSuc = value;
				if (_btnEliminaSuc != null) _btnEliminaSuc.Click += btnEliminaSuc_Click;
			}
		}

		internal virtual global::DevComponents.DotNetBar.TabControlPanel TabControlPanel6 { get; set; }

		internal virtual global::DevComponents.DotNetBar.Controls.GroupPanel GroupPanel7 { get; set; }

		internal virtual global::DevComponents.DotNetBar.Controls.GroupPanel GroupPanel2 { get; set; }

		internal virtual global::DevComponents.DotNetBar.TabControlPanel TabControlPanel7 { get; set; }

		internal virtual global::DevComponents.DotNetBar.LabelX LabelX38 { get; set; }

		internal virtual global::System.Windows.Forms.ComboBox CmbTipoPersona { get; set; }

		private global::System.Windows.Forms.CheckBox _chNacionalidad;
		internal virtual global::System.Windows.Forms.CheckBox chNacionalidad
		{
			get { return _chNacionalidad; }
			set
			{
				if (_chNacionalidad != null) _chNacionalidad.CheckedChanged -= chNacionalidad_CheckedChanged;
				_chNacionalidad = value;
				if (_chNacionalidad != null) _chNacionalidad.CheckedChanged += chNacionalidad_CheckedChanged;
			}
		}

		internal virtual global::System.Windows.Forms.ComboBox CmbPais { get; set; }

		internal virtual global::DevComponents.DotNetBar.LabelX LabelX37 { get; set; }

		internal virtual global::DevComponents.DotNetBar.LabelX LabelX1 { get; set; }

		private global::DevComponents.DotNetBar.Controls.TextBoxX _txtCodigoCte;
		internal virtual global::DevComponents.DotNetBar.Controls.TextBoxX txtCodigoCte
		{
			get { return _txtCodigoCte; }
			set
			{
				if (_txtCodigoCte != null)
				{
					_txtCodigoCte.KeyPress -= txtCodigoCte_KeyPress;
					_txtCodigoCte.KeyDown -= F4CredencialesCliente_KeyDown;
					_txtCodigoCte.Leave -= txtRutcte_Leave;
				}
				_txtCodigoCte = value;
				if (_txtCodigoCte != null)
				{
					_txtCodigoCte.KeyPress += txtCodigoCte_KeyPress;
					_txtCodigoCte.KeyDown += F4CredencialesCliente_KeyDown;
					_txtCodigoCte.Leave += txtRutcte_Leave;
				}
			}
		}

		internal virtual global::DevComponents.DotNetBar.LabelX LabelX2 { get; set; }

		private global::DevComponents.DotNetBar.Controls.TextBoxX _txtNumLegalCte;
		internal virtual global::DevComponents.DotNetBar.Controls.TextBoxX txtNumLegalCte
		{
			get { return _txtNumLegalCte; }
			set
			{
				if (_txtNumLegalCte != null)
				{
					_txtNumLegalCte.KeyDown -= F4CredencialesCliente_KeyDown;
					_txtNumLegalCte.KeyPress -= txtNumLegal_KeyPress;
					_txtNumLegalCte.TextChanged -= txtNumLegalCte_TextChanged;
					_txtNumLegalCte.Leave -= txtNumLegalCte_Leave;
				}
				_txtNumLegalCte = value;
				if (_txtNumLegalCte != null)
				{
					_txtNumLegalCte.KeyDown += F4CredencialesCliente_KeyDown;
					_txtNumLegalCte.KeyPress += txtNumLegal_KeyPress;
					_txtNumLegalCte.TextChanged += txtNumLegalCte_TextChanged;
					_txtNumLegalCte.Leave += txtNumLegalCte_Leave;
				}
			}
		}

		private global::DevComponents.DotNetBar.Controls.TextBoxX _txtDigcte;
		internal virtual global::DevComponents.DotNetBar.Controls.TextBoxX txtDigcte
		{
			get { return _txtDigcte; }
			set
			{
				if (_txtDigcte != null)
				{
					_txtDigcte.Leave -= txtDigcte_Leave;
					_txtDigcte.KeyPress -= txtDigcte_KeyPress;
					_txtDigcte.ButtonCustomClick -= btnAyuda_Click;
				}
				_txtDigcte = value;
				if (_txtDigcte != null)
				{
					_txtDigcte.Leave += txtDigcte_Leave;
					_txtDigcte.KeyPress += txtDigcte_KeyPress;
					_txtDigcte.ButtonCustomClick += btnAyuda_Click;
				}
			}
		}

		internal virtual global::DevComponents.DotNetBar.LabelX LabelX3 { get; set; }

		private global::System.Windows.Forms.DateTimePicker _DTPFecing;
		internal virtual global::System.Windows.Forms.DateTimePicker DTPFecing
		{
			get { return _DTPFecing; }
			set
			{
				if (_DTPFecing != null) _DTPFecing.KeyPress -= DTPFecing_KeyPress;
				_DTPFecing = value;
				if (_DTPFecing != null) _DTPFecing.KeyPress += DTPFecing_KeyPress;
			}
		}

        private DevComponents.DotNetBar.ButtonItem _btnListadoClientes;
        internal virtual DevComponents.DotNetBar.ButtonItem btnListadoClientes
        {
            get { return _btnListadoClientes; }
            set
            {
                if (_btnListadoClientes != null) _btnListadoClientes.Click -= btnListadoClientes_Click;
                _btnListadoClientes = value;
                if (_btnListadoClientes != null) _btnListadoClientes.Click += btnListadoClientes_Click;
            }
        }

        private DevComponents.DotNetBar.ButtonItem _btnListadoProveedores;
        internal virtual DevComponents.DotNetBar.ButtonItem btnListadoProveedores
        {
            get { return _btnListadoProveedores; }
            set
            {
                if (_btnListadoProveedores != null) _btnListadoProveedores.Click -= btnListadoProveedores_Click;
                _btnListadoProveedores = value;
                if (_btnListadoProveedores != null) _btnListadoProveedores.Click += btnListadoProveedores_Click;
            }
        }

        private DevComponents.DotNetBar.ButtonItem _btnListadoEmpleados;
        internal virtual DevComponents.DotNetBar.ButtonItem btnListadoEmpleados
        {
            get { return _btnListadoEmpleados; }
            set
            {
                if (_btnListadoEmpleados != null) _btnListadoEmpleados.Click -= btnListadoEmpleados_Click;
                _btnListadoEmpleados = value;
                if (_btnListadoEmpleados != null) _btnListadoEmpleados.Click += btnListadoEmpleados_Click;
            }
        }

        private DevComponents.DotNetBar.ButtonItem _btnListadoHonorarios;
        internal virtual DevComponents.DotNetBar.ButtonItem btnListadoHonorarios
        {
            get { return _btnListadoHonorarios; }
            set
            {
                if (_btnListadoHonorarios != null) _btnListadoHonorarios.Click -= btnListadoHonorarios_Click;
                _btnListadoHonorarios = value;
                if (_btnListadoHonorarios != null) _btnListadoHonorarios.Click += btnListadoHonorarios_Click;
            }
        }

        private DevComponents.DotNetBar.ButtonItem _btnListadoUniversales;
        internal virtual DevComponents.DotNetBar.ButtonItem btnListadoUniversales
        {
            get { return _btnListadoUniversales; }
            set
            {
                if (_btnListadoUniversales != null) _btnListadoUniversales.Click -= btnListadoUniversales_Click;
                _btnListadoUniversales = value;
                if (_btnListadoUniversales != null) _btnListadoUniversales.Click += btnListadoUniversales_Click;
            }
        }

        private DevComponents.DotNetBar.ButtonItem _BtnLimpiar;
        internal virtual DevComponents.DotNetBar.ButtonItem BtnLimpiar
        {
            get { return _BtnLimpiar; }
            set
            {
                if (_BtnLimpiar != null) _BtnLimpiar.Click -= BtnLimpiar_Click;
                _BtnLimpiar = value;
                if (_BtnLimpiar != null) _BtnLimpiar.Click += BtnLimpiar_Click;
            }
        }

        private global::System.Windows.Forms.ComboBox _CmbCorregimiento;
        internal virtual global::System.Windows.Forms.ComboBox CmbCorregimiento
        {
            get { return _CmbCorregimiento; }
            set
            {
                if (_CmbCorregimiento != null)
                {
                    _CmbCorregimiento.KeyPress -= CmbCorregimiento_KeyPress;
                    _CmbCorregimiento.PreviewKeyDown -= CmbCorregimiento_PreviewKeyDown;
                }
                _CmbCorregimiento = value;
                if (_CmbCorregimiento != null)
                {
                    _CmbCorregimiento.KeyPress += CmbCorregimiento_KeyPress;
                    _CmbCorregimiento.PreviewKeyDown += CmbCorregimiento_PreviewKeyDown;
                }
            }
        }

        #region FrmProveedores_Load
        private void FrmProveedores_Load(object sender, EventArgs e)
        {
            lblnombrefantasia.Text = "<b>" + Contabilidad.My.MyProject.Forms.FrmMenuPrincipal.unRegistro.nombrefantasia.ToUpper() + "</b>";
            MdlVariables.nuevo_registro_ok = false;
            unCliente = new Clientes(MdlVariables.StrCon);
            this.uncentro = new UniNeg(MdlVariables.StrCon);
            this.unContacto = new ClsContactos(MdlVariables.StrCon);
            this.unacuenta = new ClsPlandeCuentas(MdlVariables.StrCon);
            this.ParametrosCon = new ClsParametrosCon(MdlVariables.StrCon);
            ParametrosCon.Leer();
            uncentro.Carga_Combo(CmbCodcen);

            System.Windows.Forms.ComboBox tmpComboBox;
            tmpComboBox = this.cmbResponsablePostVenta;
            this.cargarResponsable(ref tmpComboBox);
            this.cmbResponsablePostVenta = tmpComboBox;

            if (Conversions.ToDouble(ParametrosCon.aprobacionescompras) == 1){
                chkNoAprobacion.Visible=true;
            } else {
                chkNoAprobacion.Visible = false;
            }
            CmbComcte.SelectedValueChanged -= new System.EventHandler(this.CmbComcte_SelectedValueChanged);
            this.CargaComuna();
            TabControl2.SelectedTabIndex = 0;
            this.LimpiarPrincipal();
            if (MdlVariables.panama == true)
            {
                unPanama.Leer();
                this.Text = "INGRESO " + unPanama.IdentificadorUnicoEmp;
                LabelX2.Text = unPanama.IdentificadorUnicoEmp;
                LabelX2.TextAlignment = StringAlignment.Far;
            }
            if (MdlVariables.edicion_rapida)
            {
                if (!string.IsNullOrEmpty(MdlVariables.codigocte))
                {
                    this.Text = "CUENTAS CORRIENTES - Edición";
                    txtCodigoCte.Text = MdlVariables.codigocte;
                    this.Consulta();
                    ButtonItem3.Visible = false;
                    ButtonItem9.Visible = false;
                }
                CmbComcte.SelectedValueChanged += new System.EventHandler(this.CmbComcte_SelectedValueChanged);
            }
            else
            {
                if (MdlVariables.nuevo_registro == true)
                {
                    if (!string.IsNullOrEmpty(MdlVariables.codigocte))
                    {
                        this.txtCodigoCte.Text = MdlVariables.codigocte;
                        this.txtDigcte.Enabled = true;
                        this.txtCodigoCte.Focus();
                    }
                }
                if (MdlVariables.abrirrutctacte == true)
                {
                    this.txtNumLegalCte.Select();
                    this.txtNumLegalCte.Text = MdlVariables.codigocte;
                    this.txtCodigoCte.Select();
                }
                cmbTipoCuenta.SelectedIndex = 0;
                CmbTipoPersona.SelectedIndex = 0;
                if (MdlVariables.panama == true)
                {
                    LabelX8.Text = "Distrito";
                    LabelX21.Text = "Distrito";
                    LabelX35.Text = "Distrito";
                    LabelX22.Text = "Provincia";
                    LabelX36.Text = "Provincia";
                    LabelX18.Text = "Provincia";
                    LabelX9.Text = "Corregimiento";
                    LabelX26.Text = "Corregimiento";
                    LabelX34.Text = "Crgto";
                    txtNumLegalCte.Enabled = true;
                    txtDigcte.Enabled = true;
                    TxtCiudad.Visible = false;
                    CmbCorregimiento.Visible = true;
                }
                CmbComcte.SelectedValueChanged += new System.EventHandler(this.CmbComcte_SelectedValueChanged);
            }
        }
        #endregion

        private void CargarTipoCliente()
        {
            if (MdlVariables.panama == true)
            {
                tipoCliente[1] = "CLIENTE";
                tipoCliente[2] = "PROVEEDOR";
                tipoCliente[3] = "EMPLEADO";
                tipoCliente[4] = "HONORARIO";
                tipoCliente[5] = "CONSUMIDOR FINAL";
                tipoCliente[6] = "EXTRANJERO";
                tipoCliente[9] = "UNIVERSAL";
            } else {
                tipoCliente[1] = "CLIENTE";
                tipoCliente[2] = "PROVEEDOR";
                tipoCliente[3] = "EMPLEADO";
                tipoCliente[4] = "HONORARIO";
                tipoCliente[9] = "UNIVERSAL";
            }
            cmbTipoCuenta.DataSource = new System.Windows.Forms.BindingSource(tipoCliente, null);
            cmbTipoCuenta.DisplayMember = "Value";
            cmbTipoCuenta.ValueMember = "Key";
        }

        public void cargarResponsable(ref System.Windows.Forms.ComboBox miCombo)
        {
            string sCmd = " SELECT '' as cod , '(SIN RESPONSABLE)' AS descripcion";
            sCmd = sCmd + " UNION";
            sCmd = sCmd + " SELECT login as cod , login as descripcion FROM [PELDAREX].[dbo].[Usuarios] WHERE perfilPostventa = 1 ";
            try
            {
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                {
                    conn.Open();
                    SqlDataAdapter dataadapter = new SqlDataAdapter(sCmd, conn);
                    DataTable table = new DataTable("Tabla");
                    dataadapter.Fill(table);
                    System.Windows.Forms.ComboBox combo = miCombo;
                    combo.DataSource = table;
                    combo.DisplayMember = "descripcion";
                    combo.ValueMember = "cod";
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Log(MdlVariables.dirdellog, $"ERROR – ‘{"al cargar combo" + ex.Message}’", this.Name + " " + ex.StackTrace.ToString(), true, MessageBoxIcon.Exclamation, "Alerta", true);
                ProjectData.ClearProjectError();
            }
        }

        private void LimpiarPrincipal()
        {
            chxExento.Checked = false;
            txtCodigoCte.Text = null;
            txtNomcte.Text = "";
            txtNumLegalCte.Text = null;
            this.txtDircte.Text = "";
            this.TxtGircte.Text = "";
            this.txtFoncte1.Text = "";
            this.txtFoncte2.Text = "";
            this.txtFaxcte1.Text = "";
            this.txtEmacte.Text = "";
            this.txtComent.Text = "";
            this.CmbCodcen.SelectedIndex = Conversions.ToInteger(Interaction.IIf(this.CmbCodcen.Items.Count > 0, 0, -1));
            this.txtCodigoCte.Enabled = true;
            this.txtDigcte.Enabled = true;
            this.txtNumLegalCte.Enabled = true;
            TabControl2.SelectedTabIndex = 0;
            txtNumLegalCte.Focus();
            this.TxtCiudad.Text = "";
            this.TxtRegion.Text = "";
            ButtonX1.Enabled = false;
            ButtonX2.Enabled = false;
            this.txtDigcte.Enabled = true;
            this.txtDigcte.Text = null;
            this.Text = "CUENTAS CORRIENTES ";
            this.LblDescCuenta.Text = "";
            this.TxtCtaContable.Clear();
            this.TxtPlapag.Value = 0m;
            this.TxtPlapagProv.Value = 0m;
            this.cmbResponsablePostVenta.SelectedIndex = 0;
            this.chkNoAprobacion.Checked = false;
            CargarTipoCliente();
            if (Conversions.ToDouble(ParametrosCon.aprobacionescompras) == 1)
            {
                chkNoAprobacion.Visible = true;
            }
            else
            {
                chkNoAprobacion.Visible = false;
            }
            if (MdlVariables.panama == true)
            {
                cmbTipoCuenta.SelectedIndex = 0;
                CmbComcte.SelectedIndex = 0;
            } else {
                cmbTipoCuenta.SelectedIndex = 4;
            }
            txtNomFantasia.Text = "";
            CargaComunaDes();
            CargaDespachos();
            LimpiarDespacho(false);
            btnEliminaDirDesp.Enabled = false;
            if(pais.Contains("Panama"))
            {
                this.txtNumLegalCte.Enabled = true;
                this.txtDigcte.Enabled = true;
            }
        }
    }
}
