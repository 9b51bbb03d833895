/*
 * Handles the fixed-asset entry fields when the user leaves them or presses F4, and handles the
 * write-off button. Each Leave handler checks a typed code against the database through a lookup
 * object built with MdlVariables.StrCon. On a hit it fills the matching description fields and
 * moves focus on; on a miss it alerts and returns focus to the field. Each F4 handler clears a
 * shared return slot in MdlVariables (retornoInteger, retornoString, codigobus or codigocte),
 * opens a picker modally, and copies any value left in that slot into the field. Because these
 * slots are shared statics, a handler must clear its slot before ShowDialog, or a value left by an
 * earlier picker would look like a new selection.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public partial class FrmAfiIngresoActivo : DevComponents.DotNetBar.Office2007RibbonForm
    {
        /// <summary>
        /// Checks the document number against a document header of ingreso type 1, using the type
        /// chosen in CmbTipoDocumentocyv. On a hit it copies the header's issue date, due date and
        /// total into the fields; on a miss it alerts and keeps focus here. Exceptions, such as
        /// non-numeric text failing Conversions.ToInteger, are caught and shown as an alert.
        /// </summary>
        private void TxbDocumentocyv_Leave(object sender, EventArgs e)
        {
            try
            {
                // Operators.CompareString treats null the same as "", so a null or empty box skips
                // the check and the user can leave without a document.
                if (!Operators.CompareString(TxbDocumentocyv.Text, "", false).Equals(0))
                {
                    ClscyvEncabezado clscyvEncabezado = new ClscyvEncabezado(MdlVariables.StrCon);
                    clscyvEncabezado.num_documento = Conversions.ToInteger(TxbDocumentocyv.Text);
                    clscyvEncabezado.tipo_documento = Conversions.ToInteger(CmbTipoDocumentocyv.SelectedValue);
                    // Consulta uses the same ingreso type when it reloads a saved document, so
                    // both paths read the same kind of header.
                    clscyvEncabezado.tipo_ingreso = 1;
                    if (!clscyvEncabezado.LeerDocumento())
                    {
                        MdlVariables.Alerta_Msgbox("Coreelatico C/V no Existe", "Alerta");
                        TxbDocumentocyv.Focus();
                    }
                    else
                    {
                        DtpFechaDeccyv.Value = clscyvEncabezado.Fecha_ing;
                        DtpFechaVencimientocyv.Value = clscyvEncabezado.Fecha_vto;
                        // N2 gives two decimals with group separators for the current culture; for
                        // example, 1234.5 becomes "1,234.50" under a culture that groups with
                        // commas.
                        TxbMontocyv.Text = clscyvEncabezado.Monto_total.ToString("N2");
                        TxbNombre.Select();
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Correlativo C/V: " + ex.Message, "Error al leer Correlativo");
                ProjectData.ClearProjectError();
            }
        }
        /// <summary>
        /// Rewrites the purchase cost with two decimals. Any text that fails decimal.TryParse under
        /// the current culture, including an empty box, becomes "0.00", so the field never keeps
        /// unparseable text.
        /// </summary>
        private void TxbCostoCompra_Leave(object sender, EventArgs e)
        {
            decimal num;
            if (decimal.TryParse(TxbCostoCompra.Text, out num))
                TxbCostoCompra.Text = num.ToString("N2");
            else
            {
                TxbCostoCompra.Text = "0.00";
            }
        }

        /// <summary>
        /// Applies the same rule as the purchase cost to the residual value: "250" becomes "250.00"
        /// and "abc" becomes "0.00".
        /// </summary>
        private void TxbValorResidual_Leave(object sender, EventArgs e)
        {
            decimal num;
            if (decimal.TryParse(TxbValorResidual.Text, out num))
                TxbValorResidual.Text = num.ToString("N2");
            else
            {
                TxbValorResidual.Text = "0.00";
            }
        }
        /// <summary>
        /// Looks up the typed business-unit code. A hit shows the unit's name and moves to
        /// TxbDescripcion; a miss alerts and returns focus to this box.
        /// </summary>
        private void TxbUnineg_Leave(object sender, EventArgs e)
        {
            try
            {
                if (!Operators.CompareString(TxbUnineg.Text, "", false).Equals(0))
                {
                    UniNeg uniNeg = new UniNeg(MdlVariables.StrCon);
                    // Converting to an integer and back drops formatting such as leading zeros, so
                    // "007" is looked up as "7". Non-numeric text throws here and is handled by
                    // the catch block.
                    uniNeg.codcen = Conversions.ToString(Conversions.ToInteger(TxbUnineg.Text));
                    if (!uniNeg.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Unidad de Negocios no Existe", "Alerta");
                        TxbUnineg.Focus();
                    }
                    else
                    {
                        TxbUninegDesc.Text = uniNeg.nomcen;
                        TxbDescripcion.Focus();
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Unidad de Negocios: " + ex.Message, "Error al leer Unidad de Negocios");
                ProjectData.ClearProjectError();
            }
        }
        /// <summary>
        /// Reads the supplier by the RUT exactly as typed. A hit fills the check digit and the
        /// name, both trimmed, and moves to the document type combo; an empty box does nothing.
        /// </summary>
        private void TxbRutcyv_Leave(object sender, EventArgs e)
        {
            try
            {
                Clientes clientes = new Clientes(MdlVariables.StrCon);
                if (!string.IsNullOrEmpty(TxbRutcyv.Text))
                {
                    clientes.rutcte = TxbRutcyv.Text;
                    if (clientes.Leer())
                    {
                        TxbDvcyv.Text = clientes.digcte.Trim();
                        TxbRutcyvDesc.Text = clientes.nomcte.Trim();
                        CmbTipoDocumentocyv.Focus();
                    }
                    else
                    {
                        MdlVariables.Alerta_Msgbox("El Proveedor no Existe", "Alerta");
                        TxbRutcyv.Focus();
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Proveedor: " + ex.Message, "Error al leer Proveedor");
                ProjectData.ClearProjectError();
            }
        }
        /// <summary>
        /// F4 in the asset ID box opens the asset picker; every other key returns at once.
        /// </summary>
        private void TxbID_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.F4)
                return;
            var ayuAfiBienes = new ayuAfiBienes();
            // 0 means nothing was chosen. A picker closed without a choice leaves 0 and nothing
            // changes; any other number is taken as the chosen asset ID.
            MdlVariables.retornoInteger = 0L;
            ayuAfiBienes.ShowDialog();
            if (!MdlVariables.retornoInteger.Equals(0L))
            {
                TxbID.Text = MdlVariables.retornoInteger.ToString();
                // The simulated Tab moves focus to the next control in tab order, just as if the
                // user had tabbed out of the field.
                SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// Uses the same reset, show and check pattern as the asset ID, here for the asset group.
        /// </summary>
        private void TxbGrupo_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.F4)
                return;
            var ayuAfiGrupos = new ayuAfiGrupos();
            MdlVariables.retornoInteger = 0L;
            ayuAfiGrupos.ShowDialog();
            if (!MdlVariables.retornoInteger.Equals(0L))
            {
                TxbGrupo.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }
        /// <summary>
        /// The subgroup picker is filtered by group, so a group is needed first; with no group the
        /// user is sent back to TxbGrupo and no picker opens.
        /// </summary>
        private void TxbSubGrupo_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.F4)
                return;
            if (string.IsNullOrEmpty(TxbGrupo.Text))
            {
                MdlVariables.Alerta_Msgbox("Debes Inresar un Grupo", "Alerta");
                TxbGrupo.Select();
            }
            else
            {
                var ayuAfiSubGrupos = new ayuAfiSubGrupos();
                MdlVariables.retornoInteger = 0L;
                // The group text becomes the picker's integer filter before the dialog opens.
                ayuAfiSubGrupos.idGrupo = Conversions.ToInteger(TxbGrupo.Text);
                ayuAfiSubGrupos.ShowDialog();
                if (!MdlVariables.retornoInteger.Equals(0L))
                {
                    TxbSubGrupo.Text = Conversions.ToString(MdlVariables.retornoInteger);
                    SendKeys.Send("{TAB}");
                }
            }
        }

        /// <summary>
        /// Business-unit picker. Unlike the other pickers, it selects TxbDescripcion directly
        /// instead of sending Tab.
        /// </summary>
        private void TxbUnineg_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.F4)
                return;
            var ayuCentroCosto = new ayuCentroCosto();
            MdlVariables.retornoInteger = 0L;
            ayuCentroCosto.ShowDialog();
            if (!MdlVariables.retornoInteger.Equals(0L))
            {
                TxbUnineg.Text = MdlVariables.retornoInteger.ToString();
                TxbDescripcion.Select();
            }
        }
        /// <summary>
        /// Article picker. It reuses the shared default form instance instead of creating a new
        /// one, so its state is set by hand before every use.
        /// </summary>
        private void TxbCodbus_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.F4)
                return;
            // Sets warehouse 1 and an empty search code before the picker opens. codigobus is also
            // the return slot, so "" afterwards means nothing was picked.
            MdlVariables.codigobod = 1;
            MdlVariables.codigobus = "";
            // Closes the default instance first so it is not already open before its flags are set
            // and it is shown modally again.
            My.MyProject.Forms.AyuConsultaArticulos.Close();
            My.MyProject.Forms.AyuConsultaArticulos.masivo = 1;
            My.MyProject.Forms.AyuConsultaArticulos.frmorigen = this;
            My.MyProject.Forms.AyuConsultaArticulos.lookup = true;
            My.MyProject.Forms.AyuConsultaArticulos.ShowDialog();
            if (!Operators.CompareString(MdlVariables.codigobus, "", false).Equals(0))
            {
                TxbCodbus.Text = Conversions.ToString(MdlVariables.codigobus);
                SendKeys.Send("{TAB}");
            }
        }
        /// <summary>
        /// Location picker, using the same reset, show and check pattern on retornoInteger.
        /// </summary>
        private void TxbUbicacion_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.F4)
                return;
            var ayuAfiUbicaciones = new ayuAfiUbicaciones();
            MdlVariables.retornoInteger = 0L;
            ayuAfiUbicaciones.ShowDialog();
            if (!MdlVariables.retornoInteger.Equals(0L))
            {
                TxbUbicacion.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }
        /// <summary>
        /// Responsible-person picker; the chosen code goes into TxbResponsable.
        /// </summary>
        private void TxbReponsable_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.F4)
                return;
            var ayuAfiResponsables = new ayuAfiResponsables();
            MdlVariables.retornoInteger = 0L;
            ayuAfiResponsables.ShowDialog();
            if (!MdlVariables.retornoInteger.Equals(0L))
            {
                TxbResponsable.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// Account picker. parametrosCon is read again first so the picker gets the current
        /// accounting period.
        /// </summary>
        private void TxbCuenta_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.F4)
                return;
            var ayuPlandeCuenta = new ayuPlandeCuenta();
            parametrosCon.Leer();
            // The picker receives a four-slot string array through Tag. Only slot 0 (the period)
            // and slot 1 ("0") are filled; the last two stay null.
            string[] parametros = new string[4];
            parametros[0] = Conversions.ToString(parametrosCon.Periodo);
            parametros[1] = Conversions.ToString(0);
            ayuPlandeCuenta.Tag = parametros;
            // Account codes are strings, so this picker uses the string return slot, and ""
            // afterwards means no account was picked.
            MdlVariables.retornoString = "";
            ayuPlandeCuenta.ShowDialog();
            if (!Operators.CompareString(MdlVariables.retornoString, "", false).Equals(0))
            {
                TxbCuenta.Text = MdlVariables.retornoString;
                SendKeys.Send("{TAB}");
            }
        }
        /// <summary>
        /// Opens the client/supplier search in name-search mode and reads its Codigo directly from
        /// the dialog after it closes.
        /// </summary>
        private void TxbRutcyv_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.F4)
                return;
            MdlVariables.codigocte = null;
            var ayuClientes = new PrixusAyudantes.AyuClientes(MdlVariables.StrCon, lblnombrefantasia.Text, PrixusAyudantes.AyuClientes.enumTipoBusqueda.Nombre, "", (Action)null);
            ayuClientes.ShowDialog();
            MdlVariables.codigocte = ayuClientes.Codigo;
            // DoEvents processes pending window messages from the closed dialog before focus
            // moves.
            Application.DoEvents();
            // Comparing with null through CompareString also matches "", so a null or empty Codigo
            // both count as no selection.
            if (!Operators.CompareString(MdlVariables.codigocte, null, false).Equals(0))
            {
                TxbRutcyv.Text = MdlVariables.codigocte;
                // Focus passes through the RUT box and ends on the document type combo.
                TxbRutcyv.Focus();
                CmbTipoDocumentocyv.Focus();
            }
        }
        /// <summary>
        /// F4 on the document number opens a document picker limited to this supplier's documents,
        /// so a supplier RUT must be entered first.
        /// </summary>
        private void TxbDocumentocyv_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.F4)
                return;
            if (string.IsNullOrEmpty(TxbRutcyv.Text.ToString()))
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar un Rut de Proveedor", "Alerta");
                TxbRutcyv.Focus();
            }
            else
            {
                // Filters go to the picker as string pairs in its Tag. A new dictionary each time
                // means Add never meets a key already present.
                var diccionario = new Dictionary<string, string>();
                MdlVariables.retornoInteger = 0;
                diccionario.Add("Tipo_Ingreso", Conversions.ToString(1));
                diccionario.Add("Periodo", Conversions.ToString(0));
                diccionario.Add("Mes", Conversions.ToString(0));
                diccionario.Add("TipoDocto", Conversions.ToString(CmbTipoDocumentocyv.SelectedValue));
                diccionario.Add("Desde", Conversions.ToString(2));
                diccionario.Add("Tipo_Filtro", Conversions.ToString(4));
                My.MyProject.Forms.ayuDocDoctos.Tag = diccionario;
                My.MyProject.Forms.ayuDocDoctos.rutCte = TxbRutcyv.Text;
                My.MyProject.Forms.ayuDocDoctos.ShowDialog();
                // The picker returns its result through Tag, so Tag is read back as a dictionary
                // after the dialog closes.
                diccionario = (Dictionary<string, string>)My.MyProject.Forms.ayuDocDoctos.Tag;
                // retornoInteger was set to 0 before the dialog. A non-zero value means a document
                // was chosen, and its number is read from the "Numero_Docto" entry.
                if (MdlVariables.retornoInteger != 0)
                {
                    TxbDocumentocyv.Text = diccionario["Numero_Docto"];
                    SendKeys.Send("{TAB}");
                }
            }
        }
        /// <summary>
        /// Department picker, using the same pattern and turning the returned integer into text
        /// with Conversions.ToString.
        /// </summary>
        private void TxbDepartamento_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.F4)
                return;
            var ayuAfiDepartamentos = new ayuAfiDepartamentos();
            MdlVariables.retornoInteger = 0L;
            ayuAfiDepartamentos.ShowDialog();
            if (!MdlVariables.retornoInteger.Equals(0L))
            {
                TxbDepartamento.Text = Conversions.ToString(MdlVariables.retornoInteger);
                SendKeys.Send("{TAB}");
            }
        }
        /// <summary>
        /// Opens the movements form in write-off mode for the loaded asset, then calls Consulta to
        /// reload it. If the asset is now written off, the reload updates the status label and
        /// disables the buttons.
        /// </summary>
        private void BtnDarBaja_Click_1(object sender, EventArgs e)
        {
            // "*" marks a new unsaved asset and "" an empty box; neither can be written off. The
            // single & evaluates both string checks, and && skips the conversion when either
            // fails, so "*" never reaches Conversions.ToInteger.
            if ((Operators.CompareString(TxbID.Text, "*", false) != 0 & Operators.CompareString(TxbID.Text, "", false) != 0) && Conversions.ToInteger(TxbID.Text) > 0)
            {
                var frmAfiMovimientos = new FrmAfiMovimientos();
                frmAfiMovimientos.movimientoBajar = true;
                frmAfiMovimientos.idActivo = Conversions.ToInteger(TxbID.Text);
                frmAfiMovimientos.ShowDialog();
                Consulta();
            }
            else
            {
                MdlVariables.Alerta_Msgbox("Debe seleccionar un Activo", "Alerta");
            }
        }
    }
}
