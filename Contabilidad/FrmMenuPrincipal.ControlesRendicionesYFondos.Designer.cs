using System;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public partial class FrmMenuPrincipal : DevComponents.DotNetBar.Office2007RibbonForm
    {
        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn DataGridViewTextBoxColumn32 { get; set; }

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn DataGridViewTextBoxColumn33 { get; set; }

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn DataGridViewTextBoxColumn34 { get; set; }

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn DataGridViewTextBoxColumn35 { get; set; }

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn DataGridViewTextBoxColumn36 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX25 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX19 { get; set; }

        internal virtual System.Windows.Forms.TextBox txtDetComTotalSaldo { get; set; }

        internal virtual System.Windows.Forms.TextBox txtDetComTotalDebe { get; set; }

        internal virtual DevComponents.DotNetBar.ButtonX btnDetComBuscarCta
        {
            get
            {
                return _btnDetComBuscarCta;
            }

            set
            {
                EventHandler value1 = btnDetComBuscarCta_Click;
                DevComponents.DotNetBar.ButtonX temp1 = _btnDetComBuscarCta;
                if (temp1 != null)
                    temp1.Click -= value1;
                _btnDetComBuscarCta = value;
                temp1 = _btnDetComBuscarCta;
                if (temp1 != null)
                    temp1.Click += value1;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX txtDetComDigVer { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX26 { get; set; }

        internal virtual DevComponents.Editors.IntegerInput txtDetComRut
        {
            get
            {
                return _txtDetComRut;
            }

            set
            {
                EventHandler value1 = txtDetComRut_ValueChanged;
                System.Windows.Forms.KeyPressEventHandler value2 = txtDetComRut_KeyPress;
                DevComponents.Editors.IntegerInput temp1 = _txtDetComRut;
                if (temp1 != null)
                {
                    temp1.ValueChanged -= value1;
                    temp1.KeyPress -= value2;
                }

                _txtDetComRut = value;
                temp1 = _txtDetComRut;
                if (temp1 != null)
                {
                    temp1.ValueChanged += value1;
                    temp1.KeyPress += value2;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonX btnDetComBuscarRut
        {
            get
            {
                return _btnDetComBuscarRut;
            }

            set
            {
                System.Windows.Forms.MouseEventHandler value1 = btnDetComBuscarRut_MouseClick;
                DevComponents.DotNetBar.ButtonX temp1 = _btnDetComBuscarRut;
                if (temp1 != null)
                    temp1.MouseClick -= value1;
                _btnDetComBuscarRut = value;
                temp1 = _btnDetComBuscarRut;
                if (temp1 != null)
                    temp1.MouseClick += value1;
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonItem BtnBalanceClasificado
        {
            get
            {
                return _BtnBalanceClasificado;
            }

            set
            {
                EventHandler value1 = BtnBalanceClasificado_Click;
                DevComponents.DotNetBar.ButtonItem temp1 = _BtnBalanceClasificado;
                if (temp1 != null)
                    temp1.Click -= value1;
                _BtnBalanceClasificado = value;
                temp1 = _BtnBalanceClasificado;
                if (temp1 != null)
                    temp1.Click += value1;
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonItem BtnEstadoResultado
        {
            get
            {
                return _BtnEstadoResultado;
            }

            set
            {
                EventHandler value1 = BtnEstadoResultado_Click;
                DevComponents.DotNetBar.ButtonItem temp1 = _BtnEstadoResultado;
                if (temp1 != null)
                    temp1.Click -= value1;
                _BtnEstadoResultado = value;
                temp1 = _BtnEstadoResultado;
                if (temp1 != null)
                    temp1.Click += value1;
            }
        }

        internal virtual DevComponents.DotNetBar.RibbonPanel RibbonPanel8 { get; set; }

        internal virtual DevComponents.DotNetBar.RibbonBar RibbonBar18 { get; set; }

        internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem16 { get; set; }

        internal virtual DevComponents.DotNetBar.ItemContainer ItemContainer11 { get; set; }

        internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem17 { get; set; }

        internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem18 { get; set; }

        internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem19 { get; set; }

        internal virtual DevComponents.DotNetBar.RibbonBar RibbonBar15 { get; set; }

        internal virtual DevComponents.DotNetBar.ButtonItem btnRendicion
        {
            get
            {
                return _btnRendicion;
            }

            set
            {
                EventHandler value1 = btnRendicion_Click;
                DevComponents.DotNetBar.ButtonItem temp1 = _btnRendicion;
                if (temp1 != null)
                    temp1.Click -= value1;
                _btnRendicion = value;
                temp1 = _btnRendicion;
                if (temp1 != null)
                    temp1.Click += value1;
            }
        }

        internal virtual DevComponents.DotNetBar.ItemContainer ItemContainer10 { get; set; }

        internal virtual DevComponents.DotNetBar.ButtonItem btnRendEmitidas
        {
            get
            {
                return _btnRendEmitidas;
            }

            set
            {
                EventHandler value1 = btnRendEmitidas_Click;
                DevComponents.DotNetBar.ButtonItem temp1 = _btnRendEmitidas;
                if (temp1 != null)
                    temp1.Click -= value1;
                _btnRendEmitidas = value;
                temp1 = _btnRendEmitidas;
                if (temp1 != null)
                    temp1.Click += value1;
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem15 { get; set; }

        internal virtual DevComponents.DotNetBar.RibbonBar RibbonBar13 { get; set; }

        internal virtual DevComponents.DotNetBar.ButtonItem btnFondos
        {
            get
            {
                return _btnFondos;
            }

            set
            {
                EventHandler value1 = btnFondos_Click;
                DevComponents.DotNetBar.ButtonItem temp1 = _btnFondos;
                if (temp1 != null)
                    temp1.Click -= value1;
                _btnFondos = value;
                temp1 = _btnFondos;
                if (temp1 != null)
                    temp1.Click += value1;
            }
        }

        internal virtual DevComponents.DotNetBar.ItemContainer ItemContainer8 { get; set; }

        internal virtual DevComponents.DotNetBar.ButtonItem btnFondoEmitidos
        {
            get
            {
                return _btnFondoEmitidos;
            }

            set
            {
                EventHandler value1 = btnFondoEmitidos_Click;
                DevComponents.DotNetBar.ButtonItem temp1 = _btnFondoEmitidos;
                if (temp1 != null)
                    temp1.Click -= value1;
                _btnFondoEmitidos = value;
                temp1 = _btnFondoEmitidos;
                if (temp1 != null)
                    temp1.Click += value1;
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonItem bntFondosPendientes
        {
            get
            {
                return _bntFondosPendientes;
            }

            set
            {
                EventHandler value1 = bntFondosPendientes_Click;
                DevComponents.DotNetBar.ButtonItem temp1 = _bntFondosPendientes;
                if (temp1 != null)
                    temp1.Click -= value1;
                _bntFondosPendientes = value;
                temp1 = _bntFondosPendientes;
                if (temp1 != null)
                    temp1.Click += value1;
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonItem btnFondosCerrados
        {
            get
            {
                return _btnFondosCerrados;
            }

            set
            {
                EventHandler value1 = btnFondosCerrados_Click;
                DevComponents.DotNetBar.ButtonItem temp1 = _btnFondosCerrados;
                if (temp1 != null)
                    temp1.Click -= value1;
                _btnFondosCerrados = value;
                temp1 = _btnFondosCerrados;
                if (temp1 != null)
                    temp1.Click += value1;
            }
        }

        internal virtual DevComponents.DotNetBar.RibbonTabItem RibbonTabItemRendicion { get; set; }

        internal virtual DevComponents.DotNetBar.RibbonBar RibbonBar19 { get; set; }

        internal virtual DevComponents.DotNetBar.ButtonItem btnConceptoRendicio
        {
            get
            {
                return _btnConceptoRendicio;
            }

            set
            {
                EventHandler value1 = btnConceptoRendicio_Click;
                DevComponents.DotNetBar.ButtonItem temp1 = _btnConceptoRendicio;
                if (temp1 != null)
                    temp1.Click -= value1;
                _btnConceptoRendicio = value;
                temp1 = _btnConceptoRendicio;
                if (temp1 != null)
                    temp1.Click += value1;
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonItem btnTipoFondo
        {
            get
            {
                return _btnTipoFondo;
            }

            set
            {
                EventHandler value1 = btnTipoFondo_Click;
                DevComponents.DotNetBar.ButtonItem temp1 = _btnTipoFondo;
                if (temp1 != null)
                    temp1.Click -= value1;
                _btnTipoFondo = value;
                temp1 = _btnTipoFondo;
                if (temp1 != null)
                    temp1.Click += value1;
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonX btnCompraVentaActualizarUrl
        {
            get
            {
                return _btnCompraVentaActualizarUrl;
            }

            set
            {
                EventHandler value1 = btnCompraVentaActualizarUrl_Click;
                DevComponents.DotNetBar.ButtonX temp1 = _btnCompraVentaActualizarUrl;
                if (temp1 != null)
                    temp1.Click -= value1;
                _btnCompraVentaActualizarUrl = value;
                temp1 = _btnCompraVentaActualizarUrl;
                if (temp1 != null)
                    temp1.Click += value1;
            }
        }

        internal virtual DevComponents.DotNetBar.SuperTabControlPanel SuperTabControlPanel5 { get; set; }

        internal virtual DevComponents.DotNetBar.Controls.DataGridViewX dgvFondos { get; set; }

        internal virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel12 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX lblInfoFondos { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX37 { get; set; }

        internal virtual System.Windows.Forms.TextBox txtTotMontos { get; set; }

        internal virtual DevComponents.DotNetBar.ButtonX ButtonX11 { get; set; }

        public virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel11 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX27 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX28 { get; set; }

        internal virtual System.Windows.Forms.ComboBox cmbTipoFondoF
        {
            get
            {
                return _cmbTipoFondoF;
            }

            set
            {
                EventHandler handler = cmbTipoFondoF_SelectedIndexChanged;
                if (_cmbTipoFondoF != null)
                    _cmbTipoFondoF.SelectedIndexChanged -= handler;
                _cmbTipoFondoF = value;
                if (_cmbTipoFondoF != null)
                    _cmbTipoFondoF.SelectedIndexChanged += handler;
            }
        }

        internal virtual System.Windows.Forms.Label Label7 { get; set; }

        internal virtual DevComponents.DotNetBar.ButtonX btnFiltrarFondos
        {
            get
            {
                return _btnFiltrarFondos;
            }

            set
            {
                EventHandler value1 = btnFiltrarFondos_Click;
                DevComponents.DotNetBar.ButtonX temp1 = _btnFiltrarFondos;
                if (temp1 != null)
                    temp1.Click -= value1;
                _btnFiltrarFondos = value;
                temp1 = _btnFiltrarFondos;
                if (temp1 != null)
                    temp1.Click += value1;
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonX bntExportarFondos
        {
            get
            {
                return _bntExportarFondos;
            }

            set
            {
                EventHandler value1 = bntExportarFondos_Click;
                DevComponents.DotNetBar.ButtonX temp1 = _bntExportarFondos;
                if (temp1 != null)
                    temp1.Click -= value1;
                _bntExportarFondos = value;
                temp1 = _bntExportarFondos;
                if (temp1 != null)
                    temp1.Click += value1;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.CheckBoxX chkFecRangoFondo { get; set; }

        internal virtual System.Windows.Forms.DateTimePicker dtpFecFinFondo { get; set; }

        internal virtual System.Windows.Forms.DateTimePicker dtpFecIniFondo { get; set; }

        internal virtual DevComponents.DotNetBar.ButtonX ButtonX10
        {
            get
            {
                return _ButtonX10;
            }

            set
            {
                EventHandler value1 = ButtonX10_Click;
                DevComponents.DotNetBar.ButtonX temp1 = _ButtonX10;
                if (temp1 != null)
                    temp1.Click -= value1;
                _ButtonX10 = value;
                temp1 = _ButtonX10;
                if (temp1 != null)
                    temp1.Click += value1;
            }
        }
    }
}
