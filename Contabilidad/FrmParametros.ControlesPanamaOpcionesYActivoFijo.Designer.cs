using System;
using System.Runtime.CompilerServices;
namespace Contabilidad
{
    public partial class FrmParametros : DevComponents.DotNetBar.Office2007RibbonForm
    {
        internal virtual DevComponents.Editors.IntegerInput IntegerInput4
        {
            get
            {
                return _IntegerInput4;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _IntegerInput4 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label48
        {
            get
            {
                return _Label48;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label48 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label46
        {
            get
            {
                return _Label46;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label46 = value;
            }
        }

        internal virtual System.Windows.Forms.CheckBox chkBloqueoUnegocio
        {
            get
            {
                return _chkBloqueoUnegocio;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _chkBloqueoUnegocio = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label50
        {
            get
            {
                return _Label50;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label50 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtApiKeySBIF
        {
            get
            {
                return _TxtApiKeySBIF;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _TxtApiKeySBIF = value;
            }
        }

        internal virtual DevComponents.DotNetBar.SuperTabControlPanel SuperTabControlPanel9
        {
            get
            {
                return _SuperTabControlPanel9;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SuperTabControlPanel9 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.SuperTabItem StiPanama
        {
            get
            {
                return _StiPanama;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _StiPanama = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel6
        {
            get
            {
                return _GroupPanel6;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupPanel6 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LblIdentificadorUnicoEmp
        {
            get
            {
                return _LblIdentificadorUnicoEmp;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _LblIdentificadorUnicoEmp = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbIdentificadorUnicoEmp
        {
            get
            {
                return _TxbIdentificadorUnicoEmp;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _TxbIdentificadorUnicoEmp = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LblNombreImpuesto
        {
            get
            {
                return _LblNombreImpuesto;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _LblNombreImpuesto = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LblIdentificadorUnicoPer
        {
            get
            {
                return _LblIdentificadorUnicoPer;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _LblIdentificadorUnicoPer = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX1
        {
            get
            {
                return _LabelX1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _LabelX1 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbNombreImpuesto
        {
            get
            {
                return _TxbNombreImpuesto;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _TxbNombreImpuesto = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbIdentificadorUnicoPer
        {
            get
            {
                return _TxbIdentificadorUnicoPer;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _TxbIdentificadorUnicoPer = value;
            }
        }

        internal virtual System.Windows.Forms.CheckBox ChkBetaCtaCte
        {
            get
            {
                return _ChkBetaCtaCte;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ChkBetaCtaCte = value;
            }
        }

        internal virtual System.Windows.Forms.CheckBox chkNoValidaUniNeg
        {
            get
            {
                return _chkNoValidaUniNeg;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _chkNoValidaUniNeg = value;
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonX BtnTestDatos
        {
            get
            {
                return _BtnTestDatos;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler obj = BtnTestDatos_Click;
                if (_BtnTestDatos != null)
                {
                    _BtnTestDatos.Click -= obj;
                }

                _BtnTestDatos = value;
                if (_BtnTestDatos != null)
                {
                    _BtnTestDatos.Click += obj;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label52
        {
            get
            {
                return _Label52;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label52 = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox CmbPeriodoTest
        {
            get
            {
                return _CmbPeriodoTest;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CmbPeriodoTest = value;
            }
        }

        internal virtual DevComponents.DotNetBar.SuperTabControlPanel SuperTabControlPanel11
        {
            get
            {
                return _SuperTabControlPanel11;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SuperTabControlPanel11 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.SuperTabItem SuperTabItem10
        {
            get
            {
                return _SuperTabItem10;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SuperTabItem10 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label63
        {
            get
            {
                return _Label63;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label63 = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox CmbTipoAprob
        {
            get
            {
                return _CmbTipoAprob;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CmbTipoAprob = value;
            }
        }

        internal virtual System.Windows.Forms.CheckBox ChkManejaAprob
        {
            get
            {
                return _ChkManejaAprob;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ChkManejaAprob = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label64
        {
            get
            {
                return _Label64;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label64 = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox CmbIdUsuarioPagador
        {
            get
            {
                return _CmbIdUsuarioPagador;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CmbIdUsuarioPagador = value;
            }
        }

        internal virtual System.Windows.Forms.CheckBox chkTokenRecapcha
        {
            get
            {
                return _chkTokenRecapcha;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _chkTokenRecapcha = value;
            }
        }

        internal virtual DevComponents.DotNetBar.SuperTabControlPanel SuperTabControlPanel12
        {
            get
            {
                return _SuperTabControlPanel12;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SuperTabControlPanel12 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.SuperTabItem StiActivoFijo
        {
            get
            {
                return _StiActivoFijo;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _StiActivoFijo = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel7
        {
            get
            {
                return _GroupPanel7;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupPanel7 = value;
            }
        }

        internal virtual System.Windows.Forms.CheckBox ChkMineduc
        {
            get
            {
                return _ChkMineduc;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ChkMineduc = value;
            }
        }

        internal virtual System.Windows.Forms.CheckBox ChkUbiAuto
        {
            get
            {
                return _ChkUbiAuto;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ChkUbiAuto = value;
            }
        }

        internal virtual System.Windows.Forms.CheckBox ChkGuardaDirectoImp
        {
            get
            {
                return _ChkGuardaDirectoImp;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ChkGuardaDirectoImp = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox CmbImpEtiqueta
        {
            get
            {
                return _CmbImpEtiqueta;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CmbImpEtiqueta = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label65
        {
            get
            {
                return _Label65;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label65 = value;
            }
        }

        private void Limpiar()
        {
        }
    }
}
