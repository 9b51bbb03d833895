/*
 * Handlers on the main ribbon form for three screens: the purchase and sales document list,
 * vouchers (comprobantes) printed from a template stored in the database, and fee receipts
 * (honorarios). The purchase and sales grid opens a document editor on double-click and filters
 * again when its checkboxes change. The grid's Tag works as a "loaded" marker, so the checkbox
 * handlers skip filtering until it is set. Opening the fee receipts tab binds the business-unit
 * combo with CargaUNegocios(true), then reads the parameters and the user's unit restriction, and
 * ends in Filtrar_Honorarios. Filtrar_Honorarios queries EncabezadoHon and sums the bound rows.
 * Status labels keep their text in their own Tag while work runs and get it back in finally
 * blocks.
 */
using DevComponents.DotNetBar;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmMenuPrincipal : Office2007RibbonForm
    {
        /// <summary>
        /// Builds an 11-slot string array from the clicked row, holding month, period, entry type,
        /// document type, serial, number and RUT in slots 0 to 6 and the pending flag in slot 7,
        /// and leaves slots 8 to 10 null. If a FrmDocumentoscyv already open shows the same entry
        /// type, document type, RUT and number, that form is brought forward and no second one is
        /// created.
        /// </summary>
        private void DgvListadoCompraVentas_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            checked
            {
                try
                {
                    // The label text is kept in Tag so that the finally block can restore it on
                    // every path, including the early return when an open form is reused.
                    this.LblInfoCompraVentas.Tag = this.LblInfoCompraVentas.Text;
                    // Index -1 means a header cell was clicked, so those clicks are ignored, as
                    // are clicks made while the purchase and sales tab is hidden.
                    if (e.RowIndex >= 0 && e.ColumnIndex >= 0 && this.SuperTabItemCompraVenta.Visible)
                    {
                        string[] array = new string[11];
                        DataGridViewRow dataGridViewRow = this.DgvListadoCompraVentas.Rows[e.RowIndex];
                        if (!(dataGridViewRow is null))
                        {
                            this.LblInfoCompraVentas.Text = "Abriendo Documento...";
                            Application.DoEvents();
                            array[0] = Conversions.ToString(dataGridViewRow.Cells["mesnum"].Value);
                            array[1] = Conversions.ToString(dataGridViewRow.Cells["periodo"].Value);
                            array[2] = Conversions.ToString(dataGridViewRow.Cells["tipo_ingreso"].Value);
                            array[3] = Conversions.ToString(dataGridViewRow.Cells["tipo_documento"].Value);
                            array[4] = Conversions.ToString(dataGridViewRow.Cells["correlativo"].Value);
                            array[5] = Conversions.ToString(dataGridViewRow.Cells["num_documento"].Value);
                            array[6] = Conversions.ToString(dataGridViewRow.Cells["rut"].Value);
                            // Slot 7 becomes "1" when the pending checkbox is checked and "0"
                            // otherwise.
                            array[7] = Conversions.ToString(Interaction.IIf(this.CheckBoxX1Pendientes.Checked, 1, 0));
                            foreach (Form form in My.MyProject.Application.OpenForms)
                            {
                                if (Operators.CompareString(form.Name, My.MyProject.Forms.FrmDocumentoscyv.Name, false) == 0 && ((FrmDocumentoscyv)form).Cmb_TipoIngreso.SelectedIndex + 1 == Conversions.ToDouble(array[2]) && Operators.ConditionalCompareObjectEqual(((FrmDocumentoscyv)form).Cmb_TipoDocto.SelectedValue, array[3].Trim(), false) && Operators.CompareString(((FrmDocumentoscyv)form).txtRutcte.Text.Trim(), array[6].Trim(), false) == 0 && Operators.CompareString(((FrmDocumentoscyv)form).txtNuminv.Text.Trim(), array[5].Trim(), false) == 0)
                                {
                                    form.Show();
                                    form.Activate();
                                    return;
                                }
                            }
                            // The shared module flag is set before the form is constructed, so it
                            // is already in place when the new form's own code runs.
                            MdlVariables.abrir_comprobante = true;
                            FrmDocumentoscyv frmDocumentoscyv = new FrmDocumentoscyv();
                            // origentemporal and grillatemporal both get the same 0 or 1 taken
                            // from the pending checkbox.
                            frmDocumentoscyv.origentemporal = Conversions.ToInteger(Interaction.IIf(this.CheckBoxX1Pendientes.Checked, 1, 0));
                            frmDocumentoscyv.grillatemporal = frmDocumentoscyv.origentemporal;
                            // The row keys reach the new form only through its Tag.
                            frmDocumentoscyv.Tag = array;
                            frmDocumentoscyv.Show();
                        }
                    }
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    MdlVariables.Alerta_Msgbox("Error al Abrir Documento\r\n" + ex.Message, "Alerta");
                    ProjectData.ClearProjectError();
                }
                finally
                {
                    // Pending UI messages are pumped before the saved label text is put back.
                    Application.DoEvents();
                    this.LblInfoCompraVentas.Text = Conversions.ToString(this.LblInfoCompraVentas.Tag);
                }
            }
        }

        /// <summary>
        /// Exports the rows currently shown in the purchase and sales grid through GridAExcel.
        /// </summary>
        private void ButtonX4_Click(object sender, EventArgs e)
        {
            this.GridAExcel(this.DgvListadoCompraVentas);
        }

        private void ButtonX5_Click(object sender, EventArgs e)
        {
            // Hides the purchase and sales tab, leaving its grid and Tag as they are.
            this.SuperTabItemCompraVenta.Visible = false;
        }

        private void CheckporFechaIngreso_CheckedChanged(object sender, EventArgs e)
        {
            // A null grid Tag means no list has been loaded yet, so a change to the date mode does
            // not trigger a query.
            if (!(RuntimeHelpers.GetObjectValue(this.DgvListadoCompraVentas.Tag) is null))
            {
                this.Filtrar_CompraVentas();
            }
        }

        private void CheckContab_CheckedChanged(object sender, EventArgs e)
        {
            // The state is read from the sender through late binding, and the filter runs only for
            // the box that turns on. Unchecking the previous box in the group therefore does not
            // start a second query.
            if (!(RuntimeHelpers.GetObjectValue(this.DgvListadoCompraVentas.Tag) is null) && Conversions.ToBoolean(NewLateBinding.LateGet(sender, null, "checked", new object[0], null, null, null)))
            {
                this.Filtrar_CompraVentas();
            }
        }

        /// <summary>
        /// Document deletion is offered only while non-accounted documents are listed, and the
        /// approval-status filter is turned off in that mode. Unlike the sibling handlers, this one
        /// filters without testing the grid Tag.
        /// </summary>
        private void CheckNoContab_CheckedChanged(object sender, EventArgs e)
        {
            this.btnEliminarPendientes.Visible = this.CheckNoContab.Checked;
            this.lblEstadoAprobacionOrden.Enabled = !this.CheckNoContab.Checked;
            this.cmbEstadoAprobacionOrden.Enabled = !this.CheckNoContab.Checked;
            this.btnEliminarPendientes.Text = "Eliminar Documentos";
            if (Conversions.ToBoolean(NewLateBinding.LateGet(sender, null, "checked", new object[0], null, null, null)))
            {
                this.Filtrar_CompraVentas();
            }
        }

        private void CheckTodos_CheckedChanged(object sender, EventArgs e)
        {
            if (!(RuntimeHelpers.GetObjectValue(this.DgvListadoCompraVentas.Tag) is null) && Conversions.ToBoolean(NewLateBinding.LateGet(sender, null, "checked", new object[0], null, null, null)))
            {
                this.Filtrar_CompraVentas();
            }
        }

        private void BtnIngresoPresupuesto_Click(object sender, EventArgs e)
        {
            My.MyProject.Forms.FrmPresupuestoValores.Show();
        }
        /// <summary>
        /// Fills the business-unit combo for fee receipts (hon true) or for the purchase and sales
        /// list. The hon list starts with TODAS = 0. The other list has TODAS = -1 and SIN UNIDAD =
        /// 0. ORDER BY sorts the whole union, so with units 1 and 2 the second list reads -1 TODAS,
        /// 0 SIN UNIDAD, "1 - …", "2 - …".
        /// </summary>
        private void CargaUNegocios(bool hon)
        {
            checked
            {
                string text;
                if (hon)
                {
                    text = "  SELECT 'TODAS' as descripcion, 0 AS idUniNeg";
                    text += " UNION";
                    text += " SELECT convert(varchar,idUniNeg) + ' - ' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio ORDER BY idUniNeg";
                }
                else
                {
                    text = "  SELECT 'TODAS' as descripcion, -1 AS idUniNeg";
                    text += " UNION";
                    text += " SELECT 'SIN UNIDAD' as descripcion, 0 AS idUniNeg";
                    text += " UNION";
                    text += " SELECT convert(varchar,idUniNeg) + ' - ' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio ORDER BY idUniNeg";
                }
                // The user label and combo are shown only when corrUsuario converts to 1.
                this.lblUsuario.Visible = (Conversions.ToDouble(this.Parametros.corrUsuario) == 1.0);
                this.CmbUsuario.Visible = (Conversions.ToDouble(this.Parametros.corrUsuario) == 1.0);
                try
                {
                    using (System.Data.SqlClient.SqlConnection mConnection = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon))
                    {
                        mConnection.Open();
                        System.Data.SqlClient.SqlDataAdapter sqlDataAdapter = new System.Data.SqlClient.SqlDataAdapter(text, mConnection);
                        var dataTable = new DataTable("Tabla1");
                        sqlDataAdapter.Fill(dataTable);
                        if (hon)
                        {
                            ComboBox cmbUnidadHon = this.CmbUnidadHon;
                            cmbUnidadHon.DataSource = dataTable;
                            cmbUnidadHon.DisplayMember = "descripcion";
                            cmbUnidadHon.ValueMember = "idUniNeg";
                            // Nulling the local alias only drops the reference; the combo keeps
                            // its binding.
                            cmbUnidadHon = null;
                            // Index 0 is the first sorted row, which is TODAS in both variants.
                            if (this.CmbUnidadHon.Items.Count > 0)
                            {
                                this.CmbUnidadHon.SelectedIndex = 0;
                            }
                        }
                        else
                        {
                            ComboBox cmbUnidadIni = this.CmbUnidadIni;
                            cmbUnidadIni.DataSource = dataTable;
                            cmbUnidadIni.DisplayMember = "descripcion";
                            cmbUnidadIni.ValueMember = "idUniNeg";
                            cmbUnidadIni = null;
                            if (this.CmbUnidadIni.Items.Count > 0)
                            {
                                this.CmbUnidadIni.SelectedIndex = 0;
                            }
                        }
                        if (!hon && Conversions.ToDouble(this.Parametros.corrUsuario) == 1.0)
                        {
                            text = "  SELECT '(TODOS)' as login,'0' as valor";
                            text += " UNION";
                            text += " SELECT login,login as valor FROM [PELDAREX].[dbo].[Usuarios]";
                            dataTable = new DataTable();
                            sqlDataAdapter.SelectCommand.CommandText = text;
                            sqlDataAdapter.Fill(dataTable);
                            ComboBox cmbUsuario = this.CmbUsuario;
                            cmbUsuario.DataSource = dataTable;
                            cmbUsuario.DisplayMember = "login";
                            cmbUsuario.ValueMember = "valor";
                            cmbUsuario = null;
                            if (this.CmbUsuario.Items.Count > 0)
                            {
                                this.CmbUsuario.SelectedIndex = 0;
                            }
                        }
                    }
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    Exception ex2 = ex;
                    // A failure is logged with its stack trace and is not rethrown. The combos may
                    // be left unbound, or bound while the user combo is not.
                    MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo" + ex2.Message), Name + " " + ex2.StackTrace.ToString(), true, MessageBoxIcon.Exclamation, "Alerta", true);
                    ProjectData.ClearProjectError();
                }
            }
        }

        /// <summary>
        /// Reads the voucher template bytes once, then goes through every checked row of
        /// DgvListaComprobantes. For each row it builds a fresh report, loads the template,
        /// registers the data from ClsComprobante.Ds_Plantilla and renders it. It then prints the
        /// report or opens it in a viewer. If no template row exists, Rows[0] throws, and the catch
        /// shows the stack trace.
        /// </summary>
        private void BtnEmitir_Click(object sender, EventArgs e)
        {
            checked
            {
                try
                {
                    this.LblInfListado.Tag = this.LblInfListado.Text;
                    this.LblInfListado.Text = "Cargando Documento...";
                    Application.DoEvents();
                    Stimulsoft.Report.StiReport stiReport = new Stimulsoft.Report.StiReport();
                    // The connection string is built from the module's server, database and
                    // credentials. The template adapter and ClsComprobante both use it.
                    string stringconexion = "Data Source=" + MdlVariables.mi_Servidor + ";Initial Catalog=" + MdlVariables.bdempresa + ";Persist Security Info=True;User ID=" + MdlVariables.usuario + ";Password=" + MdlVariables.pass + ";Connect Timeout=40";
                    var dataSet = new DataSet();
                    var sqlConnection = new System.Data.SqlClient.SqlConnection(stringconexion);
                    var sqlDataAdapter = new System.Data.SqlClient.SqlDataAdapter("Select nombre_archivo,archivo FROM VenFormatos WHERE nombre_archivo= 'plantillacomprobante'", sqlConnection);
                    // Fill opens and closes the connection by itself, because the connection is
                    // passed to the adapter closed.
                    sqlDataAdapter.Fill(dataSet, "Archivos");
                    byte[] array = (byte[])dataSet.Tables["Archivos"].Rows[0]["archivo"];
                    if (stiReport is null)
                    {
                        MdlVariables.Alerta_Msgbox("No es Posible Imprimir Comprobante", "Alerta");
                    }
                    else
                    {
                        stiReport.PreviewMode = Stimulsoft.Report.StiPreviewMode.StandardAndDotMatrix;
                        PrinterSettings printerSettings = new PrinterSettings();
                        // With CheckBox1 checked, the printer is chosen once, before the loop, so
                        // every selected voucher goes to the same printer. Cancelling returns
                        // before anything is printed, and the finally block still restores the
                        // label.
                        if (CheckBox1.Checked)
                        {
                            PrintDialog1.AllowSomePages = true;
                            if (PrintDialog1.ShowDialog() == DialogResult.OK)
                            {
                                printerSettings = PrintDialog1.PrinterSettings;
                            }
                            else
                            {
                                return;
                            }
                        }
                        string tipoOriginal = null;
                        // The tab Tag selects the title word: 1 gives INGRESO, 2 EGRESO and 3
                        // TRASPASO. Any other value leaves tipoOriginal null, which yields names
                        // like "COMPROBANTE-  Nº 15". A null Tag throws and lands in the catch.
                        string text = SuperTabItemComprobantes.Tag.ToString();
                        bool flag = Operators.CompareString(text, Conversions.ToString(1), false) == 0;
                        if (flag)
                        {
                            tipoOriginal = "INGRESO";
                        }
                        else
                        {
                            flag = Operators.CompareString(text, Conversions.ToString(2), false) == 0;
                            if (flag)
                            {
                                tipoOriginal = "EGRESO";
                            }
                            else
                            {
                                flag = Operators.CompareString(text, Conversions.ToString(3), false) == 0;
                                if (flag)
                                {
                                    tipoOriginal = "TRASPASO";
                                }
                            }
                        }
                        var clsComprobante = new ClsComprobante(stringconexion);
                        foreach (object obj2 in (IEnumerable)DgvListaComprobantes.Rows)
                        {
                            DataGridViewRow dataGridViewRow = (DataGridViewRow)obj2;
                            if (Conversions.ToBoolean(dataGridViewRow.Cells["check"].Value))
                            {
                                LblInfListado.Text = "Cargando Documento...";
                                Application.DoEvents();
                                // The conversions throw on empty or non-numeric cells, which ends
                                // the whole loop in the catch, so rows after the bad one are not
                                // processed.
                                int periodoAño = Conversions.ToInteger(dataGridViewRow.Cells["periodo"].Value);
                                int tipoDoc = Conversions.ToInteger(dataGridViewRow.Cells["tipo"].Value);
                                int numComp = Conversions.ToInteger(dataGridViewRow.Cells["numero"].Value);
                                // A new report instance is made per voucher, so each one renders
                                // only its own data. The template bytes are shared by all of them.
                                stiReport = new Stimulsoft.Report.StiReport();
                                stiReport.Load(array);
                                // The voucher number goes in as a string, with the other arguments
                                // fixed for this listing.
                                dataSet = clsComprobante.Ds_Plantilla(false, periodoAño, tipoDoc, Conversions.ToString(numComp), 0, 0, 0, 0, 1);
                                stiReport.RegData(dataSet);
                                stiReport.Render();
                                // For example, type 2 and number 15 give "COMPROBANTE- EGRESO Nº
                                // 15", which also titles the viewer window.
                                stiReport.ReportName = "COMPROBANTE- " + tipoOriginal + " Nº " + Conversions.ToString(numComp);
                                LblInfListado.Text = "Imprimiendo comprobante - " + tipoOriginal + " Nº " + Conversions.ToString(numComp);
                                if (CheckBox1.Checked)
                                {
                                    // Uses the printer settings captured before the loop; these
                                    // are the defaults when no dialog was shown.
                                    stiReport.Print(false, printerSettings);
                                }
                                else
                                {
                                    // Each voucher gets its own viewer window. Because Show does
                                    // not block, several previews can be open at once. Editing and
                                    // opening files are hidden, and zoom is fixed at 0.91.
                                    var frmVisorStimulsoft = new FrmVisorStimulsoft();
                                    frmVisorStimulsoft.Text = stiReport.ReportName;
                                    frmVisorStimulsoft.StiViewerControl1.Localize();
                                    frmVisorStimulsoft.StiViewerControl1.ShowEditor = false;
                                    frmVisorStimulsoft.StiViewerControl1.IsEditorActivated = false;
                                    frmVisorStimulsoft.StiViewerControl1.ShowOpen = false;
                                    frmVisorStimulsoft.StiViewerControl1.Show();
                                    frmVisorStimulsoft.StiViewerControl1.Zoom = 0.91;
                                    frmVisorStimulsoft.StiViewerControl1.Report = stiReport;
                                    frmVisorStimulsoft.Show();
                                }
                            }
                        }
                    }
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    // The stack trace is shown, not the exception message.
                    MdlVariables.Alerta_Msgbox(ex.StackTrace, "Alerta");
                    ProjectData.ClearProjectError();
                }
                finally
                {
                    // Restores the label text saved at the start, on success, on cancel and on
                    // error alike.
                    LblInfListado.Text = Conversions.ToString(LblInfListado.Tag);
                }
            }
        }

        private void ButtonItem4_Click_2(object sender, EventArgs e)
        {
            My.MyProject.Forms.FrmInfDoctosVencto.Show();
            My.MyProject.Forms.FrmInfDoctosVencto.Activate();
        }

        private void ButtonItem3_Click_2(object sender, EventArgs e)
        {
            My.MyProject.Forms.FrmHonorarios.Show();
            My.MyProject.Forms.FrmHonorarios.Activate();
        }

        /// <summary>
        /// Shows the fee receipts tab. If it is already visible it is only selected, so its filters
        /// and results survive. Otherwise the tab is rebuilt from parameter defaults and filtered
        /// once.
        /// </summary>
        private void ButtonItem7_Click_1(object sender, EventArgs e)
        {
            if (SuperTabItemHonorarios.Visible)
            {
                SuperTabControl1.SelectedTab = SuperTabItemHonorarios;
                return;
            }
            checked
            {
                DgvListadoHonorarios.Tag = null;
                DgvListadoHonorarios.DataSource = null;
                if (!SuperTabItemHonorarios.Visible)
                {
                    // The combo must be bound before validaUnegociHonorarios sets SelectedValue,
                    // which only works against an existing data source.
                    CargaUNegocios(true);
                    Parametros.Leer();
                    TxtPeriodoHon.Value = Parametros.Periodo;
                    // Parametros.Mes runs from 1 to 12 and maps to combo indexes 0 to 11.
                    CmbMesHon.SelectedIndex = Parametros.Mes - 1;
                }
                dtpFecIniHon.Value = DateAndTime.Now.Date;
                dtpFecfinHon.Value = DateAndTime.Now.Date;
                // Tag 1 becomes the "tipo" value sent by Filtrar_Honorarios.
                SuperTabItemHonorarios.Tag = 1;
                SuperTabItemHonorarios.Text = "Boletas de Honorario";
                SuperTabItemHonorarios.Visible = true;
                SuperTabControl1.SelectedTab = SuperTabItemHonorarios;
                CmbOrigenHon.SelectedIndex = 0;
                validaUnegociHonorarios();
                CheckTodosHon.Checked = true;
                Filtrar_Honorarios();
            }

        }
        /// <summary>
        /// Applies the user's business-unit restriction to the fee receipts combo. A unit below 1
        /// leaves the combo editable on 0, which is TODAS. Otherwise the user's unit is selected
        /// and locked when bloqueoUnegocio is 1: a user with unit 3 and bloqueo 1 sees 3 with the
        /// combo disabled.
        /// </summary>
        private void validaUnegociHonorarios()
        {
            this.Parametros.LeerUninegocioUsuario(MdlVariables.login_id);
            if (this.Parametros.uninegocioUsuario < 1)
            {
                CmbUnidadHon.Enabled = true;
                CmbUnidadHon.SelectedValue = 0;
            }
            else
            {
                if (this.Parametros.bloqueoUnegocio == 1)
                {
                    CmbUnidadHon.Enabled = false;
                    CmbUnidadHon.SelectedValue = this.Parametros.uninegocioUsuario;
                }
                else
                {
                    CmbUnidadHon.Enabled = true;
                    CmbUnidadHon.SelectedValue = this.Parametros.uninegocioUsuario;
                }
            }
        }
        private void Filtrar_Honorarios()
        {
            checked
            {
                BtnImprimir.Visible = false;
                var dictionary = new System.Collections.Generic.Dictionary<string, string>();
                dictionary["tipo"] = SuperTabItemHonorarios.Tag.ToString();
                dictionary["periodo"] = Conversions.ToString(TxtPeriodoHon.Value);
                dictionary["mes"] = Conversions.ToString(CmbMesHon.SelectedIndex + 1);
                // Dates are sent as short date strings in the current culture.
                dictionary["FecIni"] = dtpFecIniHon.Value.ToShortDateString();
                dictionary["FecFin"] = dtpFecfinHon.Value.ToShortDateString();
                dictionary["Estado"] = Conversions.ToString(1);
                // A null SelectedValue converts to 0, the same value as TODAS.
                dictionary["unineg"] = Conversions.ToString(Conversions.ToInteger(CmbUnidadHon.SelectedValue));
                dictionary["origen"] = Conversions.ToString(CmbOrigenHon.SelectedIndex);
                bool flag = true;
                bool flag2 = flag == CheckTodosHon.Checked;
                if (flag2)
                {
                    dictionary["Contabilizado"] = Conversions.ToString(0);
                }
                else
                {
                    flag2 = (flag == CheckConHon.Checked);
                    if (flag2)
                    {
                        dictionary["Contabilizado"] = Conversions.ToString(1);
                    }
                    else
                    {
                        flag2 = (flag == CheckNoConHon.Checked);
                        if (flag2)
                        {
                            dictionary["Contabilizado"] = Conversions.ToString(2);
                        }
                    }
                }
                // Deleting receipts is offered only while non-accounted receipts are listed.
                BtnEliminaHonorarios.Visible = CheckNoConHon.Checked;
                dictionary["porfecdoc"] = Conversions.ToString(Interaction.IIf(CheckFechaHon.Checked, 1, 0));
                DgvListadoHonorarios.BackgroundColor = Color.White;
                LblnfoHonorarios.Text = "Cargando Datos Espere un Momento ... ";
                // The old binding is cleared before the query, so an empty result leaves the grid
                // empty rather than stale.
                DgvListadoHonorarios.DataSource = null;
                Application.DoEvents();
                DataSet dataSet = EncabezadoHon.Honorarios(dictionary);
                // With no table returned, the grid stays unbound, and the totals below come out as
                // 0.
                if (dataSet.Tables.Count > 0)
                {
                    DgvListadoHonorarios.DataSource = dataSet.Tables[0];
                    SuperTabItemHonorarios.Visible = true;
                    SuperTabControl1.SelectedTab = SuperTabItemHonorarios;
                    FormatGridHonorarios();
                }
                object objectValue = 0;
                object objectValue2 = 0;
                object objectValue3 = 0;
                // Sums the visible rows with late-bound addition. For example, gross amounts of
                // 100000 and 50000 give 150000.
                foreach (object obj in (IEnumerable)DgvListadoHonorarios.Rows)
                {
                    DataGridViewRow dataGridViewRow = (DataGridViewRow)obj;
                    objectValue = Operators.AddObject(objectValue, dataGridViewRow.Cells["monto_bruto"].Value);
                    objectValue2 = Operators.AddObject(objectValue2, dataGridViewRow.Cells["monto_retencion"].Value);
                    objectValue3 = Operators.AddObject(objectValue3, dataGridViewRow.Cells["monto_total"].Value);
                }
                // Formats with no decimals and strips the "$" and "B/." symbols, leaving only the
                // grouped number, such as 150,000 or 150.000 depending on culture.
                TxtBruto.Text = Strings.FormatCurrency(RuntimeHelpers.GetObjectValue(objectValue), 0).Replace("$", "").Replace("B/.", "");
                TxtRetencion.Text = Strings.FormatCurrency(RuntimeHelpers.GetObjectValue(objectValue2), 0).Replace("$", "").Replace("B/.", "");
                TxtLiquido.Text = Strings.FormatCurrency(RuntimeHelpers.GetObjectValue(objectValue3), 0).Replace("$", "").Replace("B/.", "");
                // This sets the purchase and sales grid's Tag, which is the marker its checkbox
                // handlers test before filtering.
                DgvListadoCompraVentas.Tag = 1;
                // The last digit of the mask is a forced zero, so an empty result shows "0
                // Resultados", while 1234 rows show "1,234 Resultados" in the current culture's
                // grouping.
                LblnfoHonorarios.Text = Strings.Format(DgvListadoHonorarios.RowCount, "###,###,###,##0") + " Resultados";
            }

        }
        /// <summary>
        /// Filters the receipts again with whatever the controls currently hold.
        /// </summary>
        private void ButtonX6_Click(object sender, EventArgs e)
        {
            Filtrar_Honorarios();
        }
    }
}
