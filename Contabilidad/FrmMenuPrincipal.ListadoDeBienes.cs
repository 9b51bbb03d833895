/*
 * Supports the asset screens of the main menu form: it checks movement locations and responsibles
 * as the user tabs through, exports the movements grid, opens the year close for administrators
 * and drives the asset listing tab. BtnListarBienes_Click clears the filters, reloads the user and
 * business unit combos, shows the tab and calls FiltrarActivoBienes. That method turns the filter
 * boxes and date options into stored procedure parameters, binds the result to DgvBienes and calls
 * FormatGridActivoBien. When no state filter applies, it also shows a selection column, a header
 * select-all checkbox and the mass write-off and label controls. The lookup buttons open dialogs
 * that hand back the chosen id through MdlVariables.retornoInteger.
 */
namespace Contabilidad
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Data;
    using System.Drawing;
    using System.Windows.Forms;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using DevComponents.DotNetBar;
    using System.Resources;
    using DevComponents.Editors;

    public partial class FrmMenuPrincipal : DevComponents.DotNetBar.Office2007RibbonForm
    {

        /// <summary>
        /// Runs when the destination location box loses focus. An empty box is skipped, so the user
        /// can leave it blank. Otherwise the text is read as a location id and looked up with Leer.
        /// A false result shows an alert and puts focus back on the box. A true result moves focus
        /// on to the responsible box.
        /// </summary>
        private void TxbUbiDestinoMov_Leave(object sender, EventArgs e)
        {
            try
            {
                if (TxbUbiDestinoMov.Text != "")
                {
                    var Ubicacion = new ClsAfiUbicaciones();
                    // Conversions.ToInteger throws on non-numeric text such as "abc". That
                    // exception goes to the catch below and is shown as an error, not as the "does
                    // not exist" alert.
                    Ubicacion.Id = Conversions.ToInteger(TxbUbiDestinoMov.Text);
                    if (!Ubicacion.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Ubicación Destino no Existe", "Alerta");
                        TxbUbiDestinoMov.Focus();
                    }
                    else
                    {
                        TxbResponsableMov.Focus();
                    }
                }
            }
            catch (Exception ex)
            {
                // The VB project error is set and cleared around the message, so the Err state
                // does not outlive this handler.
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Ubicación Destino: " + ex.Message, "Error al leer Ubicación Destino");
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Follows the same pattern as the destination check, but uses ClsAfiResponsables. A valid
        /// id moves focus to ButtonX1, and an unknown id keeps focus in the responsible box.
        /// </summary>
        private void TxbResponsableMov_Leave(object sender, EventArgs e)
        {
            try
            {
                if (TxbResponsableMov.Text != "")
                {
                    var Responsable = new ClsAfiResponsables();
                    Responsable.Id = Conversions.ToInteger(TxbResponsableMov.Text);
                    if (!Responsable.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Responsable no Existe", "Alerta");
                        TxbResponsableMov.Focus();
                    }
                    else
                    {
                        this.ButtonX1.Focus();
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
        /// Sends whatever DgvMovimientos currently shows to GridAExcel.
        /// </summary>
        private void ButtonX15_Click(object sender, EventArgs e)
        {
            GridAExcel(DgvMovimientos);
        }
        private void BtnCierrePeriodo_Click(object sender, EventArgs e)
        {
            // administrador is converted to a number and only the exact value 1 is let through.
            // Any other numeric value gets the administrators-only alert.
            if (Conversions.ToDouble(administrador) == 1d)
            {
                // Show followed by Activate also brings the shared form instance to the front when
                // it is already open.
                Contabilidad.My.MyProject.Forms.FrmAfiCierreAnio.Show();
                Contabilidad.My.MyProject.Forms.FrmAfiCierreAnio.Activate();
            }
            else
            {
                MdlVariables.Alerta_Msgbox("Proceso solo disponible para Administradores", "Alerta");
            }
        }      
    
        /// <summary>
        /// Resets every text filter and the write-off-only box, then shows and selects the listing
        /// tab and runs the query. The date options and the range pickers keep their current state.
        /// </summary>
        private void BtnListarBienes_Click(object sender, EventArgs e)
        {
            try
            {
                TxbIDActivoBien.Text = "";
                TxbCodBarraBien.Text = "";
                TxbCodInternoBien.Text = "";
                TxbGrupoBien.Text = "";
                TxbSubGrupoBien.Text = "";
                TxbResponsableBien.Text = "";
                TxbUbicacionesBien.Text = "";
                TxbEstadoBien.Text = "";
                LblInfoBien.Text = "";
                // With this unchecked and TxbEstadoBien empty, the query runs with estado -1, so
                // the first listing shows the selection column and the mass write-off controls.
                ChkSoloBaja.Checked = false;
                // The combos are reloaded before filtering because FiltrarActivoBienes reads their
                // SelectedValue for the business unit and user parameters.
                CargaUsuarioActivo();
                CargaUniNegActivo();
                SuperTabItemBienes.Visible = true;
                SuperTabControl1.SelectedTab = SuperTabItemBienes;
                FiltrarActivoBienes();
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MessageBox.Show("Ocurrió un error al filtrar los bienes: " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                ProjectData.ClearProjectError();
            }
        }
        /// <summary>
        /// Builds one call to sp_AfiBienesGrilla_Sel from the filter controls, binds the returned
        /// table to DgvBienes and then switches the selection and write-off UI on or off according
        /// to estado. Any failure, from parsing a box to the database call to formatting, is caught
        /// at the end and shown in a message box.
        /// </summary>
        private void FiltrarActivoBienes()
        {
            try
            {
                int ID;
                int grupo;
                int subGrupo;
                int responsable;
                int ubicaciones;
                int estado;
                string codigoBarra;
                string codigoInterno;
                int UninegId;
                string loging;
                DateTime FechaIni = default, FechaFin = default;

                LblInfoBien.Text = " Buscando Datos...";
                // The grid is unbound before the query, so an exception partway through leaves an
                // empty grid rather than the previous results.
                DgvBienes.DataSource = null;

                // Each empty numeric box sends 0. A non-numeric entry makes Convert.ToInt32 throw
                // a FormatException, which lands in the catch at the end.
                ID = string.IsNullOrEmpty(TxbIDActivoBien.Text) ? 0 : Convert.ToInt32(TxbIDActivoBien.Text);
                grupo = string.IsNullOrEmpty(TxbGrupoBien.Text) ? 0 : Convert.ToInt32(TxbGrupoBien.Text);
                subGrupo = string.IsNullOrEmpty(TxbSubGrupoBien.Text) ? 0 : Convert.ToInt32(TxbSubGrupoBien.Text);
                responsable = string.IsNullOrEmpty(TxbResponsableBien.Text) ? 0 : Convert.ToInt32(TxbResponsableBien.Text);
                ubicaciones = string.IsNullOrEmpty(TxbUbicacionesBien.Text) ? 0 : Convert.ToInt32(TxbUbicacionesBien.Text);
                // The state filter defaults to -1 rather than 0. The -1 value is the one later
                // tested to turn on the selection column and the mass write-off controls.
                estado = string.IsNullOrEmpty(TxbEstadoBien.Text) ? -1 : Convert.ToInt32(TxbEstadoBien.Text);
                // The write-off-only checkbox overrides any typed state with 999, which also hides
                // all the selection UI further down.
                estado = ChkSoloBaja.Checked ? 999 : estado;
                // Empty code boxes send the string "0", not an empty string.
                codigoBarra = string.IsNullOrEmpty(TxbCodBarraBien.Text) ? "0" : TxbCodBarraBien.Text;
                codigoInterno = string.IsNullOrEmpty(TxbCodInternoBien.Text) ? "0" : TxbCodInternoBien.Text;

                // IIf evaluates both branches, and a null SelectedValue yields 0 for the business
                // unit and "(All)" for the user.
                UninegId = Conversions.ToInteger(Interaction.IIf(Information.IsNothing(RuntimeHelpers.GetObjectValue(CmbUninegActivo.SelectedValue)), 0, CmbUninegActivo.SelectedValue));
                loging = Conversions.ToString(Interaction.IIf(Information.IsNothing(RuntimeHelpers.GetObjectValue(CmbUsuarioActivo.SelectedValue)), "(All)", CmbUsuarioActivo.SelectedValue));

                // With the range box checked, the picker values are round-tripped through
                // short-date text, which drops the time. For example, a picker at 15:30 becomes
                // midnight of the same day, for both ends.
                if (ChkPorRangoActivo.Checked)
                {
                    FechaIni = Conversions.ToDate(DtpFechaIniActivo.Value.ToShortDateString());
                    FechaFin = Conversions.ToDate(DtpFechaFinActivo.Value.ToShortDateString());
                }
                else
                {
                    // Comparing true with each Checked property in turn acts like a Select Case
                    // True. The first checked option in this order wins: current month, previous
                    // month, today, previous year, current year. If none is checked, both dates
                    // stay at DateTime's default value.
                    bool evaluate = true;
                    if (evaluate == ChkMesActActivo.Checked)
                    {
                        FechaIni = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), checked(DateAndTime.Month(DateTime.Now) + 0), 1);
                        // DateSerial with day 0 rolls back to the last day of the previous month.
                        // In March, month 4 with day 0 gives the 31st of March. In December, month
                        // 13 with day 0 gives the 31st of December of the same year.
                        FechaFin = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), checked(DateAndTime.Month(DateTime.Now) + 1), 0);
                    }
                    else if (evaluate == ChkMesAntActivo.Checked)
                    {
                        FechaIni = DateTime.Now;
                        // One month is subtracted before the first and last days are built. In
                        // January this moves FechaIni into December of the prior year, so the year
                        // is taken from the shifted value.
                        FechaIni = DateAndTime.DateAdd(DateInterval.Month, -1.0, FechaIni);
                        FechaIni = DateAndTime.DateSerial(DateAndTime.Year(FechaIni), checked(DateAndTime.Month(FechaIni) + 0), 1);
                        // FechaFin takes its year and month from the already shifted FechaIni, so
                        // both ends fall in the same previous month.
                        FechaFin = DateAndTime.DateSerial(DateAndTime.Year(FechaIni), checked(DateAndTime.Month(FechaIni) + 1), 0);
                    }
                    else if (evaluate == ChkHoyActivo.Checked)
                    {
                        // Unlike the other options, both ends keep the current time of day, so
                        // start and end are the same instant.
                        FechaIni = DateTime.Now;
                        FechaFin = DateTime.Now;
                    }
                    else if (evaluate == ChkAnioAntActivo.Checked)
                    {
                        // The previous year is covered from the first second of the 1st of January
                        // to 23:59:59 on the 31st of December.
                        FechaIni = new DateTime(checked(DateAndTime.Now.Year - 1), 1, 1, 0, 0, 0);
                        FechaFin = new DateTime(checked(DateAndTime.Now.Year - 1), 12, 31, 23, 59, 59);
                    }
                    else if (evaluate == ChkAnioActActivo.Checked)
                    {
                        FechaIni = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), 1, 1);
                        // Month 13 with day 0 gives the 31st of December of the current year at
                        // midnight.
                        FechaFin = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), 13, 0);
                    }
                }

                // A new connection is opened per query and disposed by the using block, even when
                // the query throws.
                using (var CONN = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon))
                {
                    CONN.Open();
                    using (var CMD = new System.Data.SqlClient.SqlCommand("sp_AfiBienesGrilla_Sel", CONN))
                    {
                        CMD.CommandType = System.Data.CommandType.StoredProcedure;
                        CMD.Parameters.AddWithValue("@id", ID);
                        CMD.Parameters.AddWithValue("@codigoBarra", codigoBarra);
                        CMD.Parameters.AddWithValue("@codigoInterno", codigoInterno);
                        CMD.Parameters.AddWithValue("@grupo", grupo);
                        CMD.Parameters.AddWithValue("@subGrupo", subGrupo);
                        CMD.Parameters.AddWithValue("@responsable", responsable);
                        CMD.Parameters.AddWithValue("@ubicaciones", ubicaciones);
                        CMD.Parameters.AddWithValue("@estado", estado);
                        CMD.Parameters.AddWithValue("@uniNeg", UninegId);
                        CMD.Parameters.AddWithValue("@loging", loging);
                        CMD.Parameters.AddWithValue("fechaIni", FechaIni);
                        CMD.Parameters.AddWithValue("fechaFin", FechaFin);
                        var DA = new System.Data.SqlClient.SqlDataAdapter(CMD);
                        var DT = new System.Data.DataTable();
                        // Fill loads every row the procedure returns into DT, which then becomes
                        // the grid's data source.
                        DA.Fill(DT);
                        DgvBienes.DataSource = DT;
                        // The selection column is an unbound column added only once. Binding a new
                        // DataTable keeps it, so later refreshes find it already present and skip
                        // this block.
                        if (estado == -1)
                        {
                            if (!DgvBienes.Columns.Contains("Seleccionar"))
                            {
                                var chkSeleccionarColumn = new DevComponents.DotNetBar.Controls.DataGridViewCheckBoxXColumn();
                                chkSeleccionarColumn.Name = "Seleccionar";
                                chkSeleccionarColumn.HeaderText = "";
                                chkSeleccionarColumn.Width = 30;
                                chkSeleccionarColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                                // A read-only cell cannot be toggled through the grid's own
                                // editing, so any change to a selection has to set the cell Value
                                // from code.
                                chkSeleccionarColumn.ReadOnly = true;
                                DgvBienes.Columns.Add(chkSeleccionarColumn);
                                // On the first creation every row starts unselected.
                                foreach (DataGridViewRow row in DgvBienes.Rows)
                                    row.Cells["Seleccionar"].Value = false;
                            }
                        }
                        else
                        {
                            // For any state other than -1, the column is only hidden, not removed,
                            // so it is reused when the filter returns to -1.
                            if (DgvBienes.Columns.Contains("Seleccionar")) DgvBienes.Columns["Seleccionar"].Visible = false;
                            BtnBajaMasiva.Visible = false;
                            LblMotivo.Visible = false;
                            CmbMotivo.Visible = false;
                        }
                        LblInfoBien.Text = " Cantidad Registros: " + DT.Rows.Count;
                        // FormatGridActivoBien hides every column, including Seleccionar. For that
                        // reason the block below re-shows the column after formatting and moves it
                        // to display position 0.
                        FormatGridActivoBien();
                        if (estado == -1)
                        {
                            DgvBienes.Columns["Seleccionar"].DisplayIndex = 0;
                            DgvBienes.Columns["Seleccionar"].Visible = true;
                            BtnBajaMasiva.Visible = true;
                            LblMotivo.Visible = true;
                            CmbMotivo.Visible = true;
                            CmbMotivo.SelectedIndex = 0;
                            // The header checkbox is created and subscribed once and then lives as
                            // a child control of the grid. This keeps
                            // CheckBoxHeader_CheckedChanged from being attached again on each
                            // refresh.
                            if (chkSeleccionarTodosBienes == null)
                            {
                                chkSeleccionarTodosBienes = new CheckBox();
                                chkSeleccionarTodosBienes.Size = new Size(15, 15);
                                chkSeleccionarTodosBienes.CheckedChanged += CheckBoxHeader_CheckedChanged;
                                DgvBienes.Controls.Add(chkSeleccionarTodosBienes);
                            }
                            // Row -1 gives the header cell rectangle, and the checkbox is centred
                            // in it with Math.Round. For a header 30 wide and 22 high, (30-15)/2 =
                            // 7.5 rounds to 8 and (22-15)/2 = 3.5 rounds to 4, giving an offset of
                            // (8, 4).
                            var rCheckBoxHeader = DgvBienes.GetCellDisplayRectangle(DgvBienes.Columns["Seleccionar"].Index, -1, true);
                            chkSeleccionarTodosBienes.Location = new Point(rCheckBoxHeader.Location.X + (int)Math.Round((rCheckBoxHeader.Width - chkSeleccionarTodosBienes.Width) / 2.0), rCheckBoxHeader.Location.Y + (int)Math.Round((rCheckBoxHeader.Height - chkSeleccionarTodosBienes.Height) / 2.0));
                            // Resetting to unchecked raises CheckedChanged only if the box was
                            // checked before the refresh.
                            chkSeleccionarTodosBienes.Checked = false;
                            chkSeleccionarTodosBienes.Visible = true;
                            // The label printing button is shown only when the query returned
                            // rows. It is never hidden again in this branch, so after an empty
                            // result it keeps whatever visibility it had.
                            if (DgvBienes.Rows.Count > 0) BtnImpEtiqueta.Visible = true;
                        }
                        else
                        {
                            // Any state filter, including the 999 write-off-only value, hides the
                            // write-off, label and reason controls and the header checkbox.
                            BtnBajaMasiva.Visible = false;
                            BtnImpEtiqueta.Visible = false;
                            LblMotivo.Visible = false;
                            CmbMotivo.Visible = false;
                            if (chkSeleccionarTodosBienes != null)
                                chkSeleccionarTodosBienes.Visible = false;
                        }

                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MessageBox.Show("Ocurrió un error al filtrar los movimientos: " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                ProjectData.ClearProjectError();
            }
        }
        /// <summary>
        /// Sets the grid's look, hides all columns, then shows and configures a fixed set by their
        /// data column names. Each name must exist in the procedure's result: a missing one makes
        /// the name lookup return null, and the first property set throws. That exception surfaces
        /// in FiltrarActivoBienes' catch.
        /// </summary>
        private void FormatGridActivoBien()
        {
            var devGrid = DgvBienes;
            devGrid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            devGrid.ColumnHeadersVisible = true;
            devGrid.AllowUserToOrderColumns = true;
            devGrid.AllowUserToResizeRows = false;
            devGrid.AllowUserToResizeColumns = true;
            devGrid.ScrollBars = ScrollBars.Both;
            devGrid.BorderStyle = BorderStyle.FixedSingle;
            devGrid.Font = new Font("Tahoma", 8);
            devGrid.MultiSelect = false;
            devGrid.RowHeadersVisible = false;
            devGrid.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            devGrid.BackgroundColor = Color.White;
            devGrid.AllowUserToAddRows = false;
            // Hiding everything first means any column the procedure returns but that is not
            // listed below stays out of view.
            foreach (DataGridViewColumn columna in devGrid.Columns)
                columna.Visible = false;

            var idActivo = devGrid.Columns["id"];
            idActivo.Width = 50;
            idActivo.HeaderText = "ID Activo";
            idActivo.ReadOnly = true;
            idActivo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            // The first five columns are frozen, so ID, internal code, name, description and
            // write-off flag stay at the left while the rest scroll horizontally. DisplayIndex
            // places the columns 0 through 24 in the order written here.
            idActivo.Visible = true; idActivo.DisplayIndex = 0; idActivo.Frozen = true; idActivo = null;

            var codigoInterno = devGrid.Columns["codigoInterno"];
            codigoInterno.MinimumWidth = 60;
            codigoInterno.HeaderText = "Cod. Interno";
            codigoInterno.ReadOnly = true;
            codigoInterno.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            codigoInterno.Visible = true; codigoInterno.DisplayIndex = 1; codigoInterno.Frozen = true; codigoInterno = null;

            var Nombre = devGrid.Columns["nombre"];
            Nombre.Width = 150;
            Nombre.HeaderText = "Nombre Activo";
            Nombre.ReadOnly = true;
            Nombre.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            Nombre.Visible = true; Nombre.DisplayIndex = 2; Nombre.Frozen = true; Nombre = null;

            var Descripcion = devGrid.Columns["descripcion"];
            Descripcion.Width = 150;
            Descripcion.HeaderText = "Descripcion";
            Descripcion.ReadOnly = true;
            Descripcion.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            Descripcion.Visible = true; Descripcion.DisplayIndex = 3; Descripcion.Frozen = true; Descripcion = null;

            var deBaja = devGrid.Columns["deBaja"];
            deBaja.Width = 70;
            deBaja.HeaderText = "De Baja";
            deBaja.ReadOnly = true;
            deBaja.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            deBaja.Visible = true; deBaja.DisplayIndex = 4; deBaja.Frozen = true; deBaja = null;

            var grupoDesc = devGrid.Columns["grupoDesc"];
            grupoDesc.MinimumWidth = 60;
            grupoDesc.HeaderText = "Grupo";
            grupoDesc.ReadOnly = true;
            grupoDesc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            grupoDesc.Visible = true; grupoDesc.DisplayIndex = 5; grupoDesc = null;

            var subgrupoDesc = devGrid.Columns["subgrupoDesc"];
            subgrupoDesc.MinimumWidth = 60;
            subgrupoDesc.HeaderText = "Sub-Grupo";
            subgrupoDesc.ReadOnly = true;
            subgrupoDesc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            subgrupoDesc.Visible = true; subgrupoDesc.DisplayIndex = 6; subgrupoDesc = null;

            var uninegDesc = devGrid.Columns["uninegDesc"];
            uninegDesc.MinimumWidth = 60;
            uninegDesc.HeaderText = "U. Negocios";
            uninegDesc.ReadOnly = true;
            uninegDesc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            uninegDesc.Visible = true; uninegDesc.DisplayIndex = 7; uninegDesc = null;

            var orderCompra = devGrid.Columns["orderCompra"];
            orderCompra.MinimumWidth = 70;
            orderCompra.HeaderText = "O. Compra";
            orderCompra.ReadOnly = true;
            orderCompra.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            orderCompra.Visible = true; orderCompra.DisplayIndex = 8; orderCompra = null;

            var fechaCompra = devGrid.Columns["fechaCompra"];
            fechaCompra.MinimumWidth = 60;
            fechaCompra.HeaderText = "Fec. Compra";
            fechaCompra.ReadOnly = true;
            fechaCompra.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            // Purchase dates are shown as day/month/year whatever the system culture is.
            fechaCompra.DefaultCellStyle.Format = "dd/MM/yyyy";
            fechaCompra.Visible = true; fechaCompra.DisplayIndex = 9; fechaCompra = null;

            var costoCompra = devGrid.Columns["costoCompra"];
            costoCompra.MinimumWidth = 70;
            costoCompra.HeaderText = "Monto Compra";
            costoCompra.ReadOnly = true;
            costoCompra.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            costoCompra.Visible = true; costoCompra.DisplayIndex = 10; costoCompra = null;

            var cantidadMovida = devGrid.Columns["cantidadMovida"];
            cantidadMovida.MinimumWidth = 60;
            cantidadMovida.HeaderText = "Cantidad";
            cantidadMovida.ReadOnly = true;
            cantidadMovida.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            cantidadMovida.Visible = true; cantidadMovida.DisplayIndex = 11; cantidadMovida = null;

            var ubicacionDesc = devGrid.Columns["ubicacionDesc"];
            ubicacionDesc.MinimumWidth = 60;
            ubicacionDesc.HeaderText = "Ubicacion";
            ubicacionDesc.ReadOnly = true;
            ubicacionDesc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            ubicacionDesc.Visible = true; ubicacionDesc.DisplayIndex = 12; ubicacionDesc = null;

            // A few columns are looked up by data names that differ from their local variables,
            // namely nomsuc, rutCyV, tipoDocCyV, numDocCyV, monto_total and fecha_ing. Only the
            // string key has to match the result set.
            var sucursalDesc = devGrid.Columns["nomsuc"];
            sucursalDesc.MinimumWidth = 60;
            sucursalDesc.HeaderText = "Sucursal";
            sucursalDesc.ReadOnly = true;
            sucursalDesc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            sucursalDesc.Visible = true; sucursalDesc.DisplayIndex = 13; sucursalDesc = null;

            var departamentoDesc = devGrid.Columns["departamentoDesc"];
            departamentoDesc.MinimumWidth = 60;
            departamentoDesc.HeaderText = "Departamento";
            departamentoDesc.ReadOnly = true;
            departamentoDesc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            departamentoDesc.Visible = true; departamentoDesc.DisplayIndex = 14; departamentoDesc = null;

            var responsableDesc = devGrid.Columns["responsableDesc"];
            responsableDesc.MinimumWidth = 60;
            responsableDesc.HeaderText = "Responsable";
            responsableDesc.ReadOnly = true;
            responsableDesc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            responsableDesc.Visible = true; responsableDesc.DisplayIndex = 15; responsableDesc = null;

            var estadoDesc = devGrid.Columns["estadoDesc"];
            estadoDesc.MinimumWidth = 60;
            estadoDesc.HeaderText = "Estado";
            estadoDesc.ReadOnly = true;
            estadoDesc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            estadoDesc.Visible = true; estadoDesc.DisplayIndex = 16; estadoDesc = null;

            var rutCompraVenta = devGrid.Columns["rutCyV"];
            rutCompraVenta.MinimumWidth = 60;
            rutCompraVenta.HeaderText = "Rut C/V";
            rutCompraVenta.ReadOnly = true;
            rutCompraVenta.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            rutCompraVenta.Visible = true; rutCompraVenta.DisplayIndex = 17; rutCompraVenta = null;

            var tipoDocCompraVenta = devGrid.Columns["tipoDocCyV"];
            tipoDocCompraVenta.MinimumWidth = 80;
            tipoDocCompraVenta.HeaderText = "Tipo Doc. C/V";
            tipoDocCompraVenta.ReadOnly = true;
            tipoDocCompraVenta.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            tipoDocCompraVenta.Visible = true; tipoDocCompraVenta.DisplayIndex = 18; tipoDocCompraVenta = null;

            var numDocCompraVenta = devGrid.Columns["numDocCyV"];
            numDocCompraVenta.MinimumWidth = 80;
            numDocCompraVenta.HeaderText = "Num. Documento C/V";
            numDocCompraVenta.ReadOnly = true;
            numDocCompraVenta.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            numDocCompraVenta.Visible = true; numDocCompraVenta.DisplayIndex = 19; numDocCompraVenta = null;

            var compraVentaMonto = devGrid.Columns["monto_total"];
            compraVentaMonto.MinimumWidth = 60;
            compraVentaMonto.HeaderText = "Monto C/V";
            compraVentaMonto.ReadOnly = true;
            compraVentaMonto.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            compraVentaMonto.Visible = true; compraVentaMonto.DisplayIndex = 20; compraVentaMonto = null;

            var fechaCompraVenta = devGrid.Columns["fecha_ing"];
            fechaCompraVenta.MinimumWidth = 60;
            fechaCompraVenta.HeaderText = "Fecha C/V";
            fechaCompraVenta.ReadOnly = true;
            fechaCompraVenta.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
            // The C/V date uses the same day/month/year format as the purchase date but is
            // centred.
            fechaCompraVenta.DefaultCellStyle.Format = "dd/MM/yyyy";
            fechaCompraVenta.Visible = true; fechaCompraVenta.DisplayIndex = 21; fechaCompraVenta = null;

            var permiteMovimiento = devGrid.Columns["permiteMovimiento"];
            permiteMovimiento.MinimumWidth = 50;
            permiteMovimiento.HeaderText = "P. Mov";
            permiteMovimiento.ReadOnly = true;
            permiteMovimiento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            permiteMovimiento.Visible = true; permiteMovimiento.DisplayIndex = 22; permiteMovimiento = null;

            var manejaMantencion = devGrid.Columns["manejaMantencion"];
            manejaMantencion.MinimumWidth = 50;
            manejaMantencion.HeaderText = "M. Mant";
            manejaMantencion.ReadOnly = true;
            manejaMantencion.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            manejaMantencion.Visible = true; manejaMantencion.DisplayIndex = 23; manejaMantencion = null;

            var enMantenimiento = devGrid.Columns["enMantenimiento"];
            enMantenimiento.MinimumWidth = 50;
            enMantenimiento.HeaderText = "En Mant";
            enMantenimiento.ReadOnly = true;
            enMantenimiento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            enMantenimiento.Visible = true; enMantenimiento.DisplayIndex = 24; enMantenimiento = null;
            devGrid = null;
        }
        /// <summary>
        /// Opens the asset lookup dialog modally. retornoInteger is reset to 0 beforehand, so 0
        /// afterwards means nothing was picked and the box stays unchanged. A picked id is written
        /// to the box, and a Tab keystroke moves focus to the next control.
        /// </summary>
        private void TxbIDActivoBien_ButtonCustomClick(object sender, EventArgs e)
        {
            ayuAfiBienes ayuda = new ayuAfiBienes();
            MdlVariables.retornoInteger = 0;
            ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0)
            {
                TxbIDActivoBien.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");

            }
        }

        /// <summary>
        /// Follows the same lookup pattern as the asset id button, using the group dialog and
        /// TxbGrupoBien.
        /// </summary>
        private void TxbGrupoBien_ButtonCustomClick(object sender, EventArgs e)
        {
            ayuAfiGrupos ayuda = new ayuAfiGrupos();
            MdlVariables.retornoInteger = 0;
            ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0)
            {
                TxbGrupoBien.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");

            }
        }
    }
}
