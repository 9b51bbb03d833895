using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Runtime.Serialization.Json;
using System.Windows.Forms;
using Contabilidad.My;
using PrixusAyudantes;
using PrixusUtiles;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public partial class FrmMenuPrincipal : DevComponents.DotNetBar.Office2007RibbonForm
    {
        #region "Gastos"

        /// <summary>
        /// Builds the filter set and reloads the grid. If ChbRangoGasto is ticked, the two date
        /// pickers set the range. Otherwise the first ticked option is used, checked in this order:
        /// current month, previous month, today, previous year, current year. If no option is
        /// ticked, both dates stay at default(DateTime).
        /// </summary>
        private void FiltrarGastos()
        {
            var filtros = new Dictionary<string, string>();
            DateTime losd = default, hasd = default;
            {
                if (ChbRangoGasto.Checked)
                {
                    // Converting to a short date string and back drops the time of day. The round
                    // trip relies on the current culture reading its own short date format.
                    losd = Conversions.ToDate(DtpDesdeGasto.Value.ToShortDateString());
                    hasd = Conversions.ToDate(DtpHastaGasto.Value.ToShortDateString());
                }
                else
                {
                    var option = true;
                    // Each branch compares true with one checkbox, so the first ticked box in this
                    // chain wins even if several are ticked.
                    if (option == ChkMesActGasto.Checked)
                    {
                        // Day 0 of the next month rolls back to the last day of the current month.
                        // For example, month 3 + 1 = 4 with day 0 gives the last day of month 3.
                        // DateSerial also carries month 13 into the next year.
                        losd = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), DateAndTime.Month(DateTime.Now) + 0, 1);
                        hasd = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), DateAndTime.Month(DateTime.Now) + 1, 0);
                    }
                    else if (option == ChkMesAntGasto.Checked)
                    {
                        losd = DateTime.Now;
                        // Subtracting one month from the current date also crosses the year
                        // boundary. In month 1 it gives month 12 of the previous year, and the two
                        // DateSerial calls below then take their year from that shifted date.
                        losd = DateAndTime.DateAdd("m", -1, losd);
                        losd = DateAndTime.DateSerial(DateAndTime.Year(losd), DateAndTime.Month(losd) + 0, 1);
                        hasd = DateAndTime.DateSerial(DateAndTime.Year(losd), DateAndTime.Month(losd) + 1, 0);
                    }
                    else if (option == ChkHoyGasto.Checked)
                    {
                        losd = DateTime.Now;
                        hasd = DateTime.Now;
                    }
                    else if (option == ChkAnoAntGasto.Checked)
                    {
                        // The explicit times do not reach the query, because only
                        // ToShortDateString of each value is sent.
                        losd = new DateTime(DateAndTime.Now.Year - 1, 1, 1, 0, 0, 0, 0);
                        hasd = new DateTime(DateAndTime.Now.Year - 1, 12, 31, 23, 59, 59, 0);
                    }
                    else if (option == ChkAnoActGasto.Checked)
                    {
                        losd = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), 1, 1);
                        // Month 13 with day 0 resolves to the last day of December of the current
                        // year.
                        hasd = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), 13, 0);
                    }
                }

                // Every filter value is sent as a string. The dates use the culture's short date
                // format.
                filtros["FecIni"] = losd.ToShortDateString();
                filtros["FecFin"] = hasd.ToShortDateString();
                // An empty or blank RUT is sent as "0". A non-blank one is sent untrimmed, exactly
                // as typed. IIf evaluates both branches before choosing.
                filtros["rut"] = Conversions.ToString(Interaction.IIf(Operators.CompareString(TxtRutGasto.Text.Trim(), "", false) != 0, TxtRutGasto.Text, 0));
                filtros["NDoc"] = Conversions.ToString(Interaction.IIf(Operators.CompareString(TxtNDocGasto.Text.Trim(), "", false) != 0, TxtNDocGasto.Text, 0));
                filtros["tipodocto"] = Conversions.ToString(CmbTipoDocGasto.SelectedValue);
                filtros["Concepto"] = Conversions.ToString(CmbConceptoGasto.SelectedValue);
                filtros["UniNeg"] = Conversions.ToString(CmbUniNegGasto.SelectedValue);
                // The state filter sends the combo's position, not a bound value, so it depends on
                // the order of the items in CmbEstadoGasto.
                filtros["estado"] = Conversions.ToString(CmbEstadoGasto.SelectedIndex);
                filtros["usuario"] = Conversions.ToString(CmbUsuariosGastos.SelectedValue);
                DgvGastos.DataSource = null;
                DgvGastos.Columns.Clear();
                // Lets the emptied grid repaint before the query call blocks the UI thread.
                Application.DoEvents();
                DataSet registros = unGasto.grilla_Gastos(filtros);
                // The button column is built on every call but only added to the grid when a table
                // comes back. It shows a fixed image and is named BotonWeb, which is the name
                // DgvGastos_CellContentClick looks for.
                var buttonColumnEditar = new DevComponents.DotNetBar.Controls.DataGridViewButtonXColumn();
                buttonColumnEditar.UseColumnTextForButtonValue = false;
                buttonColumnEditar.ImageFixedSize = new Size(19, 19);
                buttonColumnEditar.Image = Contabilidad.My.Resources.Resources.Invoice24;
                buttonColumnEditar.DisplayIndex = 0;
                buttonColumnEditar.ColorTable = DevComponents.DotNetBar.eButtonColor.Blue;
                buttonColumnEditar.Width = 30;
                buttonColumnEditar.Name = "BotonWeb";
                buttonColumnEditar.HeaderText = "IMG";
                buttonColumnEditar.BeforeCellPaint += BtnURl_BeforeCellPaintGastos;
                // A returned table with no rows still takes this branch, so the total shows zero
                // and the count reads "0 Resultados" instead of "Sin Resultados".
                if (registros.Tables.Count > 0)
                {
                    DgvGastos.DataSource = registros.Tables[0];
                    SuperTabControl1.SelectedTab = SuperTabItemGastos;
                    Parametros = new ClsParametrosCon(MdlVariables.StrCon);
                    Parametros.Leer();
                    // Must run after DataSource is set, because it looks up the bound columns by
                    // name. It must also run before the button column is added, since it hides
                    // every column that exists when it runs.
                    formatGridGastos();
                    DgvGastos.Columns.Add(buttonColumnEditar);
                    LblTotalGastos.Visible = true;
                    TxtTotalGastos.Visible = true;
                    decimal total = 0;
                    // Adds up the monto cell of every row. A decimal that overflows throws here
                    // rather than wrapping.
                    foreach (DataGridViewRow item in DgvGastos.Rows)
                        total = checked(total + Conversions.ToDecimal(item.Cells["monto"].Value));
                    // The total is shown with two decimals only when the parameters allow
                    // decimals; otherwise it is rounded. For example, 1234567.5 shows as
                    // 1,234,567.50 or as 1,234,568, with separators taken from the current
                    // culture.
                    TxtTotalGastos.Text = Conversions.ToString(Interaction.IIf(Parametros.PermitirDecimales, Strings.Format(total, "###,###,###,##0.00"), Strings.Format(total, "###,###,###,##0")));
                    // RowCount matches the number of data rows because formatGridGastos turned off
                    // the extra new-row line.
                    LblInfoGastos.Text = Strings.Format(DgvGastos.RowCount, "###,###,###,##0") + " Resultados";
                }
                else
                {
                    LblInfoGastos.Text = "Sin Resultados";
                }

                // In Panama mode the label text is replaced by the configured identifier name,
                // whether or not any rows came back.
                if (MdlVariables.panama == true)
                {
                    var clspan = new ClsPanama(MdlVariables.StrCon);
                    clspan.Leer();
                    LabelX77.Text = clspan.IdentificadorUnicoPer;
                }
            }
        }

        private void formatGridGastos()
        {
            var dg = DgvGastos;
            dg.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dg.ColumnHeadersVisible = true;
            dg.AllowUserToOrderColumns = true;
            dg.AllowUserToResizeRows = false;
            dg.AllowUserToResizeColumns = true;
            dg.ScrollBars = ScrollBars.Both;
            dg.BorderStyle = BorderStyle.FixedSingle;
            dg.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dg.DisplayedRowCount(true);
            dg.Font = new Font("Tahoma", 8);
            dg.MultiSelect = false;
            dg.RowHeadersVisible = false;
            dg.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            dg.BackgroundColor = Color.White;
            dg.AllowUserToAddRows = false;
            // Hides everything first, so any extra column returned by the query stays hidden
            // unless it is configured below.
            foreach (DataGridViewColumn column in dg.Columns)
                column.Visible = false;
            dg.AutoResizeColumnHeadersHeight();
            Parametros = new ClsParametrosCon(MdlVariables.StrCon);
            Parametros.Leer();
            // N0 shows whole numbers and N2 shows two decimals. This matches the format chosen for
            // the total in FiltrarGastos.
            string formato = "N0";
            if (Parametros.PermitirDecimales)
                formato = "N2";
            DataGridViewColumn col = dg.Columns["codigo"];
            col.Width = 50;
            col.HeaderText = "Nº";
            col.ReadOnly = true;
            col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            col.Visible = true;
            col.DisplayIndex = 1;
            col = null;
            DataGridViewColumn col1 = dg.Columns["titulo"];
            col1.MinimumWidth = 150;
            col1.HeaderText = "Descripción";
            col1.ReadOnly = true;
            col1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            col1.Visible = true;
            col1.DisplayIndex = 2;
            col1 = null;
            DataGridViewColumn col2 = dg.Columns["fecha"];
            col2.Width = 70;
            col2.HeaderText = "Fecha";
            col2.ReadOnly = true;
            col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
            col2.Visible = false;
            // The quoted slashes keep '/' as the separator whatever the culture's date separator
            // is.
            col2.DefaultCellStyle.Format = "dd'/'MM'/'yyyy";
            col2.DisplayIndex = 3;
            col2.Visible = true;
            col2 = null;
            DataGridViewColumn col3 = dg.Columns["tipoDocto"];
            col3.MinimumWidth = 2;
            col3.HeaderText = "Tipo Docto.";
            col3.ReadOnly = true;
            col3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            col3.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
            col3.Visible = true;
            col3.DisplayIndex = 4;
            col3 = null;
            // Only the header text differs between the two branches. In Panama mode it comes from
            // the configured identifier name, otherwise it is the fixed text "Rut".
            if (MdlVariables.panama == true)
            {
                var clspan = new ClsPanama(MdlVariables.StrCon);
                clspan.Leer();
                DataGridViewColumn col4 = dg.Columns["rut"];
                col4.Width = 75;
                col4.HeaderText = clspan.IdentificadorUnicoPer;
                col4.ReadOnly = true;
                col4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                col4.Visible = true;
                col4.DisplayIndex = 5;
                col4 = null;
            }
            else
            {
                DataGridViewColumn col5 = dg.Columns["rut"];
                col5.Width = 75;
                col5.HeaderText = "Rut";
                col5.ReadOnly = true;
                col5.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                col5.Visible = true;
                col5.DisplayIndex = 5;
                col5 = null;
            }

            // The description and company-name columns both fill the leftover width. The other
            // columns size to their contents or keep a fixed width.
            DataGridViewColumn col6 = dg.Columns["nomcte"];
            col6.MinimumWidth = 80;
            col6.HeaderText = "Razón Social";
            col6.ReadOnly = true;
            col6.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            col6.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            col6.Visible = true;
            col6.DisplayIndex = 6;
            col6 = null;
            DataGridViewColumn col7 = dg.Columns["conceptoDesc"];
            col7.MinimumWidth = 80;
            col7.HeaderText = "Concepto";
            col7.ReadOnly = true;
            col7.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            col7.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
            col7.Visible = true;
            col7.DisplayIndex = 7;
            col7 = null;
            DataGridViewColumn col8 = dg.Columns["unineg"];
            col8.MinimumWidth = 80;
            col8.HeaderText = "Uni. Neg.";
            col8.ReadOnly = true;
            col8.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            col8.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
            col8.Visible = true;
            col8.DisplayIndex = 8;
            col8 = null;
            DataGridViewColumn col9 = dg.Columns["loging"];
            col9.MinimumWidth = 60;
            col9.HeaderText = "Usuario";
            col9.ReadOnly = true;
            col9.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            col9.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
            col9.Visible = true;
            col9.DisplayIndex = 9;
            col9 = null;
            DataGridViewColumn col10 = dg.Columns["numeroDocumento"];
            col10.MinimumWidth = 60;
            col10.HeaderText = "NºDocto.";
            col10.ReadOnly = true;
            col10.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            col10.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
            col10.Visible = true;
            col10.DisplayIndex = 10;
            col10 = null;
            DataGridViewColumn col11 = dg.Columns["estadoDesc"];
            col11.MinimumWidth = 60;
            col11.HeaderText = "Estado";
            col11.ReadOnly = true;
            col11.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            col11.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
            col11.Visible = true;
            col11.DisplayIndex = 11;
            col11 = null;
            DataGridViewColumn col12 = dg.Columns["monto"];
            col12.MinimumWidth = 60;
            col12.HeaderText = "Monto";
            col12.ReadOnly = true;
            col12.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            col12.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
            col12.DefaultCellStyle.Format = formato;
            col12.Visible = true;
            col12.DisplayIndex = 12;
            col12 = null;
            DataGridViewColumn col13 = dg.Columns["concepto"];
            col13.Visible = false;
            col13 = null;
            DataGridViewColumn col14 = dg.Columns["unidadNegocio"];
            col14.Visible = false;
            col14 = null;
            DataGridViewColumn col15 = dg.Columns["tipoDocumento"];
            col15.Visible = false;
            col15 = null;
            DataGridViewColumn col16 = dg.Columns["estado"];
            col16.Visible = false;
            col16 = null;
            DataGridViewColumn col17 = dg.Columns["marcaValido"];
            col17.Visible = false;
            col17 = null;
            DataGridViewColumn col18 = dg.Columns["advertencia"];
            col18.Visible = false;
            col18 = null;
            dg = null;
        }

        private void CargaConceptoGasto()
        {
            string cons = " SELECT 0 as codigo, 'TODOS' as descripcion FROM VenDocumentossII ";
            cons += " UNION ";
            // Each display text is the code, a dash and the description in upper case. The query
            // has no ORDER BY, so the row order is left to the server.
            cons += " SELECT codigo, CONVERT(VARCHAR,codigo) + ' - ' + upper(descripcion) as descripcion FROM rendConceptos ";
            try
            {
                using (var connection = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon))
                {
                    connection.Open();
                    var adapter = new System.Data.SqlClient.SqlDataAdapter(cons, connection);
                    var tabla = new DataTable("Tabla");
                    adapter.Fill(tabla);
                    ComboBox cb = CmbConceptoGasto;
                    cb.DataSource = tabla;
                    cb.DisplayMember = "descripcion";
                    cb.ValueMember = "codigo";
                    cb = null;
                }
            }
            catch (Exception ex)
            {
                // On any failure the error is logged with a warning and the combo keeps its
                // previous binding.
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo" + ex.Message), this.Name + " " + ex.StackTrace.ToString(), true, MessageBoxIcon.Warning, "Alerta");
            }
        }

        private void CargaUniNegGasto()
        {
            string cons = "  SELECT 'TODOS' as descripcion, 0 AS idUniNeg";
            cons += " UNION ";
            cons += " SELECT convert(varchar,idUniNeg) + ' - ' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio ORDER BY idUniNeg";
            try
            {
                using (var connection = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon))
                {
                    connection.Open();
                    var adapter = new System.Data.SqlClient.SqlDataAdapter(cons, connection);
                    var tabla = new DataTable("Tabla");
                    adapter.Fill(tabla);
                    ComboBox cb = CmbUniNegGasto;
                    cb.DataSource = tabla;
                    cb.DisplayMember = "descripcion";
                    cb.ValueMember = "idUniNeg";
                    cb = null;
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo" + ex.Message), this.Name + " " + ex.StackTrace.ToString(), true, MessageBoxIcon.Warning, "Alerta");
            }
        }

        /// <summary>
        /// Same query as CargaUniNegGasto but limited to units with activo = 1. It binds
        /// CmbUninegActivo and then selects the first item.
        /// </summary>
        private void CargaUniNegActivo()
        {
            string cons = "  SELECT 'TODOS' as descripcion, 0 AS idUniNeg";
            cons += " UNION ";
            cons += " SELECT convert(varchar,idUniNeg) + ' - ' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio WHERE activo = 1 ORDER BY idUniNeg";
            try
            {
                using (var connection = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon))
                {
                    connection.Open();
                    var adapter = new System.Data.SqlClient.SqlDataAdapter(cons, connection);
                    var tabla = new DataTable("Tabla");
                    adapter.Fill(tabla);
                    ComboBox cb = CmbUninegActivo;
                    cb.DataSource = tabla;
                    cb.DisplayMember = "descripcion";
                    cb.ValueMember = "idUniNeg";
                    cb = null;
                }

                if (CmbUninegActivo.Items.Count > 0)
                    CmbUninegActivo.SelectedIndex = 0;
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo" + ex.Message), this.Name + " " + ex.StackTrace.ToString(), true, MessageBoxIcon.Warning, "Alerta");
            }
        }

        private void CargaTipoDoctoGasto()
        {
            string cons = " SELECT 0 as codSII, 'TODOS' as Desdocsii FROM VenDocumentossII ";
            cons += " UNION ";
            cons += " SELECT codSII, CONVERT(VARCHAR, codSII) + ' - ' + upper(Desdocsii) as Desdocsii FROM VenDocumentossII ";
            var miDataSet = new DataSet();
            try
            {
                using (var connection = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon))
                {
                    connection.Open();
                    var adapter = new System.Data.SqlClient.SqlDataAdapter(cons, connection);
                    adapter.Fill(miDataSet);
                }
            }
            catch (Exception ex)
            {
                // This path logs ex.Source rather than ex.Message, unlike the other loaders.
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo " + ex.Source), this.Name + " " + ex.StackTrace.ToString(), true, MessageBoxIcon.Warning, "Alerta");
            }

            // The binding is outside the try; the source is set only when the query returned a table.
            ComboBox cb = CmbTipoDocGasto;
            if (miDataSet.Tables.Count > 0)
                cb.DataSource = miDataSet.Tables[0];
            // The display and value members are set even when no table was bound.
            cb.DisplayMember = "Desdocsii";
            cb.ValueMember = "codSII";
            cb = null;
        }

        /// <summary>
        /// Runs the expense search with the current filter values.
        /// </summary>
        private void ButtonX17_Click(object sender, EventArgs e)
        {
            FiltrarGastos();
        }

        /// <summary>
        /// Opens the image link of a row when its BotonWeb button is clicked.
        /// </summary>
        private void DgvGastos_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            // A header click has row index -1 and is ignored.
            if (e.RowIndex == -1)
                return;

            DevComponents.DotNetBar.Controls.DataGridViewX dg = (DevComponents.DotNetBar.Controls.DataGridViewX)sender;
            // The BotonWeb column is only present after a search that returned a table, so its
            // absence is checked first.
            if (dg.Columns["BotonWeb"] != null && e.ColumnIndex == dg.Columns["BotonWeb"].Index)
            {
                if (dg.Columns.Contains("imagenURL"))
                {
                    // The URL is read from the grid's current row rather than from e.RowIndex. The
                    // result must be non-blank before anything is launched.
                    string url = Conversions.ToString(dg.CurrentRow?.Cells["imagenURL"]?.Value);
                    if ((url is object) && !string.IsNullOrWhiteSpace(url))
                        Process.Start("xdg-open", "\"" + url + "\"");
                }
            }
        }

        /// <summary>
        /// Hides the expense tab. FiltrarGastos selects the tab again the next time a search
        /// returns a table.
        /// </summary>
        private void ButtonX19_Click(object sender, EventArgs e)
        {
            SuperTabItemGastos.Visible = false;
        }

        /// <summary>
        /// Clearing the shared client code first means a helper dialog closed without a choice
        /// leaves nothing to apply.
        /// </summary>
        private void TxtRutGasto_ButtonCustomClick(object sender, EventArgs e)
        {
            MdlVariables.codigocte = null;
            // In Panama mode the dialog's result is not read back here. Only what
            // MdlVariables.codigocte holds after the dialog closes is used.
            if (MdlVariables.panama == true)
            {
                var fAyu = new ayuClientes();
                fAyu.ShowDialog();
            }
            else
            {
                // The standard helper is opened with the upper-cased nombrefantasia of unRegistro
                // and searches every client type. Its chosen Codigo is copied into the shared
                // variable.
                var ayuda = new PrixusAyudantes.AyuClientes(MdlVariables.StrCon, unRegistro.nombrefantasia.ToUpper(), PrixusAyudantes.AyuClientes.enumTipoBusqueda.Todos);
                ayuda.ShowDialog();
                MdlVariables.codigocte = ayuda.Codigo;
            }

            Application.DoEvents();
            if (Information.IsDBNull(MdlVariables.codigocte) == false && string.IsNullOrEmpty(MdlVariables.codigocte) == false)
            {
                // A numeric code equal to 0, such as "0", counts as no selection and leaves the
                // RUT box and the grid unchanged.
                if (Information.IsNumeric(MdlVariables.codigocte) && Conversion.Val(MdlVariables.codigocte) == 0)
                    return;
                TxtRutGasto.Text = MdlVariables.codigocte;
                TxtRutGasto.Focus();
                // A valid selection fills the RUT box and reruns the search at once.
                FiltrarGastos();
            }
        }
        
        /// <summary>
        /// A checkbox edit is normally committed only when the cell loses focus. Committing it here
        /// lets totalGrillaRend see the new ticked state immediately.
        /// </summary>
        private void dgvRendiciones_CurrentCellDirtyStateChanged(object sender, EventArgs e)
        {
            if (((DataGridView)sender).CurrentCell.OwningColumn.GetType().Equals(typeof(DataGridViewCheckBoxColumn)))
            {
                ((DataGridView)sender).CommitEdit(DataGridViewDataErrorContexts.Commit);
                totalGrillaRend();
            }
        }

        /// <summary>
        /// Recomputes the displayed total from the ticked rows of dgvRendiciones. Each ticked row
        /// adds its totalrendicion only when that value is greater than zero.
        /// </summary>
        private void totalGrillaRend()
        {
            try
            {
                decimal total = 0;
                decimal difer = 0;
                int cont0 = 0;
                txtTotRendicion.Text = Conversions.ToString(0);
                foreach (DataGridViewRow row in dgvRendiciones.Rows)
                {
                    // The check cell is converted to a boolean. An empty or non-boolean value
                    // there would make the conversion throw, which the catch turns into an alert.
                    if (Conversions.ToBoolean(row.Cells["check"].Value) == true)
                    {
                        cont0 = cont0 + 1;
                        // A DBNull value is treated as 0. Zero and negative values are skipped.
                        // For example, ticked rows holding 100, -20 and DBNull give a total of
                        // 100.
                        if (Operators.ConditionalCompareObjectGreater(Interaction.IIf(Information.IsDBNull(row.Cells["totalrendicion"].Value), 0, row.Cells["totalrendicion"].Value), 0, false))
                            total = Conversions.ToDecimal(Operators.AddObject(total, row.Cells["totalrendicion"].Value));
                        if (Operators.ConditionalCompareObjectGreater(Interaction.IIf(Information.IsDBNull(row.Cells["diferencia"].Value), 0, row.Cells["diferencia"].Value), 0, false))
                            difer = Conversions.ToDecimal(Operators.AddObject(difer, row.Cells["diferencia"].Value));
                    }
                }

                // If no row is ticked the text is reset to "0". Otherwise the total is shown
                // rounded with no decimals, whatever the decimals parameter says.
                if (cont0 > 0)
                    txtTotRendicion.Text = Strings.Format(total, "###,###,###,##0");
                else
                {
                    txtTotRendicion.Text = Conversions.ToString(0);
                }
            }
            catch (Exception ex)
            {
                // Any failure during the total is shown to the user as an alert instead of being
                // logged.
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
            }
        }

        /// <summary>
        /// Uses the shared form instance. Activate brings it to the front if it is already open.
        /// </summary>
        private void BtnIngresoActivo_Click(object sender, EventArgs e)
        {
            My.MyProject.Forms.FrmAfiIngresoActivo.Show();
            My.MyProject.Forms.FrmAfiIngresoActivo.Activate();
        }

        private void BtnDiseñoBien_Click(object sender, EventArgs e)
        {
            DiseñoDocumentos(4);
        }

        #endregion
    }
}
