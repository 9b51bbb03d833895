/*
 * Handles the filter panel for the Bien grid and related actions on the main form. Lookup buttons
 * and F4 open modal picker dialogs; each picker reports its choice through the shared
 * MdlVariables.retornoInteger, which is reset before every dialog. Leave handlers check each typed
 * id with the matching class's Leer() and move focus along a fixed chain: group, subgroup,
 * responsible, location, state, then the filter button. Document printing loads a Stimulsoft
 * template stored in ConFormatos and binds it to a dataset. GrabarMovimientoBienBaja saves a
 * movement, adjusts origin and destination stock, and marks the movement done; the rest manages
 * row selection in the grid.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
	public partial class FrmMenuPrincipal : global::DevComponents.DotNetBar.Office2007RibbonForm
	{
        /// <summary>
        /// The subgroup picker is scoped by idGrupo, so a group must be entered first. The group
        /// text must parse as an integer, otherwise Conversions.ToInteger throws out of this
        /// handler, since nothing here catches it.
        /// </summary>
        private void TxbSubGrupoBien_ButtonCustomClick(object sender, EventArgs e)
        {
            if (StringType.StrCmp(TxbGrupoBien.Text, "", false) == 0)
            {
                MdlVariables.Alerta_Msgbox("Debes Inresar un Grupo", "Alerta");
                TxbGrupoBien.Select();
                return;
            }
            ayuAfiSubGrupos ayuAfiSubGrupos = new ayuAfiSubGrupos();
            // The shared return slot is cleared so a dialog closed without a choice leaves 0,
            // which is read as "no selection". Without the reset, the id from an earlier lookup
            // would be written into this box.
            MdlVariables.retornoInteger = 0L;
            ayuAfiSubGrupos.idGrupo = Conversions.ToInteger(TxbGrupoBien.Text);
            ayuAfiSubGrupos.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbSubGrupoBien.Text = MdlVariables.retornoInteger.ToString();
                // Moves focus onward as a Tab key would, so the Leave validation for this field
                // runs when the box had focus.
                System.Windows.Forms.SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// Same picker pattern as the subgroup lookup but with no precondition. Any nonzero id
        /// returned by the dialog is written as text.
        /// </summary>
        private void TxbResponsableBien_ButtonCustomClick(object sender, EventArgs e)
        {
            ayuAfiResponsables ayuAfiResponsables = new ayuAfiResponsables();
            MdlVariables.retornoInteger = 0L;
            ayuAfiResponsables.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbResponsableBien.Text = MdlVariables.retornoInteger.ToString();
                System.Windows.Forms.SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// Location picker; it follows the same reset, show modally and read-back sequence as the
        /// other lookups.
        /// </summary>
        private void TxbUbicacionesBien_ButtonCustomClick(object sender, EventArgs e)
        {
            ayuAfiUbicaciones ayuAfiUbicaciones = new ayuAfiUbicaciones();
            MdlVariables.retornoInteger = 0L;
            ayuAfiUbicaciones.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbUbicacionesBien.Text = MdlVariables.retornoInteger.ToString();
                System.Windows.Forms.SendKeys.Send("{TAB}");
            }
        }

        private void TxbEstadoBien_ButtonCustomClick(object sender, EventArgs e)
        {
            ayuAfiEstados ayuAfiEstados = new ayuAfiEstados();
            // State ids use -1 as the "nothing chosen" marker and a >= 0 test, because 0 is
            // accepted as a real state here. For example, picking state 0 writes "0", while
            // cancelling leaves -1 and the box is untouched.
            MdlVariables.retornoInteger = -1L;
            ayuAfiEstados.ShowDialog();
            if (MdlVariables.retornoInteger >= 0L)
            {
                TxbEstadoBien.Text = MdlVariables.retornoInteger.ToString();
                System.Windows.Forms.SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// Shared KeyPress filter for the numeric boxes: Enter becomes Tab, clipboard shortcuts
        /// pass through, and any other key is allowed only if it is a digit or backspace.
        /// </summary>
        private void Txb_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            System.Windows.Forms.TextBox textBox = (System.Windows.Forms.TextBox)sender;
            if (e.KeyChar == '\r')
            {
                // Marking Enter as handled keeps the box from processing it, and the Tab sent in
                // its place moves focus and triggers the field's Leave check.
                e.Handled = true;
                System.Windows.Forms.SendKeys.Send("{TAB}");
            }
            else
            {
                if ((System.Windows.Forms.Control.ModifierKeys & System.Windows.Forms.Keys.Control) == System.Windows.Forms.Keys.Control && (e.KeyChar == '\u0001' || e.KeyChar == '\u0003' || e.KeyChar == '\u0016' || e.KeyChar == '\u0018'))
                {
                    return;
                }
                // Every other char is discarded unless it is a digit or backspace. For example,
                // '-', '.' and letters are blocked, so only non-negative whole numbers can be
                // typed.
                if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                {
                    e.Handled = true;
                }
            }
        }

        /// <summary>
        /// Only F4 opens the asset picker; every other key returns at once.
        /// </summary>
        private void TxbIDActivoBien_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            if (e.KeyCode != System.Windows.Forms.Keys.F4)
            {
                return;
            }
            ayuAfiBienes ayuAfiBienes = new ayuAfiBienes();
            MdlVariables.retornoInteger = 0L;
            ayuAfiBienes.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbIDActivoBien.Text = MdlVariables.retornoInteger.ToString();
                System.Windows.Forms.SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// F4 counterpart of a group lookup. A returned id is written and Tab then runs the group's
        /// Leave check.
        /// </summary>
        private void TxbGrupoBien_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            if (e.KeyCode != System.Windows.Forms.Keys.F4)
            {
                return;
            }
            ayuAfiGrupos ayuAfiGrupos = new ayuAfiGrupos();
            MdlVariables.retornoInteger = 0L;
            ayuAfiGrupos.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbGrupoBien.Text = MdlVariables.retornoInteger.ToString();
                System.Windows.Forms.SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// Keyboard twin of TxbSubGrupoBien_ButtonCustomClick, with the same empty-group guard and
        /// the same idGrupo scoping.
        /// </summary>
        private void TxbSubGrupoBien_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            if (e.KeyCode == System.Windows.Forms.Keys.F4)
            {
                if (StringType.StrCmp(TxbGrupoBien.Text, "", false) == 0)
                {
                    MdlVariables.Alerta_Msgbox("Debes Inresar un Grupo", "Alerta");
                    TxbGrupoBien.Select();
                    return;
                }
                ayuAfiSubGrupos ayuAfiSubGrupos = new ayuAfiSubGrupos();
                MdlVariables.retornoInteger = 0L;
                ayuAfiSubGrupos.idGrupo = Conversions.ToInteger(TxbGrupoBien.Text);
                ayuAfiSubGrupos.ShowDialog();
                if (MdlVariables.retornoInteger != 0L)
                {
                    TxbSubGrupoBien.Text = MdlVariables.retornoInteger.ToString();
                    System.Windows.Forms.SendKeys.Send("{TAB}");
                }
            }
        }

        /// <summary>
        /// F4 version of the responsible lookup, identical to the button handler above.
        /// </summary>
        private void TxbResponsableBien_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            if (e.KeyCode != System.Windows.Forms.Keys.F4)
            {
                return;
            }
            ayuAfiResponsables ayuAfiResponsables = new ayuAfiResponsables();
            MdlVariables.retornoInteger = 0L;
            ayuAfiResponsables.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbResponsableBien.Text = MdlVariables.retornoInteger.ToString();
                System.Windows.Forms.SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// F4 version of the location lookup.
        /// </summary>
        private void TxbUbicacionesBien_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            if (e.KeyCode != System.Windows.Forms.Keys.F4)
            {
                return;
            }
            ayuAfiUbicaciones ayuAfiUbicaciones = new ayuAfiUbicaciones();
            MdlVariables.retornoInteger = 0L;
            ayuAfiUbicaciones.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbUbicacionesBien.Text = MdlVariables.retornoInteger.ToString();
                System.Windows.Forms.SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// F4 version of the state lookup, keeping the -1 marker so that state 0 can be picked.
        /// </summary>
        private void TxbEstadoBien_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            if (e.KeyCode != System.Windows.Forms.Keys.F4)
            {
                return;
            }
            ayuAfiEstados ayuAfiEstados = new ayuAfiEstados();
            MdlVariables.retornoInteger = -1L;
            ayuAfiEstados.ShowDialog();
            if (MdlVariables.retornoInteger >= 0L)
            {
                TxbEstadoBien.Text = MdlVariables.retornoInteger.ToString();
                System.Windows.Forms.SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// An empty box is skipped, so the field can be left blank. Leer() returning false means no
        /// record has that id, and focus is sent back to the box. Digit-only text that exceeds int
        /// range, for example "99999999999", makes ToInteger throw OverflowException; the catch
        /// shows it as a read error.
        /// </summary>
        private void TxbIDActivoBien_Leave(object sender, EventArgs e)
        {
            try
            {
                if (StringType.StrCmp(TxbIDActivoBien.Text, "", false) != 0)
                {
                    ClsAfiBienes clsAfiBienes = new ClsAfiBienes();
                    clsAfiBienes.Id = Conversions.ToInteger(TxbIDActivoBien.Text);
                    if (!clsAfiBienes.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Activo no Existe", "Alerta");
                        TxbIDActivoBien.Focus();
                    }
                    else
                    {
                        // After a valid asset id, focus jumps straight to TxbCodInternoBien
                        // instead of following the tab order.
                        TxbCodInternoBien.Focus();
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Activo: " + ex.Message, "Error al leer Activo");
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Validates the group id; on success focus goes to the subgroup box, which starts the
        /// validation chain.
        /// </summary>
        private void TxbGrupoBien_Leave(object sender, EventArgs e)
        {
            try
            {
                if (StringType.StrCmp(TxbGrupoBien.Text, "", false) != 0)
                {
                    ClsAfiGrupo clsAfiGrupo = new ClsAfiGrupo();
                    clsAfiGrupo.Id = Conversions.ToInteger(TxbGrupoBien.Text);
                    if (!clsAfiGrupo.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Grupo no Existe", "Alerta");
                        TxbGrupoBien.Focus();
                    }
                    else
                    {
                        TxbSubGrupoBien.Select();
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Grupo: " + ex.Message, "Error al leer Grupo");
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// A subgroup is checked as the pair (Id, IdGrupo), so a subgroup number that exists only
        /// under another group is reported as missing. If the group is blank, the alert shows and
        /// the handler returns without moving focus.
        /// </summary>
        private void TxbSubGrupoBien_Leave(object sender, EventArgs e)
        {
            try
            {
                if (StringType.StrCmp(TxbSubGrupoBien.Text, "", false) != 0)
                {
                    if (StringType.StrCmp(TxbGrupoBien.Text, "", false) == 0)
                    {
                        MdlVariables.Alerta_Msgbox("Debes Inresar un Grupo", "Alerta");
                        return;
                    }
                    ClsAfiSubGrupo clsAfiSubGrupo = new ClsAfiSubGrupo();
                    clsAfiSubGrupo.Id = Conversions.ToInteger(TxbSubGrupoBien.Text);
                    clsAfiSubGrupo.IdGrupo = Conversions.ToInteger(TxbGrupoBien.Text);
                    if (!clsAfiSubGrupo.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Sub-Grupo no Existe", "Alerta");
                        TxbSubGrupoBien.Focus();
                    }
                    else
                    {
                        TxbResponsableBien.Select();
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Sub-Grupo: " + ex.Message, "Error al leer Sub-Grupo");
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Validates the responsible id; on success focus moves on to the location box.
        /// </summary>
        private void TxbResponsableBien_Leave(object sender, EventArgs e)
        {
            try
            {
                if (StringType.StrCmp(TxbResponsableBien.Text, "", false) != 0)
                {
                    ClsAfiResponsables clsAfiResponsables = new ClsAfiResponsables();
                    clsAfiResponsables.Id = Conversions.ToInteger(TxbResponsableBien.Text);
                    if (!clsAfiResponsables.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Responsable no Existe", "Alerta");
                        TxbResponsableBien.Focus();
                    }
                    else
                    {
                        TxbUbicacionesBien.Focus();
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Responsable: " + ex.Message, "Error al leer Responsable");
                ProjectData.ClearProjectError();
            }
        }


        /// <summary>
        /// Validates the location id; on success focus moves on to the state box.
        /// </summary>
        private void TxbUbicacionesBien_Leave(object sender, EventArgs e)
        {
            try
            {
                if (StringType.StrCmp(TxbUbicacionesBien.Text, "", false) != 0)
                {
                    ClsAfiUbicaciones clsAfiUbicaciones = new ClsAfiUbicaciones();
                    clsAfiUbicaciones.Id = Conversions.ToInteger(TxbUbicacionesBien.Text);
                    if (!clsAfiUbicaciones.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Ubicación no Existe", "Alerta");
                        TxbUbicacionesBien.Focus();
                    }
                    else
                    {
                        TxbEstadoBien.Focus();
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Ubicación: " + ex.Message, "Error al leer Ubicación");
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Last link of the chain; a valid state puts focus on the filter button, so Enter can run
        /// the filter next.
        /// </summary>
        private void TxbEstadoBien_Leave(object sender, EventArgs e)
        {
            try
            {
                if (StringType.StrCmp(TxbEstadoBien.Text, "", false) != 0)
                {
                    ClsAfiEstados clsAfiEstados = new ClsAfiEstados();
                    clsAfiEstados.Id = Conversions.ToInteger(TxbEstadoBien.Text);
                    if (!clsAfiEstados.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Estado no Existe", "Alerta");
                        TxbEstadoBien.Focus();
                    }
                    else
                    {
                        BtnFiltrarBien.Focus();
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Estado: " + ex.Message, "Error al leer Estado");
                ProjectData.ClearProjectError();
            }
        }

        private void BtnFiltrarBien_Click(object sender, EventArgs e)
        {
            FiltrarActivoBienes();
        }

        private void ButtonX22_Click(object sender, EventArgs e)
        {
            GridAExcel(DgvBienes);
        }

        /// <summary>
        /// Only hides the Bienes tab item; no filter values or grid rows are cleared here.
        /// </summary>
        private void ButtonX23_Click(object sender, EventArgs e)
        {
            SuperTabItemBienes.Visible = false;
        }

        private void ButtonItem13_Click_2(object sender, EventArgs e)
        {
            // movimientoBajar is set before Show, so the flag is already in place when the form's
            // Load event runs.
            FrmAfiMovimientos frmAfiMovimientos = new FrmAfiMovimientos();
            frmAfiMovimientos.movimientoBajar = true;
            frmAfiMovimientos.Show();
        }

        private void DgvBienes_CellDoubleClick(object sender, System.Windows.Forms.DataGridViewCellEventArgs e)
        {
            // RowIndex -1 is the column header row, so double-clicking a header opens nothing.
            if (e.RowIndex <= -1)
            {
                return;
            }
            // The id is read from the current row's "id" cell, and the asset form opens modally,
            // blocking this form until it closes.
            FrmAfiIngresoActivo frmAfiIngresoActivo = new FrmAfiIngresoActivo();
            frmAfiIngresoActivo.idActivo = Conversions.ToInteger(DgvBienes.CurrentRow.Cells["id"].Value);
            frmAfiIngresoActivo.ShowDialog();
        }

        private void BtnInvMINEDUC_Click(object sender, EventArgs e)
        {
			// Code 5 is the only document number handled by ImprimirDocumento's switches, where it
			// selects the planillaInventarioMineduc template.
			DiseñoDocumentos(5, "");
        }

		/// <summary>
		/// Both branches clear the location and state boxes, so any toggle discards what was typed.
		/// Only the Enabled state differs: checked locks both filters, unchecked reopens them.
		/// </summary>
		private void ChkSoloBaja_CheckedChanged(object sender, EventArgs e)
		{
			if (ChkSoloBaja.Checked)
			{
				TxbUbicacionesBien.Text = "";
				TxbUbicacionesBien.Enabled = false;
				TxbEstadoBien.Text = "";
				TxbEstadoBien.Enabled = false;
			}
			else
			{
				TxbUbicacionesBien.Text = "";
				TxbUbicacionesBien.Enabled = true;
				TxbEstadoBien.Text = "";
				TxbEstadoBien.Enabled = true;
			}
		}

		private void DgvMovimientos_CellDoubleClick(object sender, System.Windows.Forms.DataGridViewCellEventArgs e)
		{
			if (e.RowIndex <= -1)
			{
				return;
			}
			// Unlike the asset form, the movement form opens non-modally with the row's id preset,
			// so several can be open at once.
			FrmAfiMovimientos frmAfiMovimientos = new FrmAfiMovimientos();
			frmAfiMovimientos.idMovimiento = Conversions.ToInteger(DgvMovimientos.CurrentRow.Cells["id"].Value);
			frmAfiMovimientos.Show();
		}

		/// <summary>
		/// Three switches on Documento pick the template name, the template query and the data
		/// query, and each handles only case 5. Any other value leaves adapter null, so Fill
		/// throws; the catch logs it and the method returns false.
		/// </summary>
		public bool ImprimirDocumento(int Documento)
		{
			bool result = false;

			try
			{
				string tmplt = null;
				switch (Documento)
				{
					case 5:
						{
							tmplt = "planillaInventarioMineduc";
							break;
						}
				}

				Stimulsoft.Report.StiReport report = null;
				// The connection is never opened here; SqlDataAdapter.Fill opens it for the query
				// and closes it afterwards.
				var connection = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon);
				var ds = new System.Data.DataSet();
				System.Data.SqlClient.SqlDataAdapter adapter = null;
				switch (Documento)
				{
					case 5:
						{
							string sql = "Select nombre_archivo, archivo FROM ConFormatos WHERE nombre_archivo= @nomfile";
							adapter = new System.Data.SqlClient.SqlDataAdapter(sql, connection);
							adapter.SelectCommand.Parameters.Add(new System.Data.SqlClient.SqlParameter("@nomfile", tmplt));
							break;
						}
				}

				adapter.Fill(ds, "Archivos");
				// If no template row exists for the name, the user is alerted and the method
				// returns false before any data is queried.
				if (ds.Tables[0].Rows.Count <= 0)
				{
					MdlVariables.Alerta_Msgbox("Sin formato definido", "Alerta");
					return false;
				}
				var r = ds.Tables[0].Rows;
				// Rows are matched again with a case-sensitive compare. A returned row whose name
				// differs only in letter case is skipped, and if several rows match, the last blob
				// loaded wins.
				foreach (System.Data.DataRow dr in r)
				{
					if (StringType.StrCmp(dr["nombre_archivo"].ToString(), tmplt, false) == 0)
					{
						var blob = (byte[])dr["archivo"];

						// Asignando formato
						report = new Stimulsoft.Report.StiReport();
						report.Load(blob);
					}
				}

				// The template dataset is thrown away and replaced by the report data built below.
				ds = new System.Data.DataSet();
				var cFn = new ClsAfiBienes();

				switch (Documento)
				{
					case 5:
						{
							// The filters come from shared state: the group from
							// MdlVariables.grupoInforme, the period from
							// MdlVariables.periodoInforme, and the unit from the combo on the
							// default FrmAfiInformeMINEDUC instance. That form must hold the
							// user's choice when this runs.
							cFn.Id = 0;
							cFn.Grupo = MdlVariables.grupoInforme;
							ds = cFn.DS_PlanillaInventarioMINEDUC(MdlVariables.periodoInforme, Conversions.ToInteger(My.MyProject.Forms.FrmAfiInformeMINEDUC.CmbUninegActivo.SelectedValue));
							break;
						}
				}


				// When no template row matched by name, report stays null and nothing is shown,
				// yet result still becomes true.
				if (!ReferenceEquals(report, null))
				{
					report.RegData(ds);
					report.ReportName = "Informe MINEDUC";
					report.Show();
				}

				// True only means no exception was thrown, not that a report was actually
				// displayed.
				result = true;
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				// Failures go through MdlVariables.Log with the message and stack trace, and the
				// method keeps false as its result.
				MdlVariables.Log(MdlVariables.dirdellog, string.Format("Error – «{0}»", "Al Imprimir Documentos") + ex.Message, ex.StackTrace.ToString(), true, System.Windows.Forms.MessageBoxIcon.Warning, "Error", true);
				ProjectData.ClearProjectError();
			}

			return result;
		}

		/// <summary>
		/// Opens a non-modal viewer for an already built report, titled "VISTA PREVIA" plus the
		/// report name, at 91% zoom with the designer disabled.
		/// </summary>
		private void VistaPreviaMenu(Stimulsoft.Report.StiReport report)
		{
			var frmPrev = new FrmVisorStimulsoft();
			frmPrev.Text = "VISTA PREVIA " + report.ReportName;
			frmPrev.StiViewerControl1.Localize();
			frmPrev.StiViewerControl1.ShowEditor = false;
			frmPrev.StiViewerControl1.IsEditorActivated = false;
			frmPrev.StiViewerControl1.Show();
			frmPrev.StiViewerControl1.Zoom = 0.91d;
			frmPrev.StiViewerControl1.Report = report;
			frmPrev.Show();
		}

        private void BtnInformeMINEDUC_Click(object sender, EventArgs e)
        {
            // Uses the VB default form instance, so repeated clicks bring back the same window
            // instead of creating a new one.
            My.MyProject.Forms.FrmAfiInformeMINEDUC.Show();
            My.MyProject.Forms.FrmAfiInformeMINEDUC.Activate();
        }

        /// <summary>
        /// Runs a fixed chain of writes: save the movement, update the asset's location and
        /// responsible, subtract from origin stock, add to destination stock, then set the
        /// movement's Estado. Each step runs only if the one before it succeeded. Any failure shows
        /// an alert and returns false, and writes already saved are not undone here.
        /// </summary>
        private bool GrabarMovimientoBienBaja(int _idActivo, int _ubicacionOrigen, int _cantidadOrigen, int _ubicacionDestino, int _cantidadDestino, DateTime _fechaMovimiento, int _cantidad, int _responsable, string _notas, int _stock, int _motivo)
        {
            bool result = default;
            try
            {
                var clsMovimiento = new ClsAfiMovimientos();
                bool Baja = true;
                // The movement gets its id from ObtenerUltimoId before Grabar. FechaMovimiento is
                // always the current time, not a caller value.
                clsMovimiento.Id = clsMovimiento.ObtenerUltimoId();
                clsMovimiento.IdActivo = _idActivo;
                clsMovimiento.FechaMovimiento = DateAndTime.Now;
                clsMovimiento.UbicacionOrigen = _ubicacionOrigen;
                clsMovimiento.UbicacionDestino = _ubicacionDestino;
                clsMovimiento.Cantidad = _cantidad;
                clsMovimiento.Responsable = _responsable;
                clsMovimiento.Notas = _notas;
                clsMovimiento.Stock = _stock;
                clsMovimiento.Motivo = _motivo;
                if (clsMovimiento.Grabar())
                {
                    if (Baja)
                    {
                        // The asset record is moved to the destination location and responsible
                        // before any stock row changes.
                        clsMovimiento.ActualizarDatosActivo(clsMovimiento.UbicacionDestino, clsMovimiento.Responsable);
                        var clsStock = new ClsAfiStock();
                        // Leer is called with Id cleared and with asset and location set. True
                        // means a stock row exists and is updated; false leads to the branch that
                        // creates one with a new id.
                        clsStock.Id = 0;
                        clsStock.IdActivo = clsMovimiento.IdActivo;
                        clsStock.Ubicacion = clsMovimiento.UbicacionOrigen;
                        if (clsStock.Leer())
                        {
                            // The new origin quantity comes from the caller's _cantidadOrigen, not
                            // the stored value. For example, 10 on hand and a move of 3 gives 7.
                            // The checked arithmetic turns int overflow into an exception, which
                            // the catch below reports.
                            clsStock.CantidadDisponible = checked(_cantidadOrigen - clsMovimiento.Cantidad);
                            clsStock.FechaUltimaActualizacion = DateAndTime.Now;
                            if (clsStock.Grabar())
                            {
                                // grabar stock destino
                                clsStock.Id = 0;
                                // The same ClsAfiStock object is reused for the destination: Id is
                                // reset and Ubicacion is switched, while IdActivo carries over.
                                clsStock.Ubicacion = clsMovimiento.UbicacionDestino;
                                if (clsStock.Leer())
                                {
                                    // Destination quantity is _cantidadDestino plus the moved
                                    // amount; for example, 2 + 3 gives 5.
                                    clsStock.CantidadDisponible = checked(_cantidadDestino + clsMovimiento.Cantidad);
                                    clsStock.FechaUltimaActualizacion = DateAndTime.Now;
                                    if (!clsStock.Grabar())
                                    {
                                        MdlVariables.Alerta_Msgbox("Error al grabar Stock Destino", "Alerta");
                                        result = false;
                                    }
                                    else
                                    {
                                        // Actualizar estado de movimiento
                                        clsMovimiento.Estado = true;
                                        // Estado is set to true only after both stock rows have
                                        // been saved.
                                        if (clsMovimiento.ActualizarEstado())
                                        {
                                            result = true;
                                        }
                                        else
                                        {
                                            MdlVariables.Alerta_Msgbox("Error al Actualizar Estado", "Alerta");
                                            result = false;
                                        }
                                    }
                                }
                                else
                                {
                                    // There is no destination stock row yet, so a new one is
                                    // created with the moved amount added to _cantidadDestino.
                                    clsStock.Id = clsStock.ObtenerUltimoId();
                                    clsStock.CantidadDisponible = checked(_cantidadDestino + clsMovimiento.Cantidad);
                                    clsStock.FechaUltimaActualizacion = DateAndTime.Now;
                                    if (!clsStock.Grabar())
                                    {
                                        MdlVariables.Alerta_Msgbox("Error al grabar Stock Destino", "Alerta");
                                        result = false;
                                    }
                                    else
                                    {
                                        // Actualizar estado de movimiento
                                        clsMovimiento.Estado = true;
                                        if (clsMovimiento.ActualizarEstado())
                                        {
                                            result = true;
                                        }
                                        else
                                        {
                                            MdlVariables.Alerta_Msgbox("Error al Actualizar Estado", "Alerta");
                                            result = false;
                                        }
                                    }
                                }
                            }
                            else
                            {
                                MdlVariables.Alerta_Msgbox("Error al grabar Stock Origen", "Alerta");
                                result = false;
                            }
                        }
                        else
                        {
                            // There is no origin stock row, so one is created from _cantidadOrigen
                            // minus the amount. The result can be negative; for example, 2 − 5
                            // stores −3.
                            clsStock.Id = clsStock.ObtenerUltimoId();
                            clsStock.CantidadDisponible = checked(_cantidadOrigen - clsMovimiento.Cantidad);
                            clsStock.FechaUltimaActualizacion = DateAndTime.Now;
                            if (clsStock.Grabar())
                            {
                                // grabar stock destino
                                clsStock.Id = 0;
                                clsStock.Ubicacion = clsMovimiento.UbicacionDestino;
                                if (clsStock.Leer())
                                {
                                    clsStock.CantidadDisponible = checked(_cantidadDestino + clsMovimiento.Cantidad);
                                    clsStock.FechaUltimaActualizacion = DateAndTime.Now;
                                    if (!clsStock.Grabar())
                                    {
                                        MdlVariables.Alerta_Msgbox("Error al grabar Stock Destino", "Alerta");
                                        result = false;
                                    }
                                    else
                                    {
                                        // Actualizar estado de movimiento
                                        clsMovimiento.Estado = true;
                                        if (clsMovimiento.ActualizarEstado())
                                        {
                                            result = true;
                                        }
                                        else
                                        {
                                            MdlVariables.Alerta_Msgbox("Error al Actualizar Estado", "Alerta");
                                            result = false;
                                        }
                                    }
                                }
                                else
                                {
                                    clsStock.Id = clsStock.ObtenerUltimoId();
                                    clsStock.CantidadDisponible = checked(_cantidadDestino + clsMovimiento.Cantidad);
                                    clsStock.FechaUltimaActualizacion = DateAndTime.Now;
                                    if (!clsStock.Grabar())
                                    {
                                        MdlVariables.Alerta_Msgbox("Error al grabar Stock Destino", "Alerta");
                                        result = false;
                                    }
                                    else
                                    {
                                        // Actualizar estado de movimiento
                                        clsMovimiento.Estado = true;
                                        if (clsMovimiento.ActualizarEstado())
                                        {
                                            result = true;
                                        }
                                        else
                                        {
                                            MdlVariables.Alerta_Msgbox("Error al Actualizar Estado", "Alerta");
                                            result = false;
                                        }
                                    }
                                }
                            }
                            else
                            {
                                MdlVariables.Alerta_Msgbox("Error al grabar Stock Origen", "Alerta");
                                result = false;
                            }
                        }
                    }
                }
                else
                {
                    MdlVariables.Alerta_Msgbox("Error al grabar Movimiento", "Alerta");
                    result = false;
                }
            }
            catch (Exception ex)
            {
                // Exceptions, including OverflowException from the checked sums, are shown to the
                // user, and result keeps its default false.
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al grabar Movimiento: " + ex.Message, "Error al grabar Movimiento");
                ProjectData.ClearProjectError();
            }

            return result;
        }

        private void DgvBienes_CellClick(object sender, System.Windows.Forms.DataGridViewCellEventArgs e)
        {
            // Selection is toggled by hand only for clicks on a data cell of the "Seleccionar"
            // column; header clicks (row -1) and other columns are ignored.
            if (e.RowIndex >= 0 && e.ColumnIndex >= 0 && DgvBienes.Columns.Contains("Seleccionar") && StringType.StrCmp(DgvBienes.Columns[e.ColumnIndex].Name, "Seleccionar", false) == 0)
            {
                var _checked = DgvBienes.Rows[e.RowIndex].Cells["Seleccionar"];
                bool isChecked = false;
                // A null or DBNull cell value counts as unchecked, so the first click on a new row
                // sets true.
                if (_checked.Value != null && _checked.Value != System.DBNull.Value)
                    isChecked = Conversions.ToBoolean(_checked.Value);
                _checked.Value = !isChecked;
                // Repaints the row so the new check state appears at once.
                DgvBienes.InvalidateRow(e.RowIndex);
            }
        }

        /// <summary>
        /// Sets "Seleccionar" on every row to the header box state. EndEdit then commits any cell
        /// still being edited, and RefreshEdit redraws the current cell so it does not keep showing
        /// its old value.
        /// </summary>
        private void CheckBoxHeader_CheckedChanged(object sender, EventArgs e)
        {
            var isChecked = ((System.Windows.Forms.CheckBox)sender).Checked;
            foreach (System.Windows.Forms.DataGridViewRow r in DgvBienes.Rows)
                r.Cells["Seleccionar"].Value = isChecked;
            DgvBienes.EndEdit();
            DgvBienes.RefreshEdit();
        }

        /// <summary>
        /// Realigns the header checkbox whenever a column width changes.
        /// </summary>
        private void DgvBienes_ColumnWidthChanged(object sender, System.Windows.Forms.DataGridViewColumnEventArgs e)
        {
            ReposicionarCheckBoxHeaderBienes();
        }

        /// <summary>
        /// Realigns the header checkbox on scroll so it stays over its column.
        /// </summary>
        private void DgvBienes_Scroll(object sender, System.Windows.Forms.ScrollEventArgs e)
        {
            ReposicionarCheckBoxHeaderBienes();
        }

        /// <summary>
        /// Centres the checkbox on the visible part of the "Seleccionar" header cell. For example,
        /// a header at X 200 and 60 wide with a 14-wide box gives 200 + round(46 / 2) = 223.
        /// Nothing happens if the box is missing or hidden, or if the column is absent.
        /// </summary>
        private void ReposicionarCheckBoxHeaderBienes()
        {
            if (chkSeleccionarTodosBienes != null && chkSeleccionarTodosBienes.Visible && DgvBienes.Columns.Contains("Seleccionar"))
            {
                var headerRect = DgvBienes.GetCellDisplayRectangle(DgvBienes.Columns["Seleccionar"].Index, -1, true);
                chkSeleccionarTodosBienes.Location = new System.Drawing.Point(headerRect.Location.X + (int)Math.Round((headerRect.Width - chkSeleccionarTodosBienes.Width) / 2.0d), headerRect.Location.Y + (int)Math.Round((headerRect.Height - chkSeleccionarTodosBienes.Height) / 2.0d));
            }
        }
	}
}
