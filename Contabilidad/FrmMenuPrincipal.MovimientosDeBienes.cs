/*
 * Gathers the menu form's handlers for fixed assets: the Stimulsoft document designer, the
 * catalogue forms, a semicolon-separated export of the fee grid, and filtering of asset movements.
 * Movement filtering reads four numeric boxes and a date range, calls the stored procedure
 * sp_AfiMovimientosGrilla_Sel, then has FormatGridMovimientos shape the returned columns. Each
 * filter box accepts only digits. It can be filled from a lookup dialog through the shared
 * MdlVariables.retornoInteger, and on Leave it checks that the typed id exists before moving focus
 * on.
 */
using System.Collections;
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using DevComponents.DotNetBar.Controls;
using Stimulsoft.Report;
using DevComponents.DotNetBar;

namespace Contabilidad
{
    public partial class FrmMenuPrincipal : DevComponents.DotNetBar.Office2007RibbonForm
    {
        /// <summary>
        /// Opens the document designer for a given tipo, or brings forward one already open for it.
        /// The open designer is recognised by the string array in its Tag, whose first element
        /// holds the tipo. Both paths return null.
        /// </summary>
        public object DiseñoDocumentos(int tipo, string iddoc = "")
        {
            // Se activa el formulario para no demorar el proceso
            {
                // The enumerator is walked by hand so the finally block can dispose it even when
                // the early return leaves the loop.
                var withBlock = default(IEnumerator);
                try
                {
                    withBlock = My.MyProject.Application.OpenForms.GetEnumerator();
                    while (withBlock.MoveNext())
                    {
                        var c = (Form)withBlock.Current;
                        // Only forms whose Name equals the designer's Name are checked, so the
                        // cast of Tag to string[] below applies only to designer windows.
                        if (Operators.CompareString(c.Name, My.MyProject.Forms.FrmDiseñadorDocumentos.Name, false) == 0)
                        {
                            string[] e = (string[])c.Tag;
                            // The first Tag element is compared as a number. A designer opened
                            // below for tipo 4 holds "4", so a second request for 4 reuses that
                            // window.
                            if (Conversions.ToDouble(e[0]) == tipo)
                            {
                                c.Activate();
                                c.Show();
                                // Reusing a window skips every StiOptions setting below; those run
                                // only before a new designer is created.
                                return null;
                            }
                        }
                    }
                }
                finally
                {
                    if (withBlock is IDisposable)
                        (withBlock as IDisposable).Dispose();
                }
            }
            // These StiOptions are global Stimulsoft settings, not per-window ones. Setting them
            // here affects every designer and viewer created after this point.
            StiOptions.Viewer.DotMatrix.ShowInTaskbar = true;
            StiOptions.Designer.MainMenu.ShowFileReportNew = false;
            StiOptions.Designer.MainMenu.ProductHomePage = "www.vendor.example";
            StiOptions.Designer.MainMenu.ShowSelectLanguage = true;
            StiOptions.Designer.MainMenu.ShowHelpSupport = false;
            StiOptions.Designer.MainMenu.ShowTools = false;
            StiOptions.Designer.MainMenu.ShowHelpFaqPage = false;
            StiOptions.Designer.MainMenu.ShowFileReportOpen = false;
            StiOptions.Designer.MainMenu.ShowFileReportOpenFromGoogleDocs = false;
            StiOptions.Designer.MainMenu.ShowFileReportSaveAsToGoogleDocs = false;
            StiOptions.Designer.MainMenu.ShowFilePageSaveAs = false;
            StiOptions.Designer.MainMenu.ShowFileReportSaveAs = false;
            StiOptions.Designer.MainMenu.ShowHelpFaqPage = true;
            StiOptions.Designer.MainMenu.ShowHelp = false;
            StiOptions.Designer.Toolbars.StandardToolbar.ShowReportNew = false;
            StiOptions.Designer.DontAskSaveReport = true;
            StiOptions.Designer.CodeTabVisible = false;
            StiOptions.Designer.HtmlPreviewReportVisible = false;
            // The array has five slots but only the first is set. It holds the tipo that the
            // lookup above reads back.
            string[] strPropiedades = new string[5];
            strPropiedades[0] = Conversions.ToString(tipo);
            Form frmMostrar = new FrmDiseñadorDocumentos();
            (frmMostrar as FrmDiseñadorDocumentos).tipo = tipo;
            // Only tipo 4 and 5 get their own caption. Any other value keeps the designer's
            // default Text.
            switch (tipo)
            {
                case 4:
                    {
                        frmMostrar.Text = "Diseñador Ingreso Bien";
                        break;
                    }

                case 5:
                    {
                        frmMostrar.Text = "Diseñador Inventario Activos MINEDUC";
                        break;
                    }
            }

            // Tag is set before Show, so once the window is visible a later call can match it by
            // tipo.
            frmMostrar.Tag = strPropiedades;
            frmMostrar.Show();
            frmMostrar.Activate();
            return null;
        }

        private void BtnUbicaciones_Click(object sender, EventArgs e)
        {
            My.MyProject.Forms.FrmAfiUbicaciones.Show();
            My.MyProject.Forms.FrmAfiUbicaciones.Activate();
        }

        private void BtnResponsables_Click(object sender, EventArgs e)
        {
            My.MyProject.Forms.FrmAfiResponsables.Show();
            My.MyProject.Forms.FrmAfiResponsables.Activate();
        }

        private void BtnEstados_Click(object sender, EventArgs e)
        {
            My.MyProject.Forms.FrmAfiEstados.Show();
            My.MyProject.Forms.FrmAfiEstados.Activate();
        }

        private void BtnGrupos_Click(object sender, EventArgs e)
        {
            My.MyProject.Forms.FrmAfiGrupos.Show();
            My.MyProject.Forms.FrmAfiGrupos.Activate();
        }

        private void BtnSubGrupo_Click(object sender, EventArgs e)
        {
            My.MyProject.Forms.FrmAfiSubGrupos.Show();
            My.MyProject.Forms.FrmAfiSubGrupos.Activate();
        }

        private void BtnExportarMineduc_Click(object sender, EventArgs e)
        {
            MineducExcel();
        }

        /// <summary>
        /// Writes every row of DgvListadoHonorarios to a CSV file the user picks. The label text is
        /// saved in its Tag and shows a progress message, and the saved text is put back on cancel,
        /// on success and on error.
        /// </summary>
        private void MineducExcel()
        {
            var miDatagridview = DgvListadoHonorarios;
            LblInfListado.Tag = LblInfListado.Text;
            LblInfListado.Text = "Generando Archivo...";
            // DoEvents lets the label repaint with the progress text before the modal save dialog
            // blocks the thread.
            Application.DoEvents();
            // The suggested name is "11", then the TxtPeriodoHon value, then a two-digit month,
            // then "LIBHON". The month is SelectedIndex + 1, with a leading zero when it is 9 or
            // less. Index 2 gives "03" and index 10 gives "11".
            string miNombreArchivo = "11" + Conversions.ToString(TxtPeriodoHon.Value) + Conversions.ToString(Interaction.IIf(checked(CmbMesHon.SelectedIndex + 1 > 9), checked(CmbMesHon.SelectedIndex + 1), "0" + Conversions.ToString(CmbMesHon.SelectedIndex + 1))) + "LIBHON";
            var sfd = new SaveFileDialog() { Filter = "Archivo CSV (*.csv)|*.csv", FileName = miNombreArchivo, Title = "Guardar archivo como" };
            // A cancelled dialog restores the label and returns before the try, so no file is
            // created or overwritten.
            if (sfd.ShowDialog() != DialogResult.OK)
            {
                LblInfListado.Text = Conversions.ToString(LblInfListado.Tag);
                return;
            }

            try
            {
                // The second argument, false, overwrites an existing file instead of appending.
                // Encoding.UTF8 makes StreamWriter write a byte order mark at the start.
                using (var sw = new System.IO.StreamWriter(sfd.FileName, false, System.Text.Encoding.UTF8))
                {
                    // Escribir encabezados
                    sw.WriteLine("COD_UGES;RUT_HO;DV_RUTHO;NOMBR_HO;APATER_HO;AMATER_HO;DESC_HO;MONBR_HO;RETEN_HO;MONLI_HO");

                    // Escribir todas las filas
                    foreach (DataGridViewRow row in miDatagridview.Rows)
                    {
                        {
                            var withBlock = row;
                            // Grid cells are read by fixed position, not by name. Index 10 fills
                            // COD_UGES, 0 RUT_HO, 18 DV_RUTHO, 19 NOMBR_HO, 11 DESC_HO, 20
                            // MONBR_HO, 13 RETEN_HO and 12 MONLI_HO. APATER_HO and AMATER_HO are
                            // always written empty. Null cells come out as empty text, and values
                            // are written as they are, without quoting.
                            string linea = string.Format(@"{0};{1};{2};{3};{4};{5};{6};{7};{8};{9}", withBlock.Cells[10].Value, withBlock.Cells[0].Value, withBlock.Cells[18].Value, withBlock.Cells[19].Value, "", "", withBlock.Cells[11].Value, withBlock.Cells[20].Value, withBlock.Cells[13].Value, withBlock.Cells[12].Value);
                            sw.WriteLine(linea);
                        }
                    }
                }

                // The success message appears only after the using block has closed and flushed
                // the file.
                MessageBox.Show("Archivo CSV generado exitosamente.", "Exportación completa", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            catch (Exception ex)
            {
                // Any failure, such as a locked file or a missing cell index, ends up here. Lines
                // written before the failure stay in the file.
                Interaction.MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al exportar a CSV");
            }
            finally
            {
                LblInfListado.Text = Conversions.ToString(LblInfListado.Tag);
            }
        }

        private void BtnIngresoMov_Click(object sender, EventArgs e)
        {
            My.MyProject.Forms.FrmAfiMovimientos.Show();
            My.MyProject.Forms.FrmAfiMovimientos.Activate();
        }

        private void ButtonX20_Click(object sender, EventArgs e)
        {
            // Hides the movements tab. BtnListarMov_Click makes it visible again.
            SuperTabItemMovimientos.Visible = false;
        }

        private void TxbActivoMov_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Enter is swallowed and turned into a Tab, which moves focus and fires this box's
            // Leave check.
            if (e.KeyChar == (char)Keys.Enter)
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            // Only digits and backspace (char 8) get through. Every other key, Enter included, is
            // marked handled and never reaches the box. The same rule applies to the three
            // location and responsible boxes.
            if (!char.IsDigit(e.KeyChar))
            {
                if (e.KeyChar != (char)8)
                    e.Handled = true;
            }
        }

        private void TxbUbiOrigenMov_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == (char)Keys.Enter)
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar))
            {
                if (e.KeyChar != (char)8)
                    e.Handled = true;
            }
        }

        private void TxbUbiDestinoMov_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == (char)Keys.Enter)
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar))
            {
                if (e.KeyChar != (char)8)
                    e.Handled = true;
            }
        }

        private void TxbResponsableMov_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == (char)Keys.Enter)
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar))
            {
                if (e.KeyChar != (char)8)
                    e.Handled = true;
            }
        }

        private void ButtonX1_Click(object sender, EventArgs e)
        {
            FiltrarMovimientos();
        }

        /// <summary>
        /// Builds the filter from the form's controls, runs the stored procedure and binds the
        /// result to DgvMovimientos. Any exception, from parsing a box, the database or column
        /// formatting, is shown in one error message.
        /// </summary>
        private void FiltrarMovimientos()
        {
            try
            {
                LblInfoMov.Text = " Buscando Datos...";
                // The grid is cleared first, so a failed search leaves it empty instead of showing
                // the previous results.
                DgvMovimientos.DataSource = null;
                // An empty box is sent as 0. Text that is not a valid Int32, for example pasted
                // letters or a number above 2147483647, throws and goes to the catch.
                int idActivo = string.IsNullOrEmpty(TxbActivoMov.Text) ? 0 : Convert.ToInt32(TxbActivoMov.Text);
                int ubiOrigen = string.IsNullOrEmpty(TxbUbiOrigenMov.Text) ? 0 : Convert.ToInt32(TxbUbiOrigenMov.Text);
                int ubiDestino = string.IsNullOrEmpty(TxbUbiDestinoMov.Text) ? 0 : Convert.ToInt32(TxbUbiDestinoMov.Text);
                int idResp = string.IsNullOrEmpty(TxbResponsableMov.Text) ? 0 : Convert.ToInt32(TxbResponsableMov.Text);
                // 2. Leer fechas (usuario define el rango)
                DateTime fechaIni, fechaFin;
                // The checkboxes are tested in this order and the first checked one wins. If two
                // are ticked, the earlier one in this chain decides the range.
                if (true == ChkHoyMov.Checked)
                {
                    fechaIni = DateAndTime.Now.Date;
                    fechaFin = DateAndTime.Now.Date;
                }
                else if (true == ChkMesActualMov.Checked)
                {
                    fechaIni = new DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, 1);
                    // From the first day of the current month, adding one month and taking away
                    // one day gives that month's last day, whatever its length.
                    fechaFin = fechaIni.AddMonths(1).AddDays(-1);
                }
                else if (true == ChkMesAnteriorMov.Checked)
                {
                    // In month 3 this gives the first day of month 2 as the start. The end is the
                    // day before the first of month 3, which is the last day of month 2. Moving
                    // back a month also handles January, since AddMonths rolls back into the
                    // previous year.
                    fechaIni = new DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, 1);
                    fechaIni = fechaIni.AddMonths(-1);
                    fechaFin = new DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, 1);
                    fechaFin = fechaFin.AddDays(-1);
                }
                else if (true == ChkAnioActualMov.Checked)
                {
                    fechaIni = new DateTime(DateAndTime.Now.Year, 1, 1);
                    fechaFin = new DateTime(DateAndTime.Now.Year, 12, 31);
                }
                else if (true == ChkAnioAnteriorMov.Checked)
                {
                    fechaIni = new DateTime(DateAndTime.Now.Year - 1, 1, 1);
                    fechaFin = new DateTime(DateAndTime.Now.Year - 1, 12, 31);
                }
                else if (true == ChkPorRangoMov.Checked)
                {
                    // Both picker values are cut to their date part. The code does not check that
                    // the start comes before the end.
                    fechaIni = DtpFechaInicioMov.Value.Date;
                    fechaFin = DtpFechaFinMov.Value.Date;
                }
                else
                {
                    // When no option is ticked, the search stops before any database call.
                    MessageBox.Show("Por favor, seleccione una opción válida.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return;
                }

                using (var con = new SqlConnection(MdlVariables.StrCon))
                {
                    con.Open();
                    using (var cmd = new SqlCommand("sp_AfiMovimientosGrilla_Sel", con))
                    {
                        cmd.CommandType = CommandType.StoredProcedure;
                        cmd.Parameters.AddWithValue("@fechaIni", fechaIni);
                        cmd.Parameters.AddWithValue("@fechaFin", fechaFin);
                        cmd.Parameters.AddWithValue("@idActivo", idActivo);
                        cmd.Parameters.AddWithValue("@ubicacionOrigen", ubiOrigen);
                        cmd.Parameters.AddWithValue("@ubicacionDestino", ubiDestino);
                        cmd.Parameters.AddWithValue("@responsable", idResp);
                        var da = new SqlDataAdapter(cmd);
                        var dtMov = new DataTable();
                        // The adapter opens nothing extra because the connection is already open.
                        // The table is filled in full before it is bound.
                        da.Fill(dtMov);
                        DgvMovimientos.DataSource = dtMov;
                        // The count is the number of rows the procedure returned, shown before the
                        // columns are formatted.
                        LblInfoMov.Text = " Cantidad Registros: " + dtMov.Rows.Count;
                        // Formatting runs after binding, because it looks columns up by name in
                        // the bound grid.
                        FormatGridMovimientos();
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Ocurrió un error al filtrar los movimientos: " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Sets how DgvMovimientos looks. Every column is hidden first and then each one is shown
        /// and placed by name, so columns the procedure adds later stay hidden. Each name below
        /// must be in the result set: a missing name returns a null column and throws, and that is
        /// reported through FiltrarMovimientos' catch.
        /// </summary>
        private void FormatGridMovimientos()
        {
            var DGV = DgvMovimientos;
            DGV.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            DGV.ColumnHeadersVisible = true;
            DGV.AllowUserToOrderColumns = true;
            DGV.AllowUserToResizeRows = false;
            DGV.AllowUserToResizeColumns = true;
            DGV.ScrollBars = ScrollBars.Both;
            DGV.BorderStyle = BorderStyle.FixedSingle;
            DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            DGV.DisplayedRowCount(true);
            DGV.Font = new Font("Tahoma", 8.0f);
            DGV.MultiSelect = false;
            DGV.RowHeadersVisible = false;
            DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            DGV.BackgroundColor = Color.White;
            DGV.AllowUserToAddRows = false;
            // Hiding every column first means only the columns set up below can be seen, in the
            // order their DisplayIndex values set.
            foreach (DataGridViewColumn item in DGV.Columns)
                item.Visible = false;
            DGV.AutoResizeColumnHeadersHeight();
            Parametros = new ClsParametrosCon(MdlVariables.StrCon);
            Parametros.Leer();
            {
                var withBlock = DGV.Columns["id"];
                withBlock.Width = 60;
                withBlock.HeaderText = "ID";
                withBlock.ReadOnly = true;
                withBlock.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                withBlock.Visible = true;
                withBlock.DisplayIndex = 1;
            }

            {
                var withBlock1 = DGV.Columns["idActivo"];
                withBlock1.MinimumWidth = 60;
                withBlock1.HeaderText = "ID Activo";
                withBlock1.ReadOnly = true;
                withBlock1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                withBlock1.Visible = true;
                withBlock1.DisplayIndex = 2;
            }

            {
                var withBlock2 = DGV.Columns["nombreActivo"];
                withBlock2.Width = 170;
                withBlock2.HeaderText = "Descripcion Activo";
                withBlock2.ReadOnly = true;
                withBlock2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                // Fill mode lets the description column take whatever width the other columns
                // leave, so its Width acts as a starting size.
                withBlock2.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                withBlock2.DisplayIndex = 3;
                withBlock2.Visible = true;
            }

            {
                var withBlock3 = DGV.Columns["nombreOrigen"];
                withBlock3.Width = 150;
                withBlock3.HeaderText = "Ubi. Origen";
                withBlock3.ReadOnly = true;
                withBlock3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                withBlock3.Visible = true;
                withBlock3.DisplayIndex = 4;
            }

            {
                var withBlock4 = DGV.Columns["nombreDestino"];
                withBlock4.Width = 150;
                withBlock4.HeaderText = "Ubi. Destino";
                withBlock4.ReadOnly = true;
                withBlock4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                withBlock4.Visible = true;
                withBlock4.DisplayIndex = 5;
            }

            {
                var withBlock5 = DGV.Columns["fechaMovimiento"];
                withBlock5.MinimumWidth = 60;
                withBlock5.HeaderText = "Fecha Mov.";
                withBlock5.ReadOnly = true;
                withBlock5.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                // The slashes are quoted so the output always uses "/" and not the culture's date
                // separator.
                withBlock5.DefaultCellStyle.Format = "dd'/'MM'/'yyyy";
                withBlock5.Visible = true;
                withBlock5.DisplayIndex = 6;
            }

            {
                var withBlock6 = DGV.Columns["cantidadMovida"];
                withBlock6.MinimumWidth = 60;
                withBlock6.HeaderText = "Cantidad";
                withBlock6.ReadOnly = true;
                withBlock6.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                withBlock6.Visible = true;
                withBlock6.DisplayIndex = 7;
            }

            {
                var withBlock7 = DGV.Columns["nombreResp"];
                withBlock7.MinimumWidth = 150;
                withBlock7.HeaderText = "Responsable";
                withBlock7.ReadOnly = true;
                withBlock7.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                withBlock7.Visible = true;
                withBlock7.DisplayIndex = 8;
            }

            {
                var withBlock8 = DGV.Columns["notas"];
                withBlock8.MinimumWidth = 200;
                withBlock8.HeaderText = "Notas";
                withBlock8.ReadOnly = true;
                withBlock8.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                withBlock8.Visible = true;
                withBlock8.DisplayIndex = 9;
            }

            {
                var withBlock9 = DGV.Columns["stock"];
                withBlock9.MinimumWidth = 60;
                withBlock9.HeaderText = "Stock";
                withBlock9.ReadOnly = true;
                withBlock9.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                // stock is given a header and position but kept hidden, so it stays available in
                // the data without being shown.
                withBlock9.Visible = false;
                withBlock9.DisplayIndex = 10;
            }
        }

        /// <summary>
        /// Resets the filter to today with no id filters, shows and selects the movements tab, then
        /// runs the search. It is the entry point for the movements list.
        /// </summary>
        private void BtnListarMov_Click(object sender, EventArgs e)
        {
            try
            {
                // Today is chosen because it is the first option FiltrarMovimientos tests, so it
                // wins even if another box is also ticked.
                ChkHoyMov.Checked = true;
                TxbActivoMov.Text = "";
                TxbUbiOrigenMov.Text = "";
                TxbUbiDestinoMov.Text = "";
                TxbResponsableMov.Text = "";
                LblInfoMov.Text = "";
                SuperTabItemMovimientos.Visible = true;
                SuperTabControl1.SelectedTab = SuperTabItemMovimientos;
                FiltrarMovimientos();
            }
            catch (Exception ex)
            {
                MessageBox.Show("Ocurrió un error al filtrar los movimientos: " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Opens the assets lookup as a modal dialog. A nonzero MdlVariables.retornoInteger
        /// afterwards is taken as the chosen id.
        /// </summary>
        private void TxbActivoMov_ButtonCustomClick(object sender, EventArgs e)
        {
            ayuAfiBienes ayuda = new ayuAfiBienes();
            // The shared value is reset first so that a result left over from an earlier lookup is
            // not mistaken for a new choice when the dialog closes without one.
            MdlVariables.retornoInteger = 0L;
            ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbActivoMov.Text = MdlVariables.retornoInteger.ToString();
                // Sending Tab moves focus out of the box, which fires its Leave check on the id
                // just placed.
                SendKeys.Send("{TAB}");
            }
        }

        private void TxbUbiOrigenMov_ButtonCustomClick(object sender, EventArgs e)
        {
            ayuAfiUbicaciones ayuda = new ayuAfiUbicaciones();
            MdlVariables.retornoInteger = 0L;
            ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbUbiOrigenMov.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        private void TxbUbiDestinoMov_ButtonCustomClick(object sender, EventArgs e)
        {
            ayuAfiUbicaciones ayuda = new ayuAfiUbicaciones();
            MdlVariables.retornoInteger = 0L;
            ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbUbiDestinoMov.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        private void TxbResponsableMov_ButtonCustomClick(object sender, EventArgs e)
        {
            ayuAfiResponsables ayuda = new ayuAfiResponsables();
            MdlVariables.retornoInteger = 0L;
            ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbResponsableMov.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// F4 opens the same lookup as the box's custom button. Any other key returns at once and
        /// is left to KeyPress.
        /// </summary>
        private void TxbActivoMov_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.F4)
                return;
            ayuAfiBienes ayuda = new ayuAfiBienes();
            MdlVariables.retornoInteger = 0L;
            ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbActivoMov.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        private void TxbUbiOrigenMov_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.F4)
                return;
            ayuAfiUbicaciones ayuda = new ayuAfiUbicaciones();
            MdlVariables.retornoInteger = 0L;
            ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbUbiOrigenMov.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        private void TxbUbiDestinoMov_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.F4)
                return;
            ayuAfiUbicaciones ayuda = new ayuAfiUbicaciones();
            MdlVariables.retornoInteger = 0L;
            ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbUbiDestinoMov.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        private void TxbResponsableMov_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.F4)
                return;
            ayuAfiResponsables ayuda = new ayuAfiResponsables();
            MdlVariables.retornoInteger = 0L;
            ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbResponsableMov.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// Checks that the typed asset id exists. An unknown id shows an alert and keeps focus in
        /// the box, and a known one moves focus to the origin location box.
        /// </summary>
        private void TxbActivoMov_Leave(object sender, EventArgs e)
        {
            try
            {
                // CompareString returns 0 only when the text equals "". Any nonzero result becomes
                // true, so this branch runs only when the box has text.
                if (Conversions.ToBoolean(Operators.CompareString(TxbActivoMov.Text, "", false)))
                {
                    var Activo = new ClsAfiBienes();
                    // The digit-only filter still allows a value above the int range, and that
                    // conversion throws and is reported by the catch.
                    Activo.Id = Conversions.ToInteger(TxbActivoMov.Text);
                    if (Activo.Leer() == false)
                    {
                        MdlVariables.Alerta_Msgbox("Activo no Existe", "Alerta");
                        // Calling Focus from inside Leave returns the user to the box, so they
                        // cannot move on past an unknown id.
                        TxbActivoMov.Focus();
                    }
                    else
                    {
                        TxbUbiOrigenMov.Focus();
                    }
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox("Error al comprobar Activo: " + ex.Message, "Error al leer Activo");
            }
        }

        private void TxbUbiOrigenMov_Leave(object sender, EventArgs e)
        {
            try
            {
                // As in the asset check, this is true only when the box is not empty, so an empty
                // origin location passes without a lookup.
                if (Conversions.ToBoolean(Operators.CompareString(TxbUbiOrigenMov.Text, "", false)))
                {
                    var Ubi = new ClsAfiUbicaciones();
                    Ubi.Id = Conversions.ToInteger(TxbUbiOrigenMov.Text);
                    if (Ubi.Leer() == false)
                    {
                        MdlVariables.Alerta_Msgbox("Ubicación Origen no Existe", "Alerta");
                        // An unknown location keeps focus here, and a valid one moves on to the
                        // destination box in the same field order as the Enter-to-Tab handling.
                        TxbUbiOrigenMov.Focus();
                    }
                    else
                    {
                        TxbUbiDestinoMov.Focus();
                    }
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox("Error al comprobar Ubicación Origen: " + ex.Message, "Error al leer Ubicación Origen");
            }
        }
    }
}
