/*
 * Part of the main menu form that drives the fixed-asset and depreciation tabs and a few
 * neighbouring actions: opening tabs, loading business-unit and user combos, filtering grids,
 * exporting them, marking expense reports as reimbursed, and watching the user session. Each "Ver"
 * button lazily sets up its SuperTab on first use and marks it through the tab's Tag; later clicks
 * just reselect the tab while it stays visible. Filters are passed as key/value pairs through the
 * shared `filtro` field to `unFondo` grid queries, whose first table is bound to a grid and
 * counted into a label. Lookup dialogs return their choice through the shared
 * `MdlVariables.retornoInteger`. A background worker polls the user token and exits the
 * application when the session is lost or moves to another machine.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.Threading;
using System.Windows.Forms;
using Contabilidad.My;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using MessageBox = System.Windows.Forms.MessageBox;

namespace Contabilidad
{
    public partial class FrmMenuPrincipal : DevComponents.DotNetBar.Office2007RibbonForm
    {
        /// <summary>
        /// Returns true, after showing a "Mes Cerrado" alert, when the month of `fechaIngreso` is
        /// flagged closed in the period parameters, and false otherwise.
        /// </summary>
        private bool PeriodoBloqueado(DateTime fechaIngreso)
        {
            bool flag = false;
            // The year must be stored in `Parametros.agno` before `Leer_Periodo` runs, because the
            // month flags read below belong to whichever year was loaded.
            Parametros.agno = Conversions.ToString(DateAndTime.Year(fechaIngreso));
            Parametros.Leer_Periodo();
            bool value = false;
            // Maps the month number 1–12 to its matching `mesNN` flag, so a date in month 7 is
            // checked against `Parametros.mes07`; `value` starts false, so nothing is flagged
            // unless the switch sets it.
            switch (DateAndTime.Month(fechaIngreso))
            {
                case 1:
                    {
                        value = Parametros.mes01;
                        break;
                    }

                case 2:
                    {
                        value = Parametros.mes02;
                        break;
                    }

                case 3:
                    {
                        value = Parametros.mes03;
                        break;
                    }

                case 4:
                    {
                        value = Parametros.mes04;
                        break;
                    }

                case 5:
                    {
                        value = Parametros.mes05;
                        break;
                    }

                case 6:
                    {
                        value = Parametros.mes06;
                        break;
                    }

                case 7:
                    {
                        value = Parametros.mes07;
                        break;
                    }

                case 8:
                    {
                        value = Parametros.mes08;
                        break;
                    }

                case 9:
                    {
                        value = Parametros.mes09;
                        break;
                    }

                case 10:
                    {
                        value = Parametros.mes10;
                        break;
                    }

                case 11:
                    {
                        value = Parametros.mes11;
                        break;
                    }

                case 12:
                    {
                        value = Parametros.mes12;
                        break;
                    }
            }
            if (value)
            {
                MdlVariables.Alerta_Msgbox("Mes Cerrado", "Alerta");
                flag = true;
            }
            return flag;
        }

        private void btnVerBienes_Click(object sender, EventArgs e)
        {
            // Both operands of `&` are always evaluated. The tab counts as set up only when it is
            // visible and its Tag reads "1", so a tab hidden by ButtonX14 is fully reinitialised
            // on the next click.
            if (SuperTabItemVerBienes.Visible & Operators.CompareString(SuperTabItemVerBienes.Tag.ToString(), "1", false) == 0)
            {
                SuperTabControl1.SelectedTab = SuperTabItemVerBienes;
            }
            else
            {
                // First-time setup: load the unit combo, reset both date pickers to today, and
                // default the quick filter to "Hoy". Tag = 1 marks the tab as initialised for the
                // check above.
                cargaComboUniNegocioBien();
                dtpFecIniBien.Value = DateAndTime.Now.Date;
                dtpFecFinBien.Value = DateAndTime.Now.Date;
                ChkRangoBien.Checked = false;
                SuperTabItemVerBienes.Tag = 1;
                SuperTabItemVerBienes.Text = "Ver Bienes";
                ChkHoyBien.Checked = true;
                SuperTabItemVerBienes.Visible = true;
            }
        }

        /// <summary>
        /// Fills `CmbUniNegBien` with a leading "TODAS" row whose id is 0, followed by one "id -
        /// descripcion" row per business unit; `FiltrarBienes` sends the selected id as the unit
        /// filter.
        /// </summary>
        public void cargaComboUniNegocioBien()
        {
            string selectQuery = "  SELECT 'TODAS' as descripcion, 0 AS idUniNeg";
            selectQuery += " UNION";
            // ORDER BY applies to the whole UNION result, so the row with id 0 sorts ahead of any
            // unit with a larger id. The union also drops duplicate rows.
            selectQuery += " SELECT convert(varchar,idUniNeg) + ' - ' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio ORDER BY idUniNeg";
            try
            {
                using (var sqlConexion = new SqlConnection(MdlVariables.StrCon))
                {
                    sqlConexion.Open();
                    var SQLdataAdapter = new SqlDataAdapter(selectQuery, sqlConexion);
                    var dataTable = new DataTable("Tabla");
                    SQLdataAdapter.Fill(dataTable);
                    CmbUniNegBien.DataSource = dataTable;
                    CmbUniNegBien.DisplayMember = "descripcion";
                    CmbUniNegBien.ValueMember = "idUniNeg";
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                var exception = ex;
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo" + exception.Message), Name + " " + exception.StackTrace.ToString(), true, MessageBoxIcon.Exclamation, "Alerta", true);
                ProjectData.ClearProjectError();
            }
        }

        private void ButtonX9_Click(object sender, EventArgs e)
        {
           FiltrarBienes();
        }

        /// <summary>
        /// Works out a date range from the range checkbox or the quick-period checkboxes, loads
        /// `filtro`, queries `unFondo.grilla_Bienes`, and binds the result. `filtro` is not cleared
        /// here, so keys set earlier by other tabs are still present when the query reads it.
        /// </summary>
        public void FiltrarBienes()
        {
            // If neither the range box nor any quick-period box is checked, both dates stay at
            // `default(DateTime)`.
            DateTime mindate = default, maxdate = default;

            if (ChkRangoBien.Checked)
            {
                // Round-tripping through `ToShortDateString` strips the time, so the range runs
                // from midnight of the first picked day to midnight of the second.
                mindate = Conversions.ToDate(dtpFecIniBien.Value.ToShortDateString());
                maxdate = Conversions.ToDate(dtpFecFinBien.Value.ToShortDateString());
            }
            else
            {
                bool value = true;
                bool isChecked = value == ChkMesActualBien.Checked;
                {
                    if (isChecked)
                    {
                        // DateSerial with day 0 of the next month yields the last day of the
                        // current one: for month 4, `DateSerial(y, 5, 0)` gives day 30 of month 4.
                        mindate = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), checked(DateAndTime.Month(DateTime.Now) + 0), 1);
                        maxdate = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), checked(DateAndTime.Month(DateTime.Now) + 1), 0);
                    }
                    else
                    {
                        isChecked = value == ChkMesAnteriorBien.Checked;
                        {
                            if (isChecked)
                            {
                                mindate = DateTime.Now;
                                // Steps back one calendar month before taking the first and last
                                // day. From month 1 this lands in month 12 of the previous year,
                                // because DateAdd carries the year.
                                mindate = DateAndTime.DateAdd("m", -1d, mindate);
                                mindate = DateAndTime.DateSerial(DateAndTime.Year(mindate), checked(DateAndTime.Month(mindate) + 0), 1);
                                maxdate = DateAndTime.DateSerial(DateAndTime.Year(mindate), checked(DateAndTime.Month(mindate) + 1), 0);
                            }
                            else
                            {
                                isChecked = value == ChkHoyBien.Checked;
                                {
                                    if (isChecked)
                                    {
                                        // Both ends are the current instant including time of day,
                                        // and only `maxdate` keeps its time when written to
                                        // `filtro` below.
                                        mindate = DateTime.Now;
                                        maxdate = DateTime.Now;
                                    }
                                    else
                                    {
                                        isChecked = value == ChkAñoAnteriorBien.Checked;
                                        {
                                            if (isChecked)
                                            {
                                                mindate = new DateTime(checked(DateAndTime.Now.Year - 1), 1, 1, 0, 0, 0);
                                                // The previous year ends at 23:59:59, so records
                                                // stamped during the last day still fall inside the
                                                // range.
                                                maxdate = new DateTime(checked(DateAndTime.Now.Year - 1), 12, 31, 23, 59, 59);
                                            }
                                            else
                                            {
                                                isChecked = value == ChkAñoActualBien.Checked;
                                                if (isChecked)
                                                {
                                                    mindate = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), 1, 1);
                                                    // Month 13, day 0 rolls back to the 31st of month 12
                                                    // of the same year.
                                                    maxdate = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), 13, 0);
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
            // `fecIni` is sent as a short date string, while `FecFin` goes through
            // `Conversions.ToString` and keeps any time part of `maxdate`.
            filtro["fecIni"] =mindate.ToShortDateString();
            filtro["FecFin"] = Conversions.ToString(maxdate);
            filtro["uninegocio"] = Conversions.ToString(CmbUniNegBien.SelectedValue);
            filtro["idbien"] = TxtIdBien.Text;
            // Only the first table of the returned DataSet is shown. If the set has no tables, the
            // grid keeps its previous rows and the label below counts those.
            var ds = unFondo.grilla_Bienes(filtro);
            if (ds.Tables.Count > 0)
            {
               DgvVerBienes.DataSource = ds.Tables[0];
                SuperTabControl1.SelectedTab = SuperTabItemVerBienes;
            }
            // The custom format groups thousands, so 1234 rows show as "1,234 Resultados" with the
            // current culture's separators.
            lblBienes.Text = Strings.Format(DgvVerBienes.RowCount, "###,###,###,##0") + " Resultados";
        }

        private void TxtIdBien_ButtonCustomClick(object sender, EventArgs e)
        {
            // `ayuBienes` is modal; after it closes, its choice is read from the shared
            // `retornoInteger`, and only a positive id is copied into the box.
            MyProject.Forms.ayuBienes.ShowDialog();
            if (MdlVariables.retornoInteger > 0L)
                TxtIdBien.Text = Conversions.ToString(MdlVariables.retornoInteger);
        }

        private void ButtonX14_Click(object sender, EventArgs e)
        {
            SuperTabItemVerBienes.Visible = false;
        }

        private void btnGenerarDepreciacion_Click(object sender, EventArgs e)
        {
            // Show then Activate displays the shared form instance and brings it to the front if
            // it was already open.
            MyProject.Forms.FrmGeneraDepreciacion.Show();
            MyProject.Forms.FrmGeneraDepreciacion.Activate();
        }

        private void btnExportarRend_Click(object sender, EventArgs e)
        {
            GridAExcel(dgvRendiciones);
        }

        private void ButtonX13_Click(object sender, EventArgs e)
        {
            GridAExcel(DgvVerBienes);
        }

        private void ButtonX16_Click(object sender, EventArgs e)
        {
            SuperTabItemDepreciaciones.Visible = false;
        }

        /// <summary>
        /// Builds the depreciation filter from unit, asset id, year and month and binds the first
        /// result table to `DgvDepreciaciones`. As in `FiltrarBienes`, earlier `filtro` keys are
        /// kept.
        /// </summary>
        public void FiltrarDepreciaciones()
        {
            filtro["uninegocio"] = Conversions.ToString(cmbUniNegocioDepreciacion.SelectedValue);
            filtro["idbien"] = txtIdBienDepreciacion.Text;
            filtro["periodo"] = Conversions.ToString(txtAñoDepreciacion.Value);
            // The month is sent as the combo's index, not its text. `btnVerDepreciaciones_Click`
            // sets index 0 by default.
            filtro["mes"] = Conversions.ToString(cmbMesDepreciacion.SelectedIndex);
            var ds = unFondo.grilla_Depreciaciones(filtro);
            if (ds.Tables.Count > 0)
            {
                DgvDepreciaciones.DataSource = ds.Tables[0];
                SuperTabControl1.SelectedTab = SuperTabItemDepreciaciones;
            }
            lblDepreciaciones.Text = Strings.Format(DgvDepreciaciones.RowCount, "###,###,###,##0") + " Resultados";
        }

        private void btnFiltrarDepreciacion_Click(object sender, EventArgs e)
        {
            FiltrarDepreciaciones();
        }

        private void btnExportarDepreciacion_Click(object sender, EventArgs e)
        {
            GridAExcel(DgvDepreciaciones);
        }

        /// <summary>
        /// Same union query and error handling as `cargaComboUniNegocioBien`, bound to the
        /// depreciation unit combo instead.
        /// </summary>
        public void cargaComboUniNegocioDepreciacion()
        {
            string selectQuery = "  SELECT 'TODAS' as descripcion, 0 AS idUniNeg";
            selectQuery += " UNION";
            selectQuery += " SELECT convert(varchar,idUniNeg) + ' - ' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio ORDER BY idUniNeg";
            try
            {
                using (var sqlConexion = new SqlConnection(MdlVariables.StrCon))
                {
                    sqlConexion.Open();
                    var SQLdataAdapter = new SqlDataAdapter(selectQuery, sqlConexion);
                    var dataTable = new DataTable("Tabla");
                    SQLdataAdapter.Fill(dataTable);
                    cmbUniNegocioDepreciacion.DataSource = dataTable;
                    cmbUniNegocioDepreciacion.DisplayMember = "descripcion";
                    cmbUniNegocioDepreciacion.ValueMember = "idUniNeg";
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                var exception = ex;
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo" + exception.Message), Name + " " + exception.StackTrace.ToString(), true, MessageBoxIcon.Exclamation, "Alerta", true);
                ProjectData.ClearProjectError();
            }
        }

        private void btnVerDepreciaciones_Click(object sender, EventArgs e)
        {
            // Same first-use pattern as the assets tab: it is reselected only while visible with
            // Tag "1".
            if (SuperTabItemDepreciaciones.Visible & Operators.CompareString(SuperTabItemDepreciaciones.Tag.ToString(), "1", false) == 0)
            {
                SuperTabControl1.SelectedTab = SuperTabItemDepreciaciones;
            }
            else
            {
                cmbMesDepreciacion.SelectedItem = "TODOS";
                cargaComboUniNegocioDepreciacion();
                SuperTabItemDepreciaciones.Tag = 1;
                SuperTabItemDepreciaciones.Text = "Ver Depreciaciones";
                SuperTabItemDepreciaciones.Visible = true;
                // Index 0 is set after the text selection, so the later assignment decides the
                // month filter's starting value.
                cmbMesDepreciacion.SelectedIndex = 0;
                // `Parametros.Leer` must run before `Periodo` is read, so the year box starts on
                // the configured period.
                Parametros.Leer();
                txtAñoDepreciacion.Value = Parametros.Periodo;
            }
        }

        private void txtIdBienDepreciacion_ButtonCustomClick(object sender, EventArgs e)
        {
            MyProject.Forms.ayuBienes.ShowDialog();
            if (MdlVariables.retornoInteger > 0L)
                txtIdBienDepreciacion.Text = Conversions.ToString(MdlVariables.retornoInteger);
        }

        private void BtnLibroCaja_Click(object sender, EventArgs e)
        {
            MyProject.Forms.frmLibroCaja.Show();
            MyProject.Forms.frmLibroCaja.Activate();
        }

        private void BtnReporteIVA_Click(object sender, EventArgs e)
        {
            MyProject.Forms.FrmFormulario29.Show();
            MyProject.Forms.FrmFormulario29.Activate();
        }

        private void BtnFormulario43_Click(object sender, EventArgs e)
        {
            MyProject.Forms.FrmFormulario43.Show();
            MyProject.Forms.FrmFormulario43.Activate();
        }

        private void txtNumComprobante_ButtonCustomClick(object sender, EventArgs e)
        {
            // `retornoInteger` is reset to 0 before the dialog opens, so the result it holds
            // afterwards comes from this dialog. The Tag array passes the voucher type and "0",
            // plus two empty slots, to `ayuComprobantes`.
            MdlVariables.retornoInteger = 0L;
            MyProject.Forms.ayuComprobantes.Tag = new string[] { Conversions.ToString(tipoComprobante), Conversions.ToString(0), null, null };
            MyProject.Forms.ayuComprobantes.ShowDialog();
        }

        private void txtNumComprobante_Leave(object sender, EventArgs e)
        {
            // Leaving the box applies the voucher filter, which also happens after Enter because
            // of the KeyPress handler below.
            Filtrar_Comprobantes();
        }

        private void txtNumComprobante_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Enter is turned into a Tab, which moves focus and raises Leave, which in turn runs
            // `Filtrar_Comprobantes`.
            if (e.KeyChar == '\r')
                SendKeys.Send("{TAB}");
        }

        private void DgvListadoCompraVentas_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            // Row index -1 is the header row, which has no url to open.
            if (e.RowIndex == -1)
                return;

            var grid = sender as DevComponents.DotNetBar.Controls.DataGridViewX;
            // Verificar si el botón está en la columna esperada
            if (grid.Columns["BotonWeb"] != null && e.ColumnIndex == grid.Columns["BotonWeb"].Index)
            {
                // The url is read only when the grid has a "url" column. It comes from the current
                // row, which is the row holding the clicked button cell.
                if (grid.Columns.Contains("url"))
                {
                    var urlValue = Conversions.ToString(grid.CurrentRow?.Cells["url"]?.Value);

                    // Empty or whitespace-only urls are skipped, so clicking the button on a row
                    // without a link does nothing.
                    if (!Information.IsNothing(urlValue) && !string.IsNullOrWhiteSpace(urlValue))
                    {
                        // Process.Start is called late-bound with the desktop's opener and that
                        // value, so the url opens with its default handler.
                        NewLateBinding.LateCall(null, typeof(Process), "Start", new object[] { "xdg-open", "\"" + urlValue + "\"" }, null, null, null, true);
                    }
                }
            }
        }

        /// <summary>
        /// Counts the checked rows in `dgvRendiciones` first and refuses to continue when none are
        /// checked. After confirmation it sets `estado = 1` on each checked header row and reports
        /// how many updates succeeded.
        /// </summary>
        private void BtnReembolsar_Click(object sender, EventArgs e)
        {
            int item = 0;
            int item1 = 0;
            foreach (DataGridViewRow dr2 in dgvRendiciones.Rows)
            {
                if (Operators.ConditionalCompareObjectEqual(dr2.Cells["check"].Value, true, false))
                    item = checked(item + 1);
            }
            if (item == 0)
            {
                MdlVariables.Alerta_Msgbox("Debe seleccionar un registro", "Alerta");
            }
            else
            {
                ClsComprobante unComprobante = new ClsComprobante(MdlVariables.StrCon);
                // The updates run only when `Pregunta_Msgbox` returns 6; any other answer skips
                // straight to the refresh below.
                if (MdlVariables.Pregunta_Msgbox("¿Esta Seguro?", "Reembolsar") == 6)
                {
                    foreach (DataGridViewRow dr in dgvRendiciones.Rows)
                    {
                        if (Operators.ConditionalCompareObjectEqual(dr.Cells["check"].Value, true, false))
                        {
                            var sql = " UPDATE rendEncabezado SET ";
                            sql += " estado = 1 ";
                            // Converting `codigo` to an integer first means a non-numeric value
                            // throws before a statement is built.
                            sql = sql + " WHERE codigo = " + Conversions.ToString(Conversions.ToInteger(dr.Cells["codigo"].Value));
                            // `item1` counts only the updates `EjecutarSQL` reports as successful.
                            if (myBD.EjecutarSQL(sql, false, true))                            
                                item1 = checked(item1 + 1);
                        }
                    }
                    // One success uses the singular message and more than one the plural; zero
                    // successes show no message.
                    if (item1 == 1)
                        MdlVariables.Info_Msgbox(Conversions.ToString(item1) + " Rendición reembolsada correctamente", "Información");
                    else if (item1 > 1)
                        MdlVariables.Info_Msgbox(Conversions.ToString(item1) + " Rendiciones reembolsadas correctamente", "Información");
                }

                // The list is refreshed whether or not the user confirmed, so checked rows stay
                // visible until reloaded.
                filtrarRendicionesEmitidas();
            }
        }

        private void BtnRendDetallada_Click(object sender, EventArgs e)
        {
            DateTime fIni = default;
            DateTime fFin = default;
            // Tag "2" marks the rendiciones tab as opened in its detailed mode; any other Tag
            // value triggers full setup.
            if (SuperTabItemRendiciones.Visible & Operators.CompareString(SuperTabItemRendiciones.Tag.ToString(), "2", false) == 0)
            {
                SuperTabControl1.SelectedTab = SuperTabItemRendiciones;
            }
            else
            {
                cargaComboTipoFondoRendiciones();
                cargaComboUniNegocioRend();
                CargaItem();
                CargarEstado();
                dtpFecIniFondo.Value = DateAndTime.Now.Date;
                dtpFecFinFondo.Value = DateAndTime.Now.Date;
                chkFecRangoFondo.Checked = false;
                SuperTabItemRendiciones.Tag = 2;
                SuperTabItemRendiciones.Text = "Rendiciones Detalladas";
                chkHoyFondos.Checked = true;
                SuperTabItemRendiciones.Visible = true;
                // `filtro` is cleared here and reseeded with neutral defaults before the first
                // query: zero ids, -1 for `estado`, and `default(DateTime)` for both dates.
                filtro.Clear();
                filtro["fecIni"] = Conversions.ToString(fIni);
                filtro["fecFin"] = Conversions.ToString(fFin);
                filtro["rut"] = Conversions.ToString(0);
                filtro["fondo"] = Conversions.ToString(0);
                filtro["tipofondo"] = Conversions.ToString(0);
                filtro["estadoConta"] = Conversions.ToString(0);
                filtro["estado"] = Conversions.ToString(-1);
                filtro["cuenta"] = Conversions.ToString(0);
                filtro["uninegocio"] = Conversions.ToString(0);
                filtro["item"] = Conversions.ToString(0);
                // Combo indices are set before `filtrarRendicionesEmitidas` runs, so the first
                // query reads them.
                cmbFiltroRendicion.SelectedIndex = 1;
                cmbContaRend.SelectedIndex = 0;
                filtrarRendicionesEmitidas();
            }
        }

        private void btnActualizaSaldosDoc_Click(object sender, EventArgs e)
        {
            MyProject.Forms.FrmActualizaSaldosDoc.Show();
            MyProject.Forms.FrmActualizaSaldosDoc.Activate();
        }

        private void BackgroundWorkerSensorUsuario_DoWork(object sender, DoWorkEventArgs e)
        {
            // Polls the user token every 3 seconds. When the token is found but its host differs
            // from this machine's name, the user is warned, `modoexit` is set to "1" and the
            // application exits.
            while (true)
            {
                if (unUsuario.LeerUsuarioObusToken())
                {
                    if (Operators.CompareString(unUsuario.hostObus, MyProject.Computer.Name, false) != 0)
                    {
                        // Invoke runs the balloon on the UI thread and blocks this worker until it
                        // finishes.
                        Invoke(new Action(() =>
                        {
                            MdlVariables.Mensaje_Balloom(this, "Sistema de Inventario", "Usuario conectado en otro equipo. Se cerrará modulo actual", 5, 2);
                        }
                        ));
                        Application.DoEvents();
                        // The 3-second pause leaves the balloon on screen before
                        // `Application.Exit` closes the forms.
                        Thread.Sleep(3000);
                        MdlVariables.modoexit = Conversions.ToString(1);
                        Application.Exit();
                        break;
                    }
                }
                else
                {
                    // Reached when `LeerUsuarioObusToken` returns false; the same warn, wait and
                    // exit sequence follows.
                    Invoke(new Action(() =>
                    {
                        MdlVariables.Mensaje_Balloom(this, "Sistema de Inventario", "Usuario desconectado. Se cerrará modulo actual", 5, 2);
                    }
                    ));
                    Application.DoEvents();
                    Thread.Sleep(3000);
                    MdlVariables.modoexit = Conversions.ToString(1);
                    Application.Exit();
                }
                Thread.Sleep(3000);
            }
        }

        private void ButtonItem13_Click_1(object sender, EventArgs e)
        {
            // Same first-use pattern as the other tabs, applied to the expenses tab.
            if (SuperTabItemGastos.Visible & Operators.CompareString(SuperTabItemGastos.Tag.ToString(), "1", false) == 0)
            {
                SuperTabControl1.SelectedTab = SuperTabItemGastos;
            }
            else
            {
                CargaTipoDoctoGasto();
                CargaConceptoGasto();
                CargaUniNegGasto();
                CargaUsuariosGasto();
                DtpDesdeGasto.Value = DateAndTime.Now.Date;
                DtpHastaGasto.Value = DateAndTime.Now.Date;
                ChbRangoGasto.Checked = false;
                SuperTabItemGastos.Tag = 1;
                ChkHoyGasto.Checked = true;
                CmbEstadoGasto.SelectedIndex = 0;
                CmbUsuariosGastos.SelectedValue = "All";
                SuperTabItemGastos.Visible = true;
                FiltrarGastos();
            }
        }

        private void CargaUsuariosGasto()
        {
            string selectQuery;
            var sqlConexion = new SqlConnection(MdlVariables.StrCon);
            sqlConexion.Open();
            selectQuery = "  SELECT 'TODOS' as login,'All' as valor";
            selectQuery += " UNION";
            selectQuery += " SELECT login,login as valor FROM [PELDAREX].[dbo].[Usuarios]";
            selectQuery = selectQuery + " where rutcliente=@rutcliente";
            selectQuery += " order by  valor asc";
            try
            {
                var SQLdataAdapter = new SqlDataAdapter(selectQuery, sqlConexion);
                SQLdataAdapter.SelectCommand.Parameters.AddWithValue("@rutcliente", (object)MdlVariables.rutempresa ?? DBNull.Value);
                var dataTable = new DataTable("usuarios");
                SQLdataAdapter.Fill(dataTable);
                CmbUsuariosGastos.DataSource = dataTable;
                CmbUsuariosGastos.DisplayMember = "login";
                CmbUsuariosGastos.ValueMember = "valor";
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                // A failed load shows the raw exception message, and the combo keeps its previous
                // source.
                MessageBox.Show(ex.Message);
                ProjectData.ClearProjectError();
            }
            finally
            {
                if (sqlConexion.State == ConnectionState.Open)
                    sqlConexion.Close();
            }
        }
    }
}
