/*
 * Provides the form's helper handlers: Enter-to-Tab navigation, export of the dgvdetalle listing
 * grid, RUT check-digit calculation, lookup of the ledger account, and editing of branches
 * (sucursales), dispatch addresses and contacts. Branch and dispatch edits all go through the
 * shared unCliente object, keyed by txtCodigoCte plus the branch or dispatch code. Each save or
 * delete first sets those keys and calls the matching Leer method, and only then copies the form
 * fields and calls the Grabar or Borrar method. The plan-de-cuentas help returns its pick through
 * MdlVariables.retornoString, so that value is cleared before the dialog opens.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    // Los eventos y metodos que las piezas de FrmCuentasCorrientes enlazan o llaman y que el
    // repositorio no trae: sucursales, direcciones de despacho, listados y validaciones.
    public partial class FrmCuentasCorrientes
    {
        #region Utiles
        /// <summary>
        /// Handles only Enter (char 13). The key is marked handled so the control does not process
        /// it too, and the queued Tab moves focus to the next control in tab order. Every other key
        /// passes through unchanged.
        /// </summary>
        private void SiguienteControl(KeyPressEventArgs e)
        {
            if (e.KeyChar == (char)13)
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// PreviewKeyDownEventArgs has no Handled flag, so this overload can only queue the Tab.
        /// The combo boxes use it alongside their KeyPress handler.
        /// </summary>
        private void SiguienteControl(PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
                SendKeys.Send("{TAB}");
        }

        /// <summary>Exporta la grilla de listado (dgvdetalle) con el nombre de archivo dado.</summary>
        private void GridAExcel(string archivo)
        {
            // The shared default FrmExportar instance receives the file name, title and grid
            // before ShowDialog, so these properties must be set first. The call is modal, so the
            // caller waits until the export window closes.
            My.MyProject.Forms.FrmExportar.archivo = archivo;
            My.MyProject.Forms.FrmExportar.Text = "Generando Archivo " + archivo + " ...";
            My.MyProject.Forms.FrmExportar.dgv = dgvdetalle;
            My.MyProject.Forms.FrmExportar.ShowDialog();
        }

        /// <summary>Las direcciones de despacho de todas las cuentas en la grilla de listado.</summary>
        private void Genera_Grid_Despachos()
        {
            try
            {
                // Loads every row of condirecciones for all accounts, ordered by account and then
                // code. On any error the message is shown and the grid keeps its previous source.
                using (SqlConnection cn = new SqlConnection(MdlVariables.StrCon))
                {
                    cn.Open();
                    DataSet ds = new DataSet();
                    new SqlDataAdapter("SELECT rutcte, coddes, dirdes, comdes, ciudes, regdes FROM condirecciones ORDER BY rutcte, coddes", cn).Fill(ds);
                    dgvdetalle.DataSource = ds.Tables[0];
                }
            }
            catch (Exception ex)
            {
                Interaction.MsgBox(ex.Message);
            }
        }

        /// <summary>Muestra las pestañas y opciones que corresponden al tipo de cuenta (1 cliente, 2 proveedor ...).</summary>
        private void actualiza_estado(string tipo)
        {
            // Compares exact, case-sensitive text. "1" shows TabItem2 and TabItem3, "2" shows only
            // TabItem2, and any other value, including empty, hides both.
            bool conSucursales = Operators.CompareString(tipo, "1", false) == 0 || Operators.CompareString(tipo, "2", false) == 0;
            TabItem2.Visible = conSucursales;
            TabItem3.Visible = Operators.CompareString(tipo, "1", false) == 0;
        }
        #endregion

        #region Listados
        /// <summary>
        /// Each listing passes its type code (1, 2, 3, 4 or 9) to Genera_Grid_Extendido, which uses
        /// it both as the stored-procedure argument and to pick the export file name.
        /// </summary>
        private void btnListadoClientes_Click(object sender, EventArgs e) { Genera_Grid_Extendido(1); }
        private void btnListadoProveedores_Click(object sender, EventArgs e) { Genera_Grid_Extendido(2); }
        private void btnListadoEmpleados_Click(object sender, EventArgs e) { Genera_Grid_Extendido(3); }
        private void btnListadoHonorarios_Click(object sender, EventArgs e) { Genera_Grid_Extendido(4); }
        private void btnListadoUniversales_Click(object sender, EventArgs e) { Genera_Grid_Extendido(9); }

        private void ButtonItem10_Click_2(object sender, EventArgs e)
        {
            // "Exportar a Excel": las opciones estan en sus subitems (btnListado*).
        }

        private void ButtonItem14_Click(object sender, EventArgs e)
        {
            // "Importar": importacion de cuentas desde archivo (Clientes.Importar_Clientes_*), aun sin formulario.
            MdlVariables.Info_Msgbox("La importación de cuentas corrientes aún no está disponible.", "Información");
        }

        private void BtnLimpiar_Click(object sender, EventArgs e)
        {
            // Clearing the form is the same action as starting a new account.
            btn_Nuevo_Click(sender, e);
        }
        #endregion

        #region Cuenta
        private void cmbTipoCuenta_SelectedIndexChanged(object sender, EventArgs e)
        {
            // While the combo is being bound, SelectedValue can still be the whole DataRowView,
            // before ValueMember takes effect. This check skips that case and null, so only a real
            // type code reaches actualiza_estado.
            if (cmbTipoCuenta.SelectedValue != null && !(cmbTipoCuenta.SelectedValue is DataRowView))
                actualiza_estado(Conversions.ToString(cmbTipoCuenta.SelectedValue));
        }

        private void chNacionalidad_CheckedChanged(object sender, EventArgs e)
        {
            // Pais bloqueado (Chile): el digito se calcula del RUT; sin marcar (extranjero) el numero legal no se
            // valida como RUT y se ingresa sin digito.
            txtDigcte.Enabled = !chNacionalidad.Checked;
            // Clears any digit computed earlier, so it does not stay behind once the field is
            // disabled.
            if (!chNacionalidad.Checked)
                txtDigcte.Text = "";
        }

        private void txtNumLegalCte_TextChanged(object sender, EventArgs e)
        {
            // Recomputes the digit on each keystroke. If IsNumeric rejects the text, the previous
            // digit stays in place.
            if (!MdlVariables.panama && chNacionalidad.Checked && Versioned.IsNumeric(txtNumLegalCte.Text))
                txtDigcte.Text = dv(txtNumLegalCte.Text);
        }

        private void txtNumLegalCte_Leave(object sender, EventArgs e)
        {
            // Copies the legal number into the code only while the code is empty, so an existing
            // code is never overwritten here.
            if (Operators.CompareString(txtNumLegalCte.Text.Trim(), "", false) != 0 && Operators.CompareString(txtCodigoCte.Text.Trim(), "", false) == 0)
                txtCodigoCte.Text = txtNumLegalCte.Text.Trim();
        }

        /// <summary>Digito verificador (modulo 11) del RUT.</summary>
        private string dv(string rut)
        {
            // Walks the digits from right to left with weights 2 to 7, restarting at 2, and skips
            // any non-digit. For "12345678" the weights are 2,3,4,5,6,7,2,3: 16+21+24+25+24+21+4+3
            // = 138. Because non-digits are skipped, "12.345.678" gives the same sum.
            int suma = 0, factor = 2;
            for (int i = rut.Length - 1; i >= 0; i--)
            {
                if (!char.IsDigit(rut[i]))
                    continue;
                suma += (rut[i] - '0') * factor;
                factor = factor == 7 ? 2 : factor + 1;
            }
            // 138 % 11 = 6, so resto = 5 and the result is "5". A remainder of 0 gives resto 11,
            // which becomes "0"; resto 10 becomes "K". An empty string also gives "0".
            int resto = 11 - suma % 11;
            return resto == 11 ? "0" : resto == 10 ? "K" : resto.ToString();
        }

        /// <summary>La ayuda del plan de cuentas del periodo deja la cuenta elegida y su descripcion.</summary>
        private void TxtCtaContable_ButtonCustomClick(object sender, EventArgs e)
        {
            // Cleared first, so an empty value after the dialog means nothing was picked and a
            // value left over from an earlier help call is not reused.
            MdlVariables.retornoString = "";
            // The help form receives the current period and 0 in the first two slots of its
            // five-slot Tag array.
            My.MyProject.Forms.ayuPlandeCuenta.Tag = new string[] { Conversions.ToString(ParametrosCon.Periodo), Conversions.ToString(0), null, null, null };
            My.MyProject.Forms.ayuPlandeCuenta.ShowDialog();
            // Disposing the default instance makes the next access through My.MyProject.Forms
            // create a fresh form.
            My.MyProject.Forms.ayuPlandeCuenta.Dispose();
            if (Operators.CompareString(MdlVariables.retornoString, "", false) == 0)
                return;
            TxtCtaContable.Text = MdlVariables.retornoString;
            unacuenta.Cuenta = TxtCtaContable.Text;
            unacuenta.Periodo = ParametrosCon.Periodo;
            // When Leer(4) finds nothing, the label shows the not-found text, but the typed
            // account stays in TxtCtaContable.
            LblDescCuenta.Text = unacuenta.Leer(4) ? unacuenta.Descripcion : "Cuenta No Existe";
        }

        private void LabelX26_Click(object sender, EventArgs e)
        {
            TxtCodsuc.Focus();
        }

        private void TabItem2_Click(object sender, EventArgs e)
        {
            // The branch tab loads the comunas only on its first click (see CargaComunaSuc).
            CargaComunaSuc();
        }

        private void TabItem3_Click(object sender, EventArgs e)
        {
            // The dispatch tab rebinds the comunas and reloads the account's addresses on every
            // click.
            CargaComunaDes();
            CargaDespachos();
        }
        #endregion

        #region Sucursales
        private void CargaComunaSuc()
        {
            // A non-null DataSource means the list is already loaded. Returning early avoids a new
            // query and keeps the current selection.
            if (CmbComsuc.DataSource != null)
                return;
            CmbComsuc.DataSource = ComunasTabla();
            CmbComsuc.DisplayMember = "Comuna";
            CmbComsuc.ValueMember = "Id";
        }

        /// <summary>
        /// The RIGHT OUTER JOIN keeps comunas that have no matching region, and COALESCE gives them
        /// an empty Region. On any error the failure is logged and an empty table is returned, so
        /// the combo binds to no rows instead of throwing.
        /// </summary>
        private DataTable ComunasTabla()
        {
            DataTable tabla = new DataTable();
            try
            {
                using (SqlConnection cn = new SqlConnection(MdlVariables.StrCon))
                {
                    cn.Open();
                    string sql = "SELECT Comuna.Id, UPPER(Comuna.Comuna) AS Comuna, COALESCE (UPPER(Region.Region), '') AS Region, Comuna.Id_region FROM Region RIGHT OUTER JOIN Comuna ON Region.Id = Comuna.Id_region ORDER BY Comuna";
                    new SqlDataAdapter(sql, cn).Fill(tabla);
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, "Comunas: " + ex.Message);
            }
            return tabla;
        }

        private void LimpiarSucursal()
        {
            // Value 0 is what the other branch handlers treat as "no branch code entered".
            TxtCodsuc.Value = 0;
            TxtNomsuc.Text = "";
            TxtDirsuc.Text = "";
            TxtFonsuc.Text = "";
            TxtFaxsuc.Text = "";
        }

        private void BtnSucursales_Click(object sender, EventArgs e)
        {
            // Como el boton de sucursales de la ficha: deja el RUT y los datos del cliente para FrmSucursalesCliente.
            ButtonX1_Click(sender, e);
        }

        private void btnNuevaSuc_Click(object sender, EventArgs e)
        {
            LimpiarSucursal();
            TxtCodsuc.Focus();
        }

        /// <summary>Lee la sucursal del codigo ingresado, o deja los campos en blanco si no existe.</summary>
        private void TxtCodsuc_Leave(object sender, EventArgs e)
        {
            // A branch is keyed by account plus branch code, so nothing is read while either one
            // is missing.
            if (TxtCodsuc.Value == 0 || Operators.CompareString(txtCodigoCte.Text, "", false) == 0)
                return;
            // Binds the comuna list before SelectedValue is set, so the stored comuna can be
            // selected.
            CargaComunaSuc();
            unCliente.rutcte = txtCodigoCte.Text;
            unCliente.codsuc = Conversions.ToString(TxtCodsuc.Value);
            if (unCliente.LeerSucursal())
            {
                TxtNomsuc.Text = unCliente.nomsuc;
                TxtDirsuc.Text = unCliente.dirsuc;
                TxtFonsuc.Text = unCliente.fonsuc;
                TxtFaxsuc.Text = unCliente.faxsuc;
                // ValueMember is the integer Id, so the stored comuna is selected only when it is
                // numeric.
                if (Versioned.IsNumeric(unCliente.comsuc))
                    CmbComsuc.SelectedValue = Conversions.ToInteger(unCliente.comsuc);
            }
            else
            {
                // When the branch is not found, the typed code is kept and the other fields are
                // cleared, ready for a new branch with that code.
                int codigo = TxtCodsuc.Value;
                LimpiarSucursal();
                TxtCodsuc.Value = codigo;
            }
        }

        private void btnGuardaSuc_Click(object sender, EventArgs e)
        {
            if (TxtCodsuc.Value == 0 || Operators.CompareString(TxtNomsuc.Text.Trim(), "", false) == 0)
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar código y nombre de la sucursal", "Alerta");
                return;
            }
            unCliente.rutcte = txtCodigoCte.Text;
            unCliente.codsuc = Conversions.ToString(TxtCodsuc.Value);
            // Reads the branch so unCliente holds its stored values before the fields are
            // overwritten. The result is ignored, so a missing branch still goes on to
            // GrabarSucursal.
            unCliente.LeerSucursal();
            unCliente.nomsuc = TxtNomsuc.Text;
            unCliente.dirsuc = TxtDirsuc.Text;
            unCliente.dirdes = TxtDirsuc.Text;
            unCliente.fonsuc = TxtFonsuc.Text;
            unCliente.faxsuc = TxtFaxsuc.Text;
            // With no comuna selected, the value sent is "0".
            unCliente.comsuc = Conversions.ToString(CmbComsuc.SelectedValue ?? 0);
            if (unCliente.GrabarSucursal())
                MdlVariables.Info_Msgbox("Sucursal Grabada", "Información");
        }

        private void btnEliminaSuc_Click(object sender, EventArgs e)
        {
            if (TxtCodsuc.Value == 0)
                return;
            // The helper's return value is compared with DialogResult.Yes as an int. Any other
            // answer leaves the branch untouched.
            if (MdlVariables.PreguntaSimple_Msgbox("¿Desea eliminar la sucursal?", "Confirmación") != (int)DialogResult.Yes)
                return;
            unCliente.rutcte = txtCodigoCte.Text;
            unCliente.codsuc = Conversions.ToString(TxtCodsuc.Value);
            // Short-circuits: BorrarSucursal runs only if the read succeeded, and the fields are
            // cleared only when both calls succeed.
            if (unCliente.LeerSucursal() && unCliente.BorrarSucursal())
                LimpiarSucursal();
        }

        private void CmbComsuc_SelectedValueChanged(object sender, EventArgs e)
        {
            // Keeps the region Id of the chosen comuna on unCliente for the next branch save.
            // Items that are not data rows are ignored.
            if (CmbComsuc.SelectedItem is DataRowView fila)
                unCliente.regsuc = Conversions.ToString(fila["Id_region"]);
        }

        private void TxtCodsuc_KeyPress(object sender, KeyPressEventArgs e) { SiguienteControl(e); }
        private void TxtNomsuc_KeyPress(object sender, KeyPressEventArgs e) { SiguienteControl(e); }
        private void TxtFaxsuc_KeyPress(object sender, KeyPressEventArgs e) { SiguienteControl(e); }
        private void CmbCorregimiento_KeyPress(object sender, KeyPressEventArgs e) { SiguienteControl(e); }
        private void CmbCorregimiento_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e) { SiguienteControl(e); }
        #endregion

        #region Despachos
        private void CargaComunaDes()
        {
            CmbComDespacho.DataSource = ComunasTabla();
            CmbComDespacho.DisplayMember = "Comuna";
            CmbComDespacho.ValueMember = "Id";
        }

        /// <summary>Direcciones de despacho de la cuenta en DGVDespachos.</summary>
        private void CargaDespachos()
        {
            // Cleared first, so a non-numeric code or a failed query leaves the grid empty instead
            // of showing the previous account's addresses.
            DGVDespachos.DataSource = null;
            if (!Versioned.IsNumeric(txtCodigoCte.Text))
                return;
            try
            {
                using (SqlConnection cn = new SqlConnection(MdlVariables.StrCon))
                {
                    cn.Open();
                    SqlDataAdapter da = new SqlDataAdapter("SELECT coddes, dirdes, comdes, ciudes, regdes FROM condirecciones WHERE rutcte = @rut ORDER BY coddes", cn);
                    // The IsNumeric guard above ensures the conversion to double succeeds.
                    da.SelectCommand.Parameters.AddWithValue("@rut", Conversions.ToDouble(txtCodigoCte.Text));
                    DataTable tabla = new DataTable();
                    da.Fill(tabla);
                    DGVDespachos.DataSource = tabla;
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, "Despachos: " + ex.Message);
            }
        }

        /// <summary>
        /// true opens the fields for a new entry. false locks editing after a save or delete, until
        /// a row is picked from the grid.
        /// </summary>
        private void LimpiarDespacho(bool habilitar)
        {
            TxtCodDespacho.Text = "";
            TxtDirDespacho.Text = "";
            TxtCiudadDespacho.Text = "";
            TxtRegionDespacho.Text = "";
            TxtDirDespacho.Enabled = habilitar;
            CmbComDespacho.Enabled = habilitar;
            btnGuardaDirDesp.Enabled = habilitar;
        }

        private void btnNuevaDirDesp_Click(object sender, EventArgs e)
        {
            LimpiarDespacho(true);
            // A new address has no code yet, so there is nothing to delete.
            btnEliminaDirDesp.Enabled = false;
            TxtDirDespacho.Focus();
        }

        private void btnGuardaDirDesp_Click(object sender, EventArgs e)
        {
            if (Operators.CompareString(TxtDirDespacho.Text.Trim(), "", false) == 0)
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar la dirección", "Alerta");
                return;
            }
            unCliente.rutcte = txtCodigoCte.Text;
            unCliente.coddes = TxtCodDespacho.Text;
            // Sin codigo (direccion nueva) LeerDespacho no la encuentra y GrabarDespacho inserta.
            unCliente.LeerDespacho();
            // The comuna is stored as its display text, not its Id, which matches how
            // DGVDespachos_CellEnter puts comdes back into the combo's Text.
            unCliente.dirdes = TxtDirDespacho.Text;
            unCliente.comdes = CmbComDespacho.Text;
            unCliente.ciudes = TxtCiudadDespacho.Text;
            unCliente.regdes = TxtRegionDespacho.Text;
            // The grid is refreshed and the fields locked only when GrabarDespacho reports
            // success.
            if (unCliente.GrabarDespacho())
            {
                CargaDespachos();
                LimpiarDespacho(false);
            }
        }

        private void btnEliminaDirDesp_Click(object sender, EventArgs e)
        {
            if (Operators.CompareString(TxtCodDespacho.Text, "", false) == 0)
                return;
            if (MdlVariables.PreguntaSimple_Msgbox("¿Desea eliminar la dirección de despacho?", "Confirmación") != (int)DialogResult.Yes)
                return;
            unCliente.rutcte = txtCodigoCte.Text;
            unCliente.coddes = TxtCodDespacho.Text;
            // Deletes only an address that reads back. The grid and fields are reset only when
            // both calls succeed.
            if (unCliente.LeerDespacho() && unCliente.BorrarDespacho())
            {
                CargaDespachos();
                LimpiarDespacho(false);
                btnEliminaDirDesp.Enabled = false;
            }
        }

        /// <summary>Lleva la fila elegida de la grilla a los campos de la direccion.</summary>
        private void DGVDespachos_CellEnter(object sender, DataGridViewCellEventArgs e)
        {
            // A RowIndex of -1 is the header row. Both checks stop an out-of-range row access.
            if (e.RowIndex < 0 || DGVDespachos.Rows.Count == 0)
                return;
            DataGridViewRow fila = DGVDespachos.Rows[e.RowIndex];
            TxtCodDespacho.Text = Conversions.ToString(fila.Cells["coddes"].Value);
            TxtDirDespacho.Text = Conversions.ToString(fila.Cells["dirdes"].Value);
            CmbComDespacho.Text = Conversions.ToString(fila.Cells["comdes"].Value);
            TxtCiudadDespacho.Text = Conversions.ToString(fila.Cells["ciudes"].Value);
            TxtRegionDespacho.Text = Conversions.ToString(fila.Cells["regdes"].Value);
            TxtDirDespacho.Enabled = true;
            CmbComDespacho.Enabled = true;
            btnGuardaDirDesp.Enabled = true;
            btnEliminaDirDesp.Enabled = true;
        }

        private void DGVDespachos_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            // A click on cell content loads the row the same way as entering the cell.
            DGVDespachos_CellEnter(sender, e);
        }

        private void CmbComDespacho_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Fills the region from the Region column of the chosen comuna row.
            if (CmbComDespacho.SelectedItem is DataRowView fila)
                TxtRegionDespacho.Text = Conversions.ToString(fila["Region"]);
        }

        private void CmbComDespacho_KeyPress(object sender, KeyPressEventArgs e) { SiguienteControl(e); }
        private void CmbComDespacho_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e) { SiguienteControl(e); }
        private void TxtCodDespacho_KeyPress(object sender, KeyPressEventArgs e) { SiguienteControl(e); }
        private void TxtDirDespacho_KeyPress(object sender, KeyPressEventArgs e) { SiguienteControl(e); }
        private void TxtRegionDespacho_KeyPress(object sender, KeyPressEventArgs e) { SiguienteControl(e); }
        #endregion

        #region Contactos y listado
        /// <summary>Graba el contacto de la fila editada (columnas con los nombres de ClsContactos).</summary>
        private void dgvContactos_CellEndEdit(object sender, DataGridViewCellEventArgs e)
        {
            // Skips the header row and any grid that has no codcon column.
            if (e.RowIndex < 0 || !dgvContactos.Columns.Contains("codcon"))
                return;
            DataGridViewRow fila = dgvContactos.Rows[e.RowIndex];
            unContacto.rutcte = txtCodigoCte.Text;
            // Empty keys get defaults: branch 1, and row index plus one for the contact, so row 0
            // becomes contact "1".
            unContacto.codsuc = Conversions.ToString(fila.Cells["codsuc"].Value ?? 1);
            unContacto.codcon = Conversions.ToString(fila.Cells["codcon"].Value ?? e.RowIndex + 1);
            // Loads any stored contact first. The result is ignored, so Grabar runs either way.
            unContacto.Leer(0);
            unContacto.nomcon = Conversions.ToString(fila.Cells["nomcon"].Value);
            unContacto.carcon = Conversions.ToString(fila.Cells["carcon"].Value);
            unContacto.emacon = Conversions.ToString(fila.Cells["emacon"].Value);
            unContacto.foncon1 = Conversions.ToString(fila.Cells["foncon1"].Value);
            unContacto.Grabar();
        }

        private void dgvContactos_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                // SuppressKeyPress stops the grid from handling Enter itself (moving down a row),
                // and the queued Tab moves to the next cell instead.
                e.SuppressKeyPress = true;
                SendKeys.Send("{TAB}");
            }
        }

        /// <summary>Los textos que se editan en la grilla de listado van en mayusculas.</summary>
        private void dgvDetalle_EditingControlShowing(object sender, DataGridViewEditingControlShowingEventArgs e)
        {
            // Only text editing controls are forced to upper case. Other column editors, such as
            // combos or checkboxes, are left unchanged.
            if (e.Control is TextBox texto)
                texto.CharacterCasing = CharacterCasing.Upper;
        }
        #endregion
    }
}
