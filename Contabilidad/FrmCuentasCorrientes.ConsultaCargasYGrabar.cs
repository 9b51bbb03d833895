/*
 * Loads, validates, saves and deletes a customer or supplier current-account record, and fills the
 * location and country combos. The field pais decides which box holds the lookup key: the legal
 * number outside Panama, the internal code in Panama. Consulta and Grabar swap how codcte and
 * rutcte are shown and stored to match. EliminaPrincipal and several layout choices test
 * MdlVariables.panama instead. Consulta copies a found record into the controls and locks its key
 * fields. Grabar reads first to tell a new record from an existing one, and for a new record it
 * also creates branch 1 "CASA MATRIZ", its contact 1 and a dispatch address.
 */
namespace Contabilidad
{
    using System;
    using DevComponents.DotNetBar;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System.Data;
    using System.Data.SqlClient;
    using System.Drawing;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;

    public partial class FrmCuentasCorrientes : Office2007RibbonForm
    {
        // Métodos
        private void Consulta()
        {
            // Any exception during the lookup or while filling the controls is shown as an alert,
            // and the form stays as far as it was filled.
            try
            {
                // A non-blank legal number means look up an existing record; a blank one switches
                // the form to new-record mode in the else branch.
                if (Operators.CompareString(this.txtNumLegalCte.Text.Trim(), "", false) != 0)
                {
                    if (!pais.Contains("Panama"))
                    {
                        unCliente.rutcte = this.txtNumLegalCte.Text;
                    }
                    else if (Operators.CompareString(this.txtCodigoCte.Text, "", false) != 0)
                    {
                        unCliente.rutcte = this.txtCodigoCte.Text;
                    }
                    else
                    {
                        return;
                    }

                    // Leer fills unCliente from the key just set; if no record is found, the
                    // controls keep what was typed.
                    if (unCliente.Leer())
                    {
                        this.chxExento.Checked = unCliente.Exento;
                        this.txtCodigoCte.Text = unCliente.codcte;
                        this.txtCodigoCte.Enabled = false;
                        this.txtNomcte.Text = unCliente.nomcte;
                        this.txtNomFantasia.Text = unCliente.fantasia;
                        this.txtComent.Text = unCliente.coment;
                        // In Panama the stored values are shown crosswise: rutcte goes to the code
                        // box and codcte to the legal-number box, mirroring how Grabar stores
                        // them. IIf maps a blank stored value to null, which leaves the box empty.
                        if (pais.Contains("Panama"))
                        {
                            this.txtDigcte.Text = unCliente.digcte;
                            this.txtCodigoCte.Text = Conversions.ToString(RuntimeHelpers.GetObjectValue(Interaction.IIf(Operators.CompareString(unCliente.rutcte.Trim(), "", false) == 0,
                                    null, unCliente.rutcte)));
                            this.txtNumLegalCte.Text = unCliente.codcte;
                        }
                        else
                        {
                            // Outside Panama a blank check digit or legal number is likewise shown
                            // as an empty box.
                            this.txtDigcte.Text = Conversions.ToString(RuntimeHelpers.GetObjectValue(Interaction.IIf(Operators.CompareString(unCliente.digcte.Trim(), "", false) == 0,
                                    null, unCliente.digcte)));
                            this.txtNumLegalCte.Text = Conversions.ToString(RuntimeHelpers.GetObjectValue(Interaction.IIf(Operators.CompareString(unCliente.rutcte.Trim(), "", false) == 0,
                                    null, unCliente.rutcte)));
                        }
                        this.txtDircte.Text = unCliente.dircte;
                        this.TxtGircte.Text = unCliente.gircte;
                        this.txtEmacte.Text = unCliente.emacte;
                        this.txtFoncte1.Text = unCliente.foncte1;
                        this.txtFoncte2.Text = unCliente.foncte2;
                        this.txtFaxcte1.Text = unCliente.faxcte1;
                        MdlVariables.codigocte = unCliente.rutcte;
                        this.txtNumLegalCte.Focus();
                        this.CmbCodcen.SelectedValue = unCliente.codcen;
                        // This branch tests MdlVariables.panama rather than the pais field used
                        // above.
                        if (MdlVariables.panama)
                        {
                            // A comuna of 0 is not selected, so the combo keeps its current
                            // selection.
                            if (unCliente.comcte != 0)
                                this.CmbComcte.SelectedValue = unCliente.comcte;

                            // The record stores the corregimiento by name while the combo is keyed
                            // by code, so ObtenerComuna translates it. The step is skipped while
                            // the combo has no items.
                            if (this.CmbCorregimiento.Items.Count > 0)
                                this.CmbCorregimiento.SelectedValue = this.ObtenerComuna(unCliente.ciudad);
                        }
                        else
                        {
                            if (unCliente.comcte != 0)
                                this.CmbComcte.SelectedValue = unCliente.comcte;

                            this.TxtCiudad.Text = unCliente.ciudad;
                        }
                        this.ButtonX1.Enabled = true;
                        this.ButtonX2.Enabled = true;
                        this.TxtPlapag.Value = Conversions.ToDecimal(unCliente.plapag);
                        this.TxtPlapagProv.Value = Conversions.ToDecimal(unCliente.plapagProv);
                        // Only a stored 1 checks the box; any other value leaves it unchecked.
                        this.chkNoAprobacion.Checked = Conversions.ToBoolean(RuntimeHelpers.GetObjectValue(
                            Interaction.IIf(unCliente.norequiereaprobacion == 1, true, false)));
                        this.cmbTipoCuenta.SelectedValue = Conversions.ToInteger(unCliente.tipo);
                        this.cmbResponsablePostVenta.SelectedValue = unCliente.responsablepostventa;
                        this.TxtCtaContable.Text = unCliente.ctacontable;
                        unacuenta.Cuenta = this.TxtCtaContable.Text;
                        unacuenta.Periodo = ParametrosCon.Periodo;
                        // Blank and "0" both mean no ledger account, so no lookup is made and the
                        // description label keeps its current text.
                        if ((Operators.CompareString(this.TxtCtaContable.Text.Trim(), "", false) != 0) && (Operators.CompareString(this.TxtCtaContable.Text.Trim(), "0", false) != 0))
                        {
                            // The account is looked up in the current accounting period; a miss
                            // shows "Cuenta No Existe" instead of a description.
                            if (unacuenta.Leer(4))
                            {
                                this.LblDescCuenta.Text = unacuenta.Descripcion;
                            }
                            else
                            {
                                this.LblDescCuenta.Text = "Cuenta No Existe";
                            }
                        }
                        this.CmbTipoPersona.SelectedValue = unCliente.tipoPersona;
                        this.CmbPais.SelectedValue = unCliente.pais;
                        // Once a record is loaded, its key fields are locked so the key cannot be
                        // edited; in Panama the check-digit box stays editable.
                        this.txtCodigoCte.Enabled = false;
                        this.txtNumLegalCte.Enabled = false;
                        if (!MdlVariables.panama)
                            this.txtDigcte.Enabled = false;

                        this.DTPFecing.Enabled = false;
                    }
                }
                else
                {
                    // New-record mode unlocks the key fields and the entry date.
                    this.nuevo = true;
                    this.Text = "CUENTA CORRIENTE - NUEVO REGISTRO";
                    this.txtCodigoCte.Enabled = true;
                    this.txtNumLegalCte.Enabled = true;
                    this.txtDigcte.Enabled = true;
                    this.DTPFecing.Enabled = true;
                }
                // The extra tabs appear only when both the code and the legal number are filled,
                // whether loaded or typed.
                if ((Operators.CompareString(this.txtCodigoCte.Text, "", false) != 0) & (Operators.CompareString(this.txtNumLegalCte.Text, "", false) != 0))
                {
                    this.TabItem2.Visible = true;
                    this.TabItem3.Visible = true;
                }
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                MdlVariables.Alerta_Msgbox(exception1.Message, "Alerta");
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Turns a corregimiento name into its numeric code using priUbicacionesPanama on the admin
        /// master connection. If several rows share the name, the last one read wins. It returns 0
        /// when no row matches or after an error has been logged.
        /// </summary>
        private int ObtenerComuna(string corregimiento)
        {
            int coderror = 0;
            string mrfiltro = "";
            SqlConnection aaconex = new SqlConnection(MdlVariables.stringConnectionAdminMaster);
            aaconex.Open();
            try
            {

                mrfiltro = "SELECT codCiudad FROM priUbicacionesPanama WHERE ciudad = @ciudad";
                SqlCommand ocmd = new SqlCommand(mrfiltro, aaconex);
                ocmd.Parameters.AddWithValue("@ciudad", corregimiento);
                SqlDataReader odr = ocmd.ExecuteReader();
                while (odr.Read())
                {
                    coderror = Conversions.ToInteger(odr["codCiudad"].ToString());
                }
                odr.Close();
                aaconex.Close();
                return coderror;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception exception = ex;

                // The error and its stack trace go to the log file instead of being raised, and
                // the method falls through to return 0.
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – ‘{0}’", "Problemas al Consultar Código de Ubicación " + exception.Message),
                    exception.StackTrace.ToString(), true, MessageBoxIcon.Exclamation, "Alerta", true);

                ProjectData.ClearProjectError();
            }
            return 0;
        }

        private void CargaNegocios()
        {
        }

        private bool CargaRegion()
        {
            return false;
        }

        private bool CargaCiudad()
        {
            return false;
        }

        /// <summary>
        /// Fills the comuna and country combos from the company database and preselects Chile.
        /// </summary>
        private bool CargaComuna()
        {
            bool flag = false;
            string mrfiltro;
            SqlConnection aaconex = new SqlConnection(MdlVariables.StrCon);
            aaconex.Open();
            mrfiltro = "SELECT     IdComuna, UPPER(descripcion) as Descripcion FROM  PriComuna ORDER BY descripcion";
            // Two SELECTs are sent as one batch, so Fill creates two tables in order: Tables[0]
            // holds the comunas for CmbComcte and Tables[1] the countries for CmbPais. Countries
            // are listed by orden descending, then name, and shown as "NAME   (ISO)".
            mrfiltro = mrfiltro + " SELECT      id, iso, UPPER(descripcion) + '   (' + iso + ')' AS descripcion FROM  PriPaises order by orden desc,descripcion ";
            DataSet midataset = new DataSet();
            new SqlDataAdapter(mrfiltro, aaconex).Fill(midataset);
            this.CmbComcte.DataSource = midataset.Tables[0];
            try
            {
                ComboBox comcte = this.CmbComcte;

                comcte.DisplayMember = "descripcion";
                comcte.ValueMember = "IdComuna";

                comcte = null;
                this.CmbComcte.AutoCompleteMode = AutoCompleteMode.Append;
                this.CmbComcte.DropDownStyle = ComboBoxStyle.DropDownList;
                this.CmbComcte.AutoCompleteSource = AutoCompleteSource.ListItems;
                this.CmbPais.DataSource = midataset.Tables[1];
                ComboBox cmbpais = this.CmbPais;

                cmbpais.DisplayMember = "descripcion";
                cmbpais.ValueMember = "id";

                cmbpais = null;
                this.CmbPais.AutoCompleteMode = AutoCompleteMode.Append;
                this.CmbPais.DropDownStyle = ComboBoxStyle.DropDownList;
                this.CmbPais.AutoCompleteSource = AutoCompleteSource.ListItems;
                // FindString matches a prefix without regard to case, so the first entry starting
                // with "CHILE" is chosen; if none does it returns -1 and nothing is selected.
                this.CmbPais.SelectedIndex = this.CmbPais.FindString("CHILE");
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                MessageBox.Show(exception1.Message);
                ProjectData.ClearProjectError();
            }
            aaconex.Close();
            return flag;
        }

        /// <summary>
        /// Panama variant of CargaComuna. Comunas come from PriUbicacionesPanama on the admin
        /// master database, keyed by codComuna, while countries come from the company database over
        /// a second connection.
        /// </summary>
        private void CargarComunaPanama()
        {
            string mrfiltro;
            SqlConnection aaconex_admin_master = new SqlConnection(MdlVariables.stringConnectionAdminMaster);
            SqlConnection aaconex = new SqlConnection(MdlVariables.StrCon);
            aaconex_admin_master.Open();
            // DISTINCT leaves one row per pair of comuna name and code.
            mrfiltro = "SELECT DISTINCT UPPER(comuna) as Descripcion, codComuna  FROM PriUbicacionesPanama ORDER BY UPPER(comuna)";
            DataSet midataset = new DataSet();
            new SqlDataAdapter(mrfiltro, aaconex_admin_master).Fill(midataset);
            this.CmbComcte.DataSource = midataset.Tables[0];
            try
            {
                ComboBox comcte = this.CmbComcte;

                comcte.DisplayMember = "Descripcion";
                comcte.ValueMember = "codComuna";

                comcte = null;
                this.CmbComcte.AutoCompleteMode = AutoCompleteMode.Append;
                this.CmbComcte.DropDownStyle = ComboBoxStyle.DropDownList;
                this.CmbComcte.AutoCompleteSource = AutoCompleteSource.ListItems;
                mrfiltro = " SELECT      id, iso, UPPER(descripcion) + '   (' + iso + ')' AS descripcion FROM  PriPaises order by orden desc,descripcion ";
                SqlDataAdapter adapter = new SqlDataAdapter(mrfiltro, aaconex);
                DataSet set2 = new DataSet();
                adapter.Fill(set2);
                this.CmbPais.DataSource = set2.Tables[0];
                ComboBox cmbpais = this.CmbPais;

                cmbpais.DisplayMember = "descripcion";
                cmbpais.ValueMember = "id";

                cmbpais = null;
                this.CmbPais.AutoCompleteMode = AutoCompleteMode.Append;
                this.CmbPais.DropDownStyle = ComboBoxStyle.DropDownList;
                this.CmbPais.AutoCompleteSource = AutoCompleteSource.ListItems;
                this.CmbPais.SelectedIndex = this.CmbPais.FindString("CHILE");
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                MessageBox.Show(exception1.Message);
                ProjectData.ClearProjectError();
            }
            aaconex_admin_master.Close();
            aaconex.Close();
        }

        private bool CargaGrupo1()
        {
            this.oConexion.BDD_("Contabilidad");
            bool flag = false;
            string mrfiltro;
            SqlConnection aaconex = new SqlConnection(MdlVariables.StrCon);
            aaconex.Open();
            mrfiltro = "SELECT * FROM Grupo1 ORDER BY nomgru1";
            try
            {
                SqlDataAdapter adapter = new SqlDataAdapter(mrfiltro, aaconex);
                DataTable table = new DataTable("grupo1");
                adapter.Fill(table);
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                MessageBox.Show(exception1.Message);
                ProjectData.ClearProjectError();
            }
            aaconex.Close();
            return flag;
        }

        private bool CargaGrupo2()
        {
            bool flag = false;
            string mrfiltro = "";
            this.oConexion.BDD_("Contabilidad");
            SqlConnection aaconex = new SqlConnection(MdlVariables.StrCon);
            aaconex.Open();
            try
            {
                SqlDataAdapter adapter = new SqlDataAdapter(mrfiltro, aaconex);
                DataTable table = new DataTable("grupo2");
                adapter.Fill(table);
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                MessageBox.Show(exception1.Message);
                ProjectData.ClearProjectError();
            }
            aaconex.Close();
            return flag;
        }

        private bool CargaGrupo3()
        {
            this.oConexion.BDD_("Contabilidad");
            bool flag = false;
            SqlConnection aaconex = new SqlConnection(MdlVariables.StrCon);
            aaconex.Open();
            try
            {
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                MessageBox.Show(exception1.Message);
                ProjectData.ClearProjectError();
            }
            aaconex.Close();
            return flag;
        }

        /// <summary>
        /// Fills CmbComcte with every comuna and its region name. The RIGHT OUTER JOIN keeps
        /// comunas that have no region.
        /// </summary>
        private bool ObtenerRegion()
        {
            this.oConexion.BDD_("Alremex");
            bool flag = false;
            string mrfiltro;
            SqlConnection aaconex = new SqlConnection(MdlVariables.StrCon);
            aaconex.Open();
            mrfiltro = "SELECT     Comuna.Id, UPPER(Comuna.Comuna) AS Comuna, COALESCE (UPPER(Region.Region), '', UPPER(Region.Region)) AS Region ";
            mrfiltro += "FROM         Region RIGHT OUTER JOIN Comuna ON Region.Id = Comuna.Id_region ";
            mrfiltro += "ORDER BY Comuna";
            DataSet midataset = new DataSet();
            new SqlDataAdapter(mrfiltro, aaconex).Fill(midataset);
            this.CmbComcte.DataSource = midataset.Tables[0];
            try
            {
                SqlDataAdapter adapter2 = new SqlDataAdapter(mrfiltro, aaconex);
                ComboBox comcte = this.CmbComcte;

                comcte.DisplayMember = "Comuna";
                comcte.ValueMember = "Id";

                comcte = null;
                this.CmbComcte.AutoCompleteMode = AutoCompleteMode.Append;
                this.CmbComcte.DropDownStyle = ComboBoxStyle.DropDownList;
                this.CmbComcte.AutoCompleteSource = AutoCompleteSource.ListItems;
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                MessageBox.Show(exception1.Message);
                ProjectData.ClearProjectError();
            }
            aaconex.Close();
            return flag;
        }

        private void btn_Cancelar_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void btn_Grabar_Click(object sender, EventArgs e)
        {
            // A record whose type text is exactly "PROVEEDOR" skips Validaciones and is saved as
            // entered; every other type must pass validation first.
            if (Operators.CompareString(this.cmbTipoCuenta.Text, "PROVEEDOR", false) != 0)
            {
                if (this.Validaciones())
                {
                    this.Grabar();
                }
            }
            else
            {
                this.Grabar();
            }
        }

        /// <summary>
        /// Collects the caption of every empty required field, one per line, and shows them all in
        /// one message. It returns false if any field is missing. A CmbComcte SelectedIndex below 0
        /// means no comuna was chosen.
        /// </summary>
        private bool Validaciones()
        {
            bool flag = true;
            string str = "";

            if (Operators.CompareString(this.txtNomcte.Text, "", false) == 0)
            {
                str = str + this.LabelX4.Text + "\r\n";
                flag = false;
            }
            if (Operators.CompareString(this.TxtGircte.Text, "", false) == 0)
            {
                str = str + this.LabelX5.Text + "\r\n";
                flag = false;
            }
            if (this.CmbComcte.SelectedIndex < 0)
            {
                str = str + this.LabelX8.Text + "\r\n";
                flag = false;
            }

            // The same LabelX9 caption names the corregimiento in Panama and the city elsewhere.
            if (MdlVariables.panama)
            {
                if (Operators.CompareString(this.CmbCorregimiento.Text, "", false) == 0)
                {
                    str = str + this.LabelX9.Text + "\r\n";
                    flag = false;
                }
            }
            else
            {
                if (Operators.CompareString(this.TxtCiudad.Text, "", false) == 0)
                {
                    str = str + this.LabelX9.Text + "\r\n";
                    flag = false;
                }
            }

            if (Operators.CompareString(this.txtDigcte.Text, "", false) == 0)
            {
                str = str + "Digito Verificador\r\n";
                flag = false;
            }
            if (Operators.CompareString(this.txtNumLegalCte.Text, "", false) == 0)
            {
                str = str + "Numero Legal\r\n";
                flag = false;
            }
            if (Operators.CompareString(this.txtCodigoCte.Text, "", false) == 0)
            {
                str = str + "Código Interno\r\n";
                flag = false;
            }

            if (!flag)
            {
                MessageBoxEx.Show(str, "Complete los Siguientes Campos:", MessageBoxButtons.OK,
                    MessageBoxIcon.Exclamation);
            }
            return flag;
        }

        private void Grabar(bool mostrar_mensaje = true)
        {
            // The key is chosen exactly as in Consulta, so a record loaded there is found again
            // here.
            if (!pais.Contains("Panama"))
            {
                this.unCliente.rutcte = this.txtNumLegalCte.Text;
            }
            else
            {
                this.unCliente.rutcte = this.txtCodigoCte.Text;
            }
            // The record counts as new unless Leer finds the key. Leer also reloads unCliente, but
            // its fields are then overwritten from the controls below.
            this.nuevo = true;
            if (this.unCliente.Leer())
            {
                this.nuevo = false;
            }
            this.unCliente.tipo = Conversions.ToString(this.cmbTipoCuenta.SelectedValue);
            this.unCliente.Exento = this.chxExento.Checked;
            this.unCliente.nomcte = this.txtNomcte.Text;
            this.unCliente.fantasia = this.txtNomFantasia.Text;
            // codcte always takes the legal-number box. Together with the key chosen above, this
            // reproduces the crosswise layout Consulta shows for Panama.
            this.unCliente.codcte = this.txtNumLegalCte.Text;
            this.unCliente.digcte = this.txtDigcte.Text;
            this.unCliente.dircte = this.txtDircte.Text;
            this.unCliente.gircte = this.TxtGircte.Text;
            this.unCliente.foncte1 = this.txtFoncte1.Text;
            this.unCliente.foncte2 = this.txtFoncte2.Text;
            this.unCliente.faxcte1 = this.txtFaxcte1.Text;
            this.unCliente.emacte = this.txtEmacte.Text;
            this.unCliente.coment = this.txtComent.Text;
            this.unCliente.ingcte = this.DTPFecing.Value;
            this.unCliente.codcen = Conversions.ToString(this.CmbCodcen.SelectedValue);

            if (MdlVariables.panama)
            {
                this.unCliente.ciudad = this.CmbCorregimiento.Text;
                this.unCliente.nomreg = this.TxtRegion.Text;
                this.unCliente.nomcom = this.CmbComcte.Text;
                this.unCliente.nomciu = this.CmbCorregimiento.Text;
            }
            else
            {
                this.unCliente.ciudad = this.TxtCiudad.Text.Trim();
                this.unCliente.nomreg = this.TxtRegion.Text;
                this.unCliente.nomcom = this.CmbComcte.Text;
                this.unCliente.nomciu = this.TxtCiudad.Text;
            }
            this.unCliente.pais = Conversions.ToInteger(this.CmbPais.SelectedValue);
            this.unCliente.comcte = Conversions.ToInteger(this.CmbComcte.SelectedValue);
            this.unCliente.ctacontable = this.TxtCtaContable.Text;
            this.unCliente.plapag = Conversions.ToString(this.TxtPlapag.Value);
            this.unCliente.plapagProv = Conversions.ToString(this.TxtPlapagProv.Value);
            this.unCliente.norequiereaprobacion = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(Interaction.IIf(this.chkNoAprobacion.Checked, 1, 0)));
            this.unCliente.responsablepostventa = Conversions.ToString(this.cmbResponsablePostVenta.SelectedValue);
            // Stores the combo's position, not its SelectedValue, so the order of CmbTipoPersona's
            // items matters.
            this.unCliente.tipoPersona = this.CmbTipoPersona.SelectedIndex;
            if (this.unCliente.Grabar())
            {
                // Only for a record that did not exist before: branch 1 is created as "CASA
                // MATRIZ" if it is missing. Contact 1 and a dispatch address are then built from
                // the same address, phone and e-mail fields.
                if (this.nuevo)
                {
                    this.unCliente.codsuc = Conversions.ToString(1);
                    if (!this.unCliente.LeerSucursal_Cliente())
                    {
                        this.unCliente.dirsuc = this.txtDircte.Text.Trim();
                        this.unCliente.comsuc = Conversions.ToString(this.CmbComcte.SelectedValue);
                        this.unCliente.ciudad = this.TxtCiudad.Text;
                        this.unCliente.fonsuc = this.txtFoncte1.Text;
                        this.unCliente.faxsuc = this.txtFaxcte1.Text;
                        this.unCliente.dirdes = this.txtDircte.Text.Trim();
                        this.unCliente.nomsuc = "CASA MATRIZ";
                        if (this.unCliente.GrabarSucursal_Cliente())
                        {
                            this.unContacto.rutcte = this.unCliente.rutcte;
                            this.unContacto.codsuc = Conversions.ToString(1);
                            this.unContacto.codcon = Conversions.ToString(1);
                            // Leer(0) loads any existing contact 1 before its fields are
                            // overwritten and saved.
                            this.unContacto.Leer(0);
                            this.unContacto.nomcon = this.txtNomcte.Text;
                            this.unContacto.dircon = this.txtDircte.Text;
                            this.unContacto.carcon = "";
                            this.unContacto.emacon = this.txtEmacte.Text;
                            this.unContacto.foncon1 = this.txtFoncte1.Text;
                            this.unContacto.foncon2 = this.txtFoncte2.Text;
                            this.unContacto.Grabar();
                            this.unCliente.dirdes = this.txtDircte.Text;
                            this.unCliente.comdes = this.CmbComcte.Text;
                            this.unCliente.regdes = this.TxtRegion.Text;
                            this.unCliente.ciudes = this.TxtCiudad.Text;
                            // A code that is not a number is looked up as 0, which finds no
                            // address, so the address is inserted.
                            int codigoDespacho;
                            int.TryParse(this.txtCodigoCte.Text.Trim(), out codigoDespacho);
                            this.unCliente.LeerDespachoNombre(codigoDespacho, this.txtDircte.Text);
                            this.unCliente.GrabarDespacho();
                        }
                    }
                }
                // Callers passing false get neither the success message nor the extra tabs.
                if (mostrar_mensaje)
                {
                    MessageBoxEx.Show(this.cmbTipoCuenta.Text + " Grabado Con Éxito", "Info", MessageBoxButtons.OK,
                        MessageBoxIcon.Asterisk);
                    this.TabItem2.Visible = true;
                    this.TabItem3.Visible = true;
                }
                // When the form was opened with nuevo_registro set, a successful save is flagged
                // back through nuevo_registro_ok.
                if (MdlVariables.nuevo_registro)
                    MdlVariables.nuevo_registro_ok = true;

                this.txtNomcte.Focus();
                this.ButtonX1.Enabled = true;
                this.ButtonX2.Enabled = true;
                this.actualiza_estado(this.unCliente.tipo);
            }
        }

        private void btn_Nuevo_Click(object sender, EventArgs e)
        {
            // The save prompt appears only when a code is on screen; 6 is DialogResult.Yes. The
            // save goes through btn_Grabar_Click, so validation applies, and the form is cleared
            // afterwards even if validation failed.
            if (Operators.CompareString(this.txtCodigoCte.Text, "", false) != 0)
            {
                string str = Conversions.ToString((int)MessageBoxEx.Show("¿Desea Grabar antes de Limpiar ?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Question));
                if (Conversions.ToDouble(str) == 6.0)
                {
                    this.btn_Grabar_Click(RuntimeHelpers.GetObjectValue(sender), e);
                }
            }
            this.LimpiarPrincipal();
            this.TabItem2.Visible = false;
            this.TabItem3.Visible = false;
            this.Text = "CUENTAS CORRIENTES - NUEVO REGISTRO";
            // Selects the fifth entry of the type combo as the default for a new record.
            this.cmbTipoCuenta.SelectedIndex = 4;
            this.txtCodigoCte.Enabled = true;
            this.txtNumLegalCte.Enabled = true;
            this.txtDigcte.Enabled = true;
            this.DTPFecing.Enabled = true;
        }

        private void btn_Elimina_Click(object sender, EventArgs e)
        {
            this.EliminaPrincipal();
        }

        /// <summary>
        /// Deletion is refused when Cliente_Uso returns a non-empty description of where the record
        /// is used, or when RevisaMovimientos reports movements. A result of -1 means the movement
        /// check itself could not run.
        /// </summary>
        private void EliminaPrincipal()
        {

            if (Operators.CompareString(this.txtCodigoCte.Text.Trim(), "", false) == 0)
                return;

            // Here the key is chosen by MdlVariables.panama, not by pais as in Consulta and
            // Grabar.
            if (MdlVariables.panama)
                unCliente.rutcte = this.txtCodigoCte.Text;
            else
            {
                unCliente.rutcte = this.txtNumLegalCte.Text;
            }

            string mfDatos1 = this.unCliente.Cliente_Uso();
            if (Operators.CompareString(mfDatos1, "", false) != 0)
                MessageBoxEx.Show("Imposible Eliminar - Cliente se encuentra en Uso \r\n" + mfDatos1, "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            else
            {
                int movimientos = this.unCliente.RevisaMovimientos();
                if (movimientos == -1)
                {
                    MdlVariables.Alerta_Msgbox("Imposible verificar movimientos. Inténtelo nuevamente.", "Alerta");
                    return;
                }
                else if (movimientos != 0)
                {
                    MdlVariables.Alerta_Msgbox("Imposible eliminar registro. Rut posee movimientos.", "Alerta");
                    return;
                }

                string str = Conversions.ToString((int)MessageBoxEx.Show("¿Está Seguro ?", "Elimina Sucursal", MessageBoxButtons.YesNo, MessageBoxIcon.Question));
                if (Conversions.ToDouble(str) == 6.0)
                {
                    // Borrar runs only if Leer finds the record; after a Yes answer the form is
                    // cleared whether or not the deletion succeeded.
                    if (this.unCliente.Leer())
                    {
                        if (this.unCliente.Borrar())
                        {
                            Interaction.MsgBox("Cliente se ha Eliminado", MsgBoxStyle.Information, null);
                        }
                    }
                    this.LimpiarPrincipal();
                }
            }
        }

        private void CmbCiucte_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                // Enter acts as Tab and moves focus to the next control.
                SendKeys.Send("{TAB}");
            }
        }

        private void CmbComcte_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                if (MdlVariables.panama)
                    this.CmbCorregimiento.Focus();
                else
                {
                    this.TxtCiudad.Focus();
                }
                // Handled stops the Enter key from reaching the combo after focus has moved.
                e.Handled = true;
            }
        }

        private void CmbCiucte_SelectedIndexChanged(object sender, EventArgs e)
        {
        }

        public void txtCodigoCte_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Keys for which ValoresRut returns true are discarded.
            if (clsUtiles.ValoresRut(e.KeyChar))
            {
                e.Handled = true;
            }

            if (e.KeyChar == '\r')
            {
                if (pais.Contains("Panama"))
                {
                    SendKeys.Send("{TAB}");
                    e.Handled = true;
                }
                else
                {
                    // Outside Panama, Enter copies the code into the legal-number box and puts the
                    // caret at its end before moving focus there.
                    this.txtNumLegalCte.Text = this.txtCodigoCte.Text;
                    this.txtNumLegalCte.Select(this.txtNumLegalCte.Text.Length, 0);
                    this.txtNumLegalCte.Focus();
                    e.Handled = true;
                }
            }
        }
    }
}
