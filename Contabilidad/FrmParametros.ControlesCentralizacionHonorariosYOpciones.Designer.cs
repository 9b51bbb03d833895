using System;
using System.ComponentModel;
using DevComponents.DotNetBar;

namespace Contabilidad
{
	public partial class FrmParametros : DevComponents.DotNetBar.Office2007RibbonForm
	{
        internal virtual System.Windows.Forms.Label Label44
        {
            get
            {
                return this._Label44;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label44 = value;
            }
        }
        internal virtual DevComponents.Editors.IntegerInput IntegerInput3
        {
            get
            {
                return this._IntegerInput3;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._IntegerInput3 = value;
            }
        }
        internal virtual DevComponents.Editors.IntegerInput IntegerInput2
        {
            get
            {
                return this._IntegerInput2;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._IntegerInput2 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label39
        {
            get
            {
                return this._Label39;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label39 = value;
            }
        }
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtAjusteCentralizacion
        {
            get
            {
                return this._TxtAjusteCentralizacion;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_ButtonCustomClick = new EventHandler(this.AyuCuentas);
                CancelEventHandler value_Validating = new CancelEventHandler(this.Cuenta_Validating);
                if (this._TxtAjusteCentralizacion != null)
                {
                    this._TxtAjusteCentralizacion.ButtonCustomClick -= value_ButtonCustomClick;
                    this._TxtAjusteCentralizacion.Validating -= value_Validating;
                }
                this._TxtAjusteCentralizacion = value;
                if (this._TxtAjusteCentralizacion != null)
                {
                    this._TxtAjusteCentralizacion.ButtonCustomClick += value_ButtonCustomClick;
                    this._TxtAjusteCentralizacion.Validating += value_Validating;
                }
            }
        }
        internal virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel1
        {
            get
            {
                return this._GroupPanel1;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._GroupPanel1 = value;
            }
        }
        internal virtual System.Windows.Forms.RadioButton RadioButton4
        {
            get
            {
                return this._RadioButton4;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._RadioButton4 = value;
            }
        }
        internal virtual System.Windows.Forms.RadioButton RadioButton5
        {
            get
            {
                return this._RadioButton5;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._RadioButton5 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label40
        {
            get
            {
                return this._Label40;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label40 = value;
            }
        }
        internal virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel3
        {
            get
            {
                return this._GroupPanel3;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._GroupPanel3 = value;
            }
        }
        internal virtual System.Windows.Forms.CheckBox CheckCredProp
        {
            get
            {
                return this._CheckCredProp;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._CheckCredProp = value;
            }
        }
        internal virtual System.Windows.Forms.CheckBox CheckSinDerechoCredito
        {
            get
            {
                return this._CheckSinDerechoCredito;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._CheckSinDerechoCredito = value;
            }
        }
        internal virtual System.Windows.Forms.CheckBox CheckCyvCentporDocumento
        {
            get
            {
                return this._CheckCyvCentporDocumento;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_CheckedChanged = new EventHandler(this.CheckCyvCentporDocumento_CheckedChanged);
                if (this._CheckCyvCentporDocumento != null)
                    this._CheckCyvCentporDocumento.CheckedChanged -= value_CheckedChanged;
                this._CheckCyvCentporDocumento = value;
                if (this._CheckCyvCentporDocumento != null)
                    this._CheckCyvCentporDocumento.CheckedChanged += value_CheckedChanged;
            }
        }
        internal virtual DevComponents.DotNetBar.SuperTabControlPanel SuperTabControlPanel7
        {
            get
            {
                return this._SuperTabControlPanel7;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._SuperTabControlPanel7 = value;
            }
        }
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX Txthonctabruto
        {
            get
            {
                return this._Txthonctabruto;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_ButtonCustomClick = new EventHandler(this.Txthonctabruto_ButtonCustomClick);
                EventHandler value_Leave = new EventHandler(this.Txthonctabruto_Leave);
                if (this._Txthonctabruto != null)
                {
                    this._Txthonctabruto.ButtonCustomClick -= value_ButtonCustomClick;
                    this._Txthonctabruto.Leave -= value_Leave;
                }
                this._Txthonctabruto = value;
                if (this._Txthonctabruto != null)
                {
                    this._Txthonctabruto.ButtonCustomClick += value_ButtonCustomClick;
                    this._Txthonctabruto.Leave += value_Leave;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label47
        {
            get
            {
                return this._Label47;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label47 = value;
            }
        }
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX Txthonctaliquido
        {
            get
            {
                return this._Txthonctaliquido;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_ButtonCustomClick = new EventHandler(this.Txthonctabruto_ButtonCustomClick);
                EventHandler value_Leave = new EventHandler(this.Txthonctaliquido_Leave);
                if (this._Txthonctaliquido != null)
                {
                    this._Txthonctaliquido.ButtonCustomClick -= value_ButtonCustomClick;
                    this._Txthonctaliquido.Leave -= value_Leave;
                }
                this._Txthonctaliquido = value;
                if (this._Txthonctaliquido != null)
                {
                    this._Txthonctaliquido.ButtonCustomClick += value_ButtonCustomClick;
                    this._Txthonctaliquido.Leave += value_Leave;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label49
        {
            get
            {
                return this._Label49;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label49 = value;
            }
        }
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX Txthonctaretencion
        {
            get
            {
                return this._Txthonctaretencion;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_ButtonCustomClick = new EventHandler(this.Txthonctabruto_ButtonCustomClick);
                EventHandler value_Leave = new EventHandler(this.Txthonctaretencion_Leave);
                if (this._Txthonctaretencion != null)
                {
                    this._Txthonctaretencion.ButtonCustomClick -= value_ButtonCustomClick;
                    this._Txthonctaretencion.Leave -= value_Leave;
                }
                this._Txthonctaretencion = value;
                if (this._Txthonctaretencion != null)
                {
                    this._Txthonctaretencion.ButtonCustomClick += value_ButtonCustomClick;
                    this._Txthonctaretencion.Leave += value_Leave;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label51
        {
            get
            {
                return this._Label51;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label51 = value;
            }
        }
        internal virtual DevComponents.DotNetBar.SuperTabItem SuperTabItem7
        {
            get
            {
                return this._SuperTabItem7;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._SuperTabItem7 = value;
            }
        }
        internal virtual DevComponents.DotNetBar.ButtonX ButtonX4
        {
            get
            {
                return this._ButtonX4;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(this.ButtonX4_Click);
                if (this._ButtonX4 != null)
                    this._ButtonX4.Click -= value_Click;
                this._ButtonX4 = value;
                if (this._ButtonX4 != null)
                    this._ButtonX4.Click += value_Click;
            }
        }
        internal virtual System.Windows.Forms.Label LblDescCtaLiqui
        {
            get
            {
                return this._LblDescCtaLiqui;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._LblDescCtaLiqui = value;
            }
        }
        internal virtual System.Windows.Forms.Label LblDescCuentaRente
        {
            get
            {
                return this._LblDescCuentaRente;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._LblDescCuentaRente = value;
            }
        }
        internal virtual System.Windows.Forms.Label LblDescCtaBruto
        {
            get
            {
                return this._LblDescCtaBruto;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._LblDescCtaBruto = value;
            }
        }
        internal virtual DevComponents.DotNetBar.ButtonX ButtonX5
        {
            get
            {
                return this._ButtonX5;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(this.ButtonX5_Click);
                if (this._ButtonX5 != null)
                    this._ButtonX5.Click -= value_Click;
                this._ButtonX5 = value;
                if (this._ButtonX5 != null)
                    this._ButtonX5.Click += value_Click;
            }
        }
        internal virtual DevComponents.DotNetBar.ButtonX ButtonX6
        {
            get
            {
                return this._ButtonX6;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(this.ButtonX6_Click);
                if (this._ButtonX6 != null)
                    this._ButtonX6.Click -= value_Click;
                this._ButtonX6 = value;
                if (this._ButtonX6 != null)
                    this._ButtonX6.Click += value_Click;
            }
        }
        internal virtual System.Windows.Forms.CheckBox CheckBox1
        {
            get
            {
                return this._CheckBox1;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._CheckBox1 = value;
            }
        }
        internal virtual DevComponents.DotNetBar.ButtonX ButtonX8
        {
            get
            {
                return this._ButtonX8;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(this.ButtonX8_Click);
                if (this._ButtonX8 != null)
                    this._ButtonX8.Click -= value_Click;
                this._ButtonX8 = value;
                if (this._ButtonX8 != null)
                    this._ButtonX8.Click += value_Click;
            }
        }
        internal virtual DevComponents.DotNetBar.ButtonX ButtonX7
        {
            get
            {
                return this._ButtonX7;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(this.ButtonX7_Click);
                if (this._ButtonX7 != null)
                    this._ButtonX7.Click -= value_Click;
                this._ButtonX7 = value;
                if (this._ButtonX7 != null)
                    this._ButtonX7.Click += value_Click;
            }
        }
        internal virtual DevComponents.DotNetBar.SuperTabControlPanel SuperTabControlPanel8
        {
            get
            {
                return this._SuperTabControlPanel8;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(this.SuperTabControlPanel8_Click);
                if (this._SuperTabControlPanel8 != null)
                    this._SuperTabControlPanel8.Click -= value_Click;
                this._SuperTabControlPanel8 = value;
                if (this._SuperTabControlPanel8 != null)
                    this._SuperTabControlPanel8.Click += value_Click;
            }
        }
        internal virtual DevComponents.DotNetBar.SuperTabItem SuperTabItem9
        {
            get
            {
                return this._SuperTabItem9;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._SuperTabItem9 = value;
            }
        }
        internal virtual DevComponents.DotNetBar.ButtonX ButtonX9
        {
            get
            {
                return this._ButtonX9;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(this.ButtonX9_Click);
                if (this._ButtonX9 != null)
                    this._ButtonX9.Click -= value_Click;
                this._ButtonX9 = value;
                if (this._ButtonX9 != null)
                    this._ButtonX9.Click += value_Click;
            }
        }
        internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem4
        {
            get
            {
                return this._ButtonItem4;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._ButtonItem4 = value;
            }
        }
        internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem5
        {
            get
            {
                return this._ButtonItem5;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._ButtonItem5 = value;
            }
        }
        internal virtual DevComponents.DotNetBar.ButtonX ButtonX10
        {
            get
            {
                return this._ButtonX10;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(this.ButtonX10_Click);
                if (this._ButtonX10 != null)
                    this._ButtonX10.Click -= value_Click;
                this._ButtonX10 = value;
                if (this._ButtonX10 != null)
                    this._ButtonX10.Click += value_Click;
            }
        }
        internal virtual System.Windows.Forms.CheckBox CheckBoxPreGlosa
        {
            get
            {
                return this._CheckBoxPreGlosa;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._CheckBoxPreGlosa = value;
            }
        }
        internal virtual System.Windows.Forms.CheckBox Completa
        {
            get
            {
                return this._Completa;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_CheckedChanged = new EventHandler(this.Completa_CheckedChanged);
                if (this._Completa != null)
                    this._Completa.CheckedChanged -= value_CheckedChanged;
                this._Completa = value;
                if (this._Completa != null)
                    this._Completa.CheckedChanged += value_CheckedChanged;
            }
        }
        internal virtual DevComponents.DotNetBar.Bar Bar2
        {
            get
            {
                return this._Bar2;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Bar2 = value;
            }
        }
        internal virtual DevComponents.DotNetBar.LabelItem LabelItem2
        {
            get
            {
                return this._LabelItem2;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._LabelItem2 = value;
            }
        }
        internal virtual DevComponents.DotNetBar.LabelItem lblnombrefantasia
        {
            get
            {
                return this._lblnombrefantasia;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._lblnombrefantasia = value;
            }
        }
        internal virtual System.Windows.Forms.CheckBox chkCuentas
        {
            get
            {
                return this._chkCuentas;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._chkCuentas = value;
            }
        }
        internal virtual System.Windows.Forms.CheckBox chkCuentasHonorario
        {
            get
            {
                return this._chkCuentasHonorario;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._chkCuentasHonorario = value;
            }
        }
        internal virtual DevComponents.DotNetBar.ButtonX btnDiseñoEstadoRes
        {
            get
            {
                return this._btnDiseñoEstadoRes;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(this.btnDiseñoEstadoRes_Click);
                if (this._btnDiseñoEstadoRes != null)
                    this._btnDiseñoEstadoRes.Click -= value_Click;
                this._btnDiseñoEstadoRes = value;
                if (this._btnDiseñoEstadoRes != null)
                    this._btnDiseñoEstadoRes.Click += value_Click;
            }
        }
        internal virtual DevComponents.DotNetBar.ButtonX bntDiseñoBalanceClas
        {
            get
            {
                return this._bntDiseñoBalanceClas;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(this.bntDiseñoBalanceClas_Click);
                if (this._bntDiseñoBalanceClas != null)
                    this._bntDiseñoBalanceClas.Click -= value_Click;
                this._bntDiseñoBalanceClas = value;
                if (this._bntDiseñoBalanceClas != null)
                    this._bntDiseñoBalanceClas.Click += value_Click;
            }
        }
        internal virtual System.Windows.Forms.CheckBox chkAprobacionesCompras
        {
            get
            {
                return this._chkAprobacionesCompras;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._chkAprobacionesCompras = value;
            }
        }
        internal virtual System.Windows.Forms.CheckBox chPermitirDecimales
        {
            get
            {
                return this._chPermitirDecimales;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._chPermitirDecimales = value;
            }
        }
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtTotBolDefVenta
        {
            get
            {
                return this._TxtTotBolDefVenta;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_ButtonCustomClick = new EventHandler(this.AyuCuentas);
                if (this._TxtTotBolDefVenta != null)
                    this._TxtTotBolDefVenta.ButtonCustomClick -= value_ButtonCustomClick;
                this._TxtTotBolDefVenta = value;
                if (this._TxtTotBolDefVenta != null)
                    this._TxtTotBolDefVenta.ButtonCustomClick += value_ButtonCustomClick;
            }
        }
        internal virtual System.Windows.Forms.Label Label42
        {
            get
            {
                return this._Label42;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label42 = value;
            }
        }
        internal virtual System.Windows.Forms.TextBox txtClaveSii
        {
            get
            {
                return this._txtClaveSii;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._txtClaveSii = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label45
        {
            get
            {
                return this._Label45;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label45 = value;
            }
        }
        internal virtual System.Windows.Forms.CheckBox ChkCentralizacionAuto
        {
            get
            {
                return this._ChkCentralizacionAuto;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._ChkCentralizacionAuto = value;
            }
        }
        internal virtual DevComponents.Editors.IntegerInput txtLargoImputacionResul
        {
            get
            {
                return this._txtLargoImputacionResul;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._txtLargoImputacionResul = value;
            }
        }
        internal virtual DevComponents.Editors.IntegerInput txtLargoImputacionClas
        {
            get
            {
                return this._txtLargoImputacionClas;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._txtLargoImputacionClas = value;
            }
        }
        internal virtual DevComponents.Editors.IntegerInput txtLargoSubClaseResul
        {
            get
            {
                return this._txtLargoSubClaseResul;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._txtLargoSubClaseResul = value;
            }
        }
        internal virtual DevComponents.Editors.IntegerInput txtLargoSubClaseClas
        {
            get
            {
                return this._txtLargoSubClaseClas;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._txtLargoSubClaseClas = value;
            }
        }
        internal virtual DevComponents.Editors.IntegerInput txtLargoClaseResul
        {
            get
            {
                return this._txtLargoClaseResul;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._txtLargoClaseResul = value;
            }
        }
        internal virtual DevComponents.Editors.IntegerInput txtLargoClaseClas
        {
            get
            {
                return this._txtLargoClaseClas;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._txtLargoClaseClas = value;
            }
        }
        internal virtual DevComponents.Editors.IntegerInput IntegerInput5
        {
            get
            {
                return this._IntegerInput5;
            }

            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._IntegerInput5 = value;
            }
        }
	}
}
