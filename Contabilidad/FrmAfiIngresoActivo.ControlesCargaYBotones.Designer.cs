using System;
using System.Data;
using System.Data.SqlClient;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public partial class FrmAfiIngresoActivo : DevComponents.DotNetBar.Office2007RibbonForm
    {
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbRutcyvDesc
        {
            get
            {
                return _TxbRutcyvDesc;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _TxbRutcyvDesc = value;
            }
        }

        internal virtual DevComponents.Editors.DateTimeAdv.DateTimeInput DtpFechaVencimientocyv
        {
            get
            {
                return _DtpFechaVencimientocyv;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _DtpFechaVencimientocyv = value;
            }
        }

        internal virtual DevComponents.Editors.DateTimeAdv.DateTimeInput DtpFechaDeccyv
        {
            get
            {
                return _DtpFechaDeccyv;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _DtpFechaDeccyv = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX33
        {
            get
            {
                return _LabelX33;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _LabelX33 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX32
        {
            get
            {
                return _LabelX32;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _LabelX32 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbRutcyv
        {
            get
            {
                return _TxbRutcyv;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler TxbRutcyv_KeyPress_delegate = TxbRutcyv_KeyPress;
                EventHandler TxbRutcyv_Leave_delegate = TxbRutcyv_Leave;
                KeyEventHandler TxbRutcyv_KeyDown_delegate = TxbRutcyv_KeyDown;
                if (_TxbRutcyv != null)
                {
                    _TxbRutcyv.KeyPress -= TxbRutcyv_KeyPress_delegate;
                    _TxbRutcyv.Leave -= TxbRutcyv_Leave_delegate;
                    _TxbRutcyv.KeyDown -= TxbRutcyv_KeyDown_delegate;
                }

                _TxbRutcyv = value;
                if (_TxbRutcyv != null)
                {
                    _TxbRutcyv.KeyPress += TxbRutcyv_KeyPress_delegate;
                    _TxbRutcyv.Leave += TxbRutcyv_Leave_delegate;
                    _TxbRutcyv.KeyDown += TxbRutcyv_KeyDown_delegate;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbMontocyv
        {
            get
            {
                return _TxbMontocyv;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _TxbMontocyv = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX34
        {
            get
            {
                return _LabelX34;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _LabelX34 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbCantidad
        {
            get
            {
                return _TxbCantidad;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler TxbCantidad_KeyPress_delegate = TxbCantidad_KeyPress;
                if (_TxbCantidad != null)
                {
                    _TxbCantidad.KeyPress -= TxbCantidad_KeyPress_delegate;
                }

                _TxbCantidad = value;
                if (_TxbCantidad != null)
                {
                    _TxbCantidad.KeyPress += TxbCantidad_KeyPress_delegate;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX35
        {
            get
            {
                return _LabelX35;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _LabelX35 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonItem BtnDarBaja
        {
            get
            {
                return _BtnDarBaja;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler BtnDarBaja_Click_1_delegate = BtnDarBaja_Click_1;
                if (_BtnDarBaja != null)
                {
                    _BtnDarBaja.Click -= BtnDarBaja_Click_1_delegate;
                }

                _BtnDarBaja = value;
                if (_BtnDarBaja != null)
                {
                    _BtnDarBaja.Click += BtnDarBaja_Click_1_delegate;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LblEstado
        {
            get
            {
                return _LblEstado;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _LblEstado = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.CheckBoxX ChkDeBaja
        {
            get
            {
                return _ChkDeBaja;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ChkDeBaja = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbRespDescripcion
        {
            get
            {
                return _TxbRespDescripcion;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _TxbRespDescripcion = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbResponsable
        {
            get
            {
                return _TxbResponsable;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler TxbReponsable_KeyPress_delegate = TxbReponsable_KeyPress;
                EventHandler TxbReponsable_ButtonCustomClick_delegate = TxbReponsable_ButtonCustomClick;
                EventHandler TxbReponsable_Leave_delegate = TxbReponsable_Leave;
                if (_TxbResponsable != null)
                {
                    _TxbResponsable.KeyPress -= TxbReponsable_KeyPress_delegate;
                    _TxbResponsable.ButtonCustomClick -= TxbReponsable_ButtonCustomClick_delegate;
                    _TxbResponsable.Leave -= TxbReponsable_Leave_delegate;
                }

                _TxbResponsable = value;
                if (_TxbResponsable != null)
                {
                    _TxbResponsable.KeyPress += TxbReponsable_KeyPress_delegate;
                    _TxbResponsable.ButtonCustomClick += TxbReponsable_ButtonCustomClick_delegate;
                    _TxbResponsable.Leave += TxbReponsable_Leave_delegate;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX23
        {
            get
            {
                return _LabelX23;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _LabelX23 = value;
            }
        }

        internal virtual DevComponents.Editors.DateTimeAdv.DateTimeInput DtpFechaIngreso
        {
            get
            {
                return _DtpFechaIngreso;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _DtpFechaIngreso = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX36
        {
            get
            {
                return _LabelX36;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _LabelX36 = value;
            }
        }

        private void FrmIngresoActivo_Load(object sender, EventArgs e)
        {
            lblnombrefantasia.Text = "<b>" + global::Contabilidad.My.MyProject.Forms.FrmMenuPrincipal.unRegistro.nombrefantasia.ToUpper() + "</b>";
            parametrosCon = new ClsParametrosCon(MdlVariables.StrCon);
            CargarCombos();
            Limpiar();
            TxbID.Focus();
            if (idActivo > 0L)
            {
                TxbID.Text = Conversions.ToString(idActivo);
                Consulta();
            }
        }

        private void CargarCombos()
        {
            try
            {
                using (var Conexion = new SqlConnection(MdlVariables.StrCon))
                {
                    Conexion.Open();
                    string sqlEstados = "SELECT id, nombre FROM afiEstados";
                    var cmd = new SqlCommand(sqlEstados, Conexion);
                    SqlDataReader lector = cmd.ExecuteReader();
                    var dt = new DataTable();
                    dt.Load(lector);
                    CmbEstado.DataSource = dt;
                    CmbEstado.DisplayMember = "nombre";
                    CmbEstado.ValueMember = "id";
                    lector.Close();
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception ex2 = ex;
                MessageBox.Show("Error al cargar el ComboBox Estado: " + ex2.Message);
                ProjectData.ClearProjectError();
            }

            try
            {
                using (var Conexion = new SqlConnection(MdlVariables.StrCon))
                {
                    Conexion.Open();
                    string sqlAnticipo = "  SELECT codsii,desdocsii, ";
                    sqlAnticipo += " CONVERT(VARCHAR,codsii) + ' - ' + UPPER(Desdocsii) as descripcion";
                    sqlAnticipo += " FROM venDocumentosSii WHERE marcacyv = 1";
                    var cmd = new SqlCommand(sqlAnticipo, Conexion);
                    SqlDataReader lector = cmd.ExecuteReader();
                    var dt = new DataTable();
                    dt.Load(lector);
                    CmbTipoDocumentocyv.DataSource = dt;
                    CmbTipoDocumentocyv.DisplayMember = "descripcion";
                    CmbTipoDocumentocyv.ValueMember = "codsii";
                    lector.Close();
                }
            }
            catch (Exception ex2)
            {
                ProjectData.SetProjectError(ex2);
                Exception ex3 = ex2;
                MessageBox.Show("Error al cargar el ComboBox Mes C/V: " + ex3.Message);
                ProjectData.ClearProjectError();
            }
        }

        private void TxbNumeroSerie_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                e.Handled = true;
        }

        private void TxbID_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar) & Operators.CompareString(Conversions.ToString(e.KeyChar), "*", false) != 0)
            {
                if (!(e.KeyChar == '\b'))
                    e.Handled = true;
            }
        }

        private void TxbNombre_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }
        }

        private void TxbDescripcion_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                TxbOrdenCompra.Select();
            }

            if (TxbDescripcion.Text.Length >= 500 && !char.IsControl(e.KeyChar))
                e.Handled = true;
        }

        private void TxbCodigoInterno_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }
        }

        private void TxbGrupo_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                e.Handled = true;
        }

        private void TxbSubGrupo_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                e.Handled = true;
        }

        private void TxbOrdenCompra_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                e.Handled = true;
        }

        private void TxbCostoCompra_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar))
            {
                if (e.KeyChar == '\b')
                    e.Handled = false;
                else if (e.KeyChar == '.')
                {
                    if (TxbCostoCompra.Text.Contains("."))
                        e.Handled = true;
                    else
                    {
                        e.Handled = false;
                    }
                }
                else
                {
                    e.Handled = true;
                }
            }
        }

        private void TxbCodbus_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }
        }
        
        private void TxbValorResidual_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar))
            {
                if (e.KeyChar == '\b')
                    e.Handled = false;
                else if (e.KeyChar == '.')
                {
                    if (TxbValorResidual.Text.Contains("."))
                        e.Handled = true;
                    else
                    {
                        e.Handled = false;
                    }
                }
                else
                {
                    e.Handled = true;
                }
            }
        }

        private void TxbVidaUtil_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                TxbUbicacion.Select();
            }

            if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                e.Handled = true;
        }

        private void TxbUbicacion_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                e.Handled = true;
        }

        private void TxbDepartamento_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                e.Handled = true;
        }

        private void TxbReponsable_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                e.Handled = true;
        }

        private void TxbCuenta_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                e.Handled = true;
        }

        private void TxbRutcyv_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                e.Handled = true;
        }

        private void TxbDocumentocyv_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                e.Handled = true;
        }

        private void TxbCodBarra_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                e.Handled = true;
            if (TxbCodBarra.Text.Length >= 13 && !char.IsControl(e.KeyChar))
                e.Handled = true;
        }

        private void TxbUnineg_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                e.Handled = true;
        }

        private void TxbCantidad_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                e.Handled = true;
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            Nuevo();
        }

        private void BtnLimpiar_Click(object sender, EventArgs e)
        {
            Limpiar();
        }

        private void BtnGuardar_Click(object sender, EventArgs e)
        {
            if (Validar())
                Grabar();
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            Eliminar();
        }

        private void TxbCuenta_ButtonCustomClick(object sender, EventArgs e)
        {
            var ayuPlandeCuenta = new Contabilidad.ayuPlandeCuenta();
            parametrosCon.Leer();
            ayuPlandeCuenta.Tag = new string[4]
            {
                Conversions.ToString(parametrosCon.Periodo),
                Conversions.ToString(0),
                null,
                null
            };
            MdlVariables.retornoString = "";
            ayuPlandeCuenta.ShowDialog();
            if (Operators.CompareString(MdlVariables.retornoString, "", false) != 0)
            {
                TxbCuenta.Text = MdlVariables.retornoString;
                SendKeys.Send("{TAB}");
            }
        }

        private void TxbID_ButtonCustomClick(object sender, EventArgs e)
        {
            var ayuAfiBienes = new Contabilidad.ayuAfiBienes();
            MdlVariables.retornoInteger = 0L;
            ayuAfiBienes.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbID.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        private void TxbGrupo_ButtonCustomClick(object sender, EventArgs e)
        {
            var ayuAfiGrupos = new Contabilidad.ayuAfiGrupos();
            MdlVariables.retornoInteger = 0L;
            ayuAfiGrupos.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbGrupo.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }
        private void TxbSubGrupo_ButtonCustomClick(object sender, EventArgs e)
        {
            if (Operators.CompareString(TxbGrupo.Text, "", false) == 0)
            {
                MdlVariables.Alerta_Msgbox("Debes Inresar un Grupo", "Alerta");
                TxbGrupo.Select();
            }
            else
            {
                var ayuAfiSubGrupos = new Contabilidad.ayuAfiSubGrupos();
                MdlVariables.retornoInteger = 0L;
                ayuAfiSubGrupos.idGrupo = Conversions.ToInteger(TxbGrupo.Text);
                ayuAfiSubGrupos.ShowDialog();
                if (MdlVariables.retornoInteger != 0L)
                {
                    TxbSubGrupo.Text = MdlVariables.retornoInteger.ToString();
                    SendKeys.Send("{TAB}");
                }
            }
        }
        private void TxbCodbus_ButtonCustomClick(object sender, EventArgs e)
        {
            MdlVariables.codigobod = 1;
            MdlVariables.codigobus = "";
            global::Contabilidad.My.MyProject.Forms.AyuConsultaArticulos.Close();
            global::Contabilidad.My.MyProject.Forms.AyuConsultaArticulos.masivo = 1;
            global::Contabilidad.My.MyProject.Forms.AyuConsultaArticulos.frmorigen = this;
            global::Contabilidad.My.MyProject.Forms.AyuConsultaArticulos.lookup = true;
            global::Contabilidad.My.MyProject.Forms.AyuConsultaArticulos.ShowDialog();
            if (Operators.CompareString(MdlVariables.codigobus, "", false) != 0)
            {
                TxbCodbus.Text = MdlVariables.codigobus;
                SendKeys.Send("{TAB}");
            }
        }

        private void TxbUbicacion_ButtonCustomClick(object sender, EventArgs e)
        {
            var ayuAfiUbicaciones = new Contabilidad.ayuAfiUbicaciones();
            MdlVariables.retornoInteger = 0L;
            ayuAfiUbicaciones.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbUbicacion.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        private void TxbDepartamento_ButtonCustomClick(object sender, EventArgs e)
        {
            var ayuAfiDepartamentos = new Contabilidad.ayuAfiDepartamentos();
            MdlVariables.retornoInteger = 0L;
            ayuAfiDepartamentos.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbDepartamento.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        private void TxbReponsable_ButtonCustomClick(object sender, EventArgs e)
        {
            var ayuAfiResponsables = new Contabilidad.ayuAfiResponsables();
            MdlVariables.retornoInteger = 0L;
            ayuAfiResponsables.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbResponsable.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        private void TxbDocumentocyv_ButtonCustomClick(object sender, EventArgs e)
        {
            if (string.IsNullOrEmpty(TxbRutcyv.Text))
                MdlVariables.Alerta_Msgbox("Debe ingresar un Rut de Proveedor", "Alerta");
            else
            {
                MdlVariables.retornoInteger = 0L;
                var dictionary = new System.Collections.Generic.Dictionary<string, string>();
                dictionary["Tipo_Ingreso"] = Conversions.ToString(1);
                dictionary["Periodo"] = Conversions.ToString(0);
                dictionary["Mes"] = Conversions.ToString(0);
                dictionary["TipoDocto"] = Conversions.ToString(CmbTipoDocumentocyv.SelectedValue);
                dictionary["Desde"] = Conversions.ToString(2);
                dictionary["Tipo_Filtro"] = Conversions.ToString(4);
                global::Contabilidad.My.MyProject.Forms.ayuDocDoctos.Tag = dictionary;
                global::Contabilidad.My.MyProject.Forms.ayuDocDoctos.rutCte = TxbRutcyv.Text;
                global::Contabilidad.My.MyProject.Forms.ayuDocDoctos.ShowDialog();
                dictionary = (System.Collections.Generic.Dictionary<string, string>)global::Contabilidad.My.MyProject.Forms.ayuDocDoctos.Tag;
                if (MdlVariables.retornoInteger != 0L)
                {
                    TxbDocumentocyv.Text = dictionary["Numero_Docto"];
                    SendKeys.Send("{TAB}");
                }
            }
        }

        private void TxbUnineg_ButtonCustomClick(object sender, EventArgs e)
        {
            var ayuCentroCosto = new Contabilidad.ayuCentroCosto();
            MdlVariables.retornoInteger = 0L;
            ayuCentroCosto.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbUnineg.Text = MdlVariables.retornoInteger.ToString();
                TxbDescripcion.Select();
            }
        }

        private void BtnImprimirVale_Click(object sender, EventArgs e)
        {
            if (Operators.CompareString(TxbID.Text, "*", false) != 0 & Operators.CompareString(TxbID.Text, "", false) != 0)
            {
                if (Operators.CompareString(TxbCodBarra.Text, "", false) != 0)
                {
                    if (ImprimirValeBien())
                        Contabilidad.MdlVariables.Info_Msgbox(string.Format("Activo N° {0} impreso correctamente.", TxbID.Text), "Información");
                    else
                    {
                        Contabilidad.MdlVariables.Alerta_Msgbox("Error al imprimir Bien.", "Alerta");
                    }
                }
            }
            else
            {
                Contabilidad.MdlVariables.Alerta_Msgbox("Debe seleccionar un Activo", "Alerta");
            }
        }
    }
}
