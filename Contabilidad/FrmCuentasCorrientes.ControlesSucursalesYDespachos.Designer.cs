using System;
using System.Windows.Forms;
using Application = System.Windows.Forms.Application;


namespace Contabilidad

{
    public partial class FrmCuentasCorrientes : global::DevComponents.DotNetBar.Office2007RibbonForm
{
        internal virtual DevComponents.DotNetBar.LabelX LabelX12 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX10 { get; set; }

        private System.Windows.Forms.ComboBox _cmbTipoCuenta;

        internal virtual System.Windows.Forms.ComboBox cmbTipoCuenta
        {
            get
            {
                return _cmbTipoCuenta;
            }

            set
            {
                EventHandler value1 = new EventHandler(cmbTipoCuenta_SelectedIndexChanged);
                if (_cmbTipoCuenta != null)
                {
                    _cmbTipoCuenta.SelectedIndexChanged -= value1;
                }

                _cmbTipoCuenta = value;
                if (_cmbTipoCuenta != null)
                {
                    _cmbTipoCuenta.SelectedIndexChanged += value1;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX19 { get; set; }

        internal virtual System.Windows.Forms.NumericUpDown TxtPlapagProv { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX23 { get; set; }

        internal virtual System.Windows.Forms.NumericUpDown TxtPlapag { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX24 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX25 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX11 { get; set; }

        internal virtual DevComponents.DotNetBar.Bar Bar2 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelItem LabelItem2 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelItem lblnombrefantasia { get; set; }

        internal virtual System.Windows.Forms.CheckBox chkNoAprobacion { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX7 { get; set; }

        private System.Windows.Forms.TextBox _txtNomFantasia;

        internal virtual System.Windows.Forms.TextBox txtNomFantasia
        {
            get
            {
                return _txtNomFantasia;
            }

            set
            {
                KeyPressEventHandler value1 = new KeyPressEventHandler(Evento_KeyPress_Tab_Enter);
                if (_txtNomFantasia != null)
                {
                    _txtNomFantasia.KeyPress -= value1;
                }

                _txtNomFantasia = value;
                if (_txtNomFantasia != null)
                {
                    _txtNomFantasia.KeyPress += value1;
                }
            }
        }

        internal virtual System.Windows.Forms.CheckBox chxExento { get; set; }

        internal virtual System.Windows.Forms.ComboBox cmbResponsablePostVenta { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX13 { get; set; }

        private DevComponents.DotNetBar.ButtonItem _ButtonItem13;

        internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem13
        {
            get
            {
                return _ButtonItem13;
            }

            set
            {
                EventHandler value1 = new EventHandler(ButtonItem10_Click_2);
                if (_ButtonItem13 != null)
                {
                    _ButtonItem13.Click -= value1;
                }

                _ButtonItem13 = value;
                if (_ButtonItem13 != null)
                {
                    _ButtonItem13.Click += value1;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem10 { get; set; }

        private DevComponents.DotNetBar.ButtonItem _ButtonItem14;

        internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem14
        {
            get
            {
                return _ButtonItem14;
            }

            set
            {
                EventHandler value1 = new EventHandler(ButtonItem14_Click);
                if (_ButtonItem14 != null)
                {
                    _ButtonItem14.Click -= value1;
                }

                _ButtonItem14 = value;
                if (_ButtonItem14 != null)
                {
                    _ButtonItem14.Click += value1;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.TabControlPanel TabControlPanel2 { get; set; }

        private DevComponents.DotNetBar.TabItem _TabItem2;

        internal virtual DevComponents.DotNetBar.TabItem TabItem2
        {
            get
            {
                return _TabItem2;
            }

            set
            {
                EventHandler value1 = new EventHandler(TabItem2_Click);
                if (_TabItem2 != null)
                {
                    _TabItem2.Click -= value1;
                }

                _TabItem2 = value;
                if (_TabItem2 != null)
                {
                    _TabItem2.Click += value1;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.TabControlPanel TabControlPanel3 { get; set; }

        private DevComponents.DotNetBar.TabItem _TabItem3;

        internal virtual DevComponents.DotNetBar.TabItem TabItem3
        {
            get
            {
                return _TabItem3;
            }

            set
            {
                EventHandler value1 = new EventHandler(TabItem3_Click);
                if (_TabItem3 != null)
                {
                    _TabItem3.Click -= value1;
                }

                _TabItem3 = value;
                if (_TabItem3 != null)
                {
                    _TabItem3.Click += value1;
                }
            }
        }

        private DevComponents.Editors.IntegerInput _TxtCodsuc;

        internal virtual DevComponents.Editors.IntegerInput TxtCodsuc
        {
            get
            {
                return _TxtCodsuc;
            }

            set
            {
                KeyPressEventHandler value1 = new KeyPressEventHandler(TxtCodsuc_KeyPress);
                EventHandler value2 = new EventHandler(BtnSucursales_Click);
                EventHandler value3 = new EventHandler(TxtCodsuc_Leave);
                if (_TxtCodsuc != null)
                {
                    _TxtCodsuc.KeyPress -= value1;
                    _TxtCodsuc.ButtonCustomClick -= value2;
                    _TxtCodsuc.Leave -= value3;
                }

                _TxtCodsuc = value;
                if (_TxtCodsuc != null)
                {
                    _TxtCodsuc.KeyPress += value1;
                    _TxtCodsuc.ButtonCustomClick += value2;
                    _TxtCodsuc.Leave += value3;
                }
            }
        }

        private DevComponents.DotNetBar.Controls.DataGridViewX _dgvContactos;

        internal virtual DevComponents.DotNetBar.Controls.DataGridViewX dgvContactos
        {
            get
            {
                return _dgvContactos;
            }

            set
            {
                DataGridViewEditingControlShowingEventHandler value1 = new DataGridViewEditingControlShowingEventHandler(dgvDetalle_EditingControlShowing);
                DataGridViewCellEventHandler value2 = new DataGridViewCellEventHandler(dgvContactos_CellEndEdit);
                KeyEventHandler value3 = new KeyEventHandler(dgvContactos_KeyDown);
                if (_dgvContactos != null)
                {
                    _dgvContactos.EditingControlShowing -= value1;
                    _dgvContactos.CellEndEdit -= value2;
                    _dgvContactos.KeyDown -= value3;
                }

                _dgvContactos = value;
                if (_dgvContactos != null)
                {
                    _dgvContactos.EditingControlShowing += value1;
                    _dgvContactos.CellEndEdit += value2;
                    _dgvContactos.KeyDown += value3;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX18 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX28 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX21 { get; set; }

        private DevComponents.DotNetBar.LabelX _LabelX26;

        internal virtual DevComponents.DotNetBar.LabelX LabelX26
        {
            get
            {
                return _LabelX26;
            }

            set
            {
                EventHandler value1 = new EventHandler(LabelX26_Click);
                if (_LabelX26 != null)
                {
                    _LabelX26.Click -= value1;
                }

                _LabelX26 = value;
                if (_LabelX26 != null)
                {
                    _LabelX26.Click += value1;
                }
            }
        }

        internal virtual System.Windows.Forms.TextBox TxtRegionSuc { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX27 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX29 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX30 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX31 { get; set; }

        private System.Windows.Forms.TextBox _TxtNomsuc;

        internal virtual System.Windows.Forms.TextBox TxtNomsuc
        {
            get
            {
                return _TxtNomsuc;
            }

            set
            {
                KeyPressEventHandler value1 = new KeyPressEventHandler(TxtNomsuc_KeyPress);
                if (_TxtNomsuc != null)
                {
                    _TxtNomsuc.KeyPress -= value1;
                }

                _TxtNomsuc = value;
                if (_TxtNomsuc != null)
                {
                    _TxtNomsuc.KeyPress += value1;
                }
            }
        }

        private System.Windows.Forms.TextBox _TxtFonsuc;

        internal virtual System.Windows.Forms.TextBox TxtFonsuc
        {
            get
            {
                return _TxtFonsuc;
            }

            set
            {
                KeyPressEventHandler value1 = new KeyPressEventHandler(TxtNomsuc_KeyPress);
                if (_TxtFonsuc != null)
                {
                    _TxtFonsuc.KeyPress -= value1;
                }

                _TxtFonsuc = value;
                if (_TxtFonsuc != null)
                {
                    _TxtFonsuc.KeyPress += value1;
                }
            }
        }

        private System.Windows.Forms.TextBox _TxtFaxsuc;

        internal virtual System.Windows.Forms.TextBox TxtFaxsuc
        {
            get
            {
                return _TxtFaxsuc;
            }

            set
            {
                KeyPressEventHandler value1 = new KeyPressEventHandler(TxtFaxsuc_KeyPress);
                if (_TxtFaxsuc != null)
                {
                    _TxtFaxsuc.KeyPress -= value1;
                }

                _TxtFaxsuc = value;
                if (_TxtFaxsuc != null)
                {
                    _TxtFaxsuc.KeyPress += value1;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX32 { get; set; }

        private System.Windows.Forms.TextBox _TxtDirsuc;

        internal virtual System.Windows.Forms.TextBox TxtDirsuc
        {
            get
            {
                return _TxtDirsuc;
            }

            set
            {
                KeyPressEventHandler value1 = new KeyPressEventHandler(TxtNomsuc_KeyPress);
                if (_TxtDirsuc != null)
                {
                    _TxtDirsuc.KeyPress -= value1;
                }

                _TxtDirsuc = value;
                if (_TxtDirsuc != null)
                {
                    _TxtDirsuc.KeyPress += value1;
                }
            }
        }

        private System.Windows.Forms.ComboBox _CmbComDespacho;

        internal virtual System.Windows.Forms.ComboBox CmbComDespacho
        {
            get
            {
                return _CmbComDespacho;
            }

            set
            {
                PreviewKeyDownEventHandler value1 = new PreviewKeyDownEventHandler(CmbComDespacho_PreviewKeyDown);
                KeyPressEventHandler value2 = new KeyPressEventHandler(CmbComDespacho_KeyPress);
                EventHandler value3 = new EventHandler(CmbComDespacho_SelectedIndexChanged);
                if (_CmbComDespacho != null)
                {
                    _CmbComDespacho.PreviewKeyDown -= value1;
                    _CmbComDespacho.KeyPress -= value2;
                    _CmbComDespacho.SelectedIndexChanged -= value3;
                }

                _CmbComDespacho = value;
                if (_CmbComDespacho != null)
                {
                    _CmbComDespacho.PreviewKeyDown += value1;
                    _CmbComDespacho.KeyPress += value2;
                    _CmbComDespacho.SelectedIndexChanged += value3;
                }
            }
        }

        private System.Windows.Forms.TextBox _TxtDirDespacho;

        internal virtual System.Windows.Forms.TextBox TxtDirDespacho
        {
            get
            {
                return _TxtDirDespacho;
            }

            set
            {
                KeyPressEventHandler value1 = new KeyPressEventHandler(TxtCodDespacho_KeyPress);
                if (_TxtDirDespacho != null)
                {
                    _TxtDirDespacho.KeyPress -= value1;
                }

                _TxtDirDespacho = value;
                if (_TxtDirDespacho != null)
                {
                    _TxtDirDespacho.KeyPress += value1;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX36 { get; set; }

        private System.Windows.Forms.ComboBox _CmbCiuDespacho;

        internal virtual System.Windows.Forms.ComboBox CmbCiuDespacho
        {
            get
            {
                return _CmbCiuDespacho;
            }

            set
            {
                KeyPressEventHandler value1 = new KeyPressEventHandler(TxtDirDespacho_KeyPress);
                if (_CmbCiuDespacho != null)
                {
                    _CmbCiuDespacho.KeyPress -= value1;
                }

                _CmbCiuDespacho = value;
                if (_CmbCiuDespacho != null)
                {
                    _CmbCiuDespacho.KeyPress += value1;
                }
            }
        }

        private System.Windows.Forms.TextBox _TxtRegionDespacho;

        internal virtual System.Windows.Forms.TextBox TxtRegionDespacho
        {
            get
            {
                return _TxtRegionDespacho;
            }

            set
            {
                KeyPressEventHandler value1 = new KeyPressEventHandler(TxtRegionDespacho_KeyPress);
                if (_TxtRegionDespacho != null)
                {
                    _TxtRegionDespacho.KeyPress -= value1;
                }

                _TxtRegionDespacho = value;
                if (_TxtRegionDespacho != null)
                {
                    _TxtRegionDespacho.KeyPress += value1;
                }
            }
        }

        private System.Windows.Forms.TextBox _TxtCodDespacho;

        internal virtual System.Windows.Forms.TextBox TxtCodDespacho
        {
            get
            {
                return _TxtCodDespacho;
            }

            set
            {
                KeyPressEventHandler value1 = new KeyPressEventHandler(TxtCodDespacho_KeyPress);
                if (_TxtCodDespacho != null)
                {
                    _TxtCodDespacho.KeyPress -= value1;
                }

                _TxtCodDespacho = value;
                if (_TxtCodDespacho != null)
                {
                    _TxtCodDespacho.KeyPress += value1;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX35 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX33 { get; set; }

        internal virtual DevComponents.DotNetBar.LabelX LabelX34 { get; set; }

        internal virtual System.Windows.Forms.TextBox TxtCiudadDespacho { get; set; }

        private DevComponents.DotNetBar.Controls.DataGridViewX _DGVDespachos;

        internal virtual DevComponents.DotNetBar.Controls.DataGridViewX DGVDespachos
        {
            get
            {
                return _DGVDespachos;
            }

            set
            {
                DataGridViewCellEventHandler value1 = new DataGridViewCellEventHandler(DGVDespachos_CellEnter);
                DataGridViewCellEventHandler value2 = new DataGridViewCellEventHandler(DGVDespachos_CellContentClick);
                if (_DGVDespachos != null)
                {
                    _DGVDespachos.CellEnter -= value1;
                    _DGVDespachos.CellContentClick -= value2;
                }

                _DGVDespachos = value;
                if (_DGVDespachos != null)
                {
                    _DGVDespachos.CellEnter += value1;
                    _DGVDespachos.CellContentClick += value2;
                }
            }
        }

        internal virtual System.Windows.Forms.TextBox TxtCiudadSuc { get; set; }

        private System.Windows.Forms.ComboBox _CmbComsuc;

        internal virtual System.Windows.Forms.ComboBox CmbComsuc
        {
            get
            {
                return _CmbComsuc;
            }

            set
            {
                EventHandler value1 = new EventHandler(CmbComsuc_SelectedValueChanged);
                if (_CmbComsuc != null)
                {
                    _CmbComsuc.SelectedValueChanged -= value1;
                }

                _CmbComsuc = value;
                if (_CmbComsuc != null)
                {
                    _CmbComsuc.SelectedValueChanged += value1;
                }
            }
        }
    }
}
