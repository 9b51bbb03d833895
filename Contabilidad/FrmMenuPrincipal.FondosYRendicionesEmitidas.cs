#pragma warning disable 1591

using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    partial class FrmMenuPrincipal
    {
        public void cargaComboTipoFondoRendiciones()
        {
            string strSql = " SELECT 0 as codigo, 'TODOS'as descripcion ";
            strSql += " UNION  ";
            strSql += " SELECT codigo, descripcion FROM rendTipoFondo ";
            strSql += " ORDER BY codigo ASC";

            try
            {
                using (var conn = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon))
                {
                    conn.Open();
                    var sqlDA = new System.Data.SqlClient.SqlDataAdapter(strSql, conn);
                    // The DataTable is filled into memory, so the combo stays bound after the
                    // using block closes the connection.
                    var DT = new System.Data.DataTable("Tabla"); sqlDA.Fill(DT);

                    cmbTipoFondoRend.DataSource = DT;
                    cmbTipoFondoRend.DisplayMember = "descripcion";
                    cmbTipoFondoRend.ValueMember = "codigo";
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo"+ex.Message), Name + " " + ex.StackTrace.ToString(), true, MessageBoxIcon.Warning, "Alerta", true);
            }
        }

        public void cargaComboTipoFondo()
        {
            string strSql = " SELECT 0 as codigo, 'TODOS'as descripcion ";
            strSql += " UNION  ";
            strSql += " SELECT codigo, descripcion FROM rendTipoFondo ";
            strSql += " ORDER BY codigo ASC";

            try
            {
                using (var conn = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon))
                {
                    conn.Open();
                    var sqlDA = new System.Data.SqlClient.SqlDataAdapter(strSql, conn);
                    var DT = new System.Data.DataTable("Tabla"); sqlDA.Fill(DT);

                    cmbTipoFondoF.DataSource = DT;
                    cmbTipoFondoF.DisplayMember = "descripcion";
                    cmbTipoFondoF.ValueMember = "codigo";
                }
            }
            catch (Exception ex)
            {
               MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo"+ex.Message), Name + " " + ex.StackTrace.ToString(), true, MessageBoxIcon.Warning, "Alerta", true);
            }
        }

        /// <summary>
        /// Opens the funds tab in mode 1. If the tab is already showing in that mode, it only
        /// reselects it and keeps the user's current filters. Otherwise it resets every filter
        /// control and runs a fresh search.
        /// </summary>
        private void btnFondoEmitidos_Click(System.Object sender, System.EventArgs e)
        {
            System.DateTime fecIni = default(System.DateTime);
            System.DateTime fecFin = default(System.DateTime);
            // Tag holds the boxed int set further down, so ToString yields "1" for this
            // comparison. The single & evaluates both sides. A hidden tab always goes to the reset
            // branch, whatever its Tag.
            if (this.SuperTabItemFondos.Visible & Operators.CompareString(this.SuperTabItemFondos.Tag.ToString(), "1", false) == 0)
                this.SuperTabControl1.SelectedTab = this.SuperTabItemFondos;
            else
            {
                this.cargaComboTipoFondo();
                // Both pickers go to today's date at midnight, and the explicit range option is
                // switched off, so filtrarFondosEmitidos picks its dates from one of the other
                // options.
                dtpFecIniFondo.Value = DateAndTime.Now.Date; dtpFecFinFondo.Value = DateAndTime.Now.Date; this.chkFecRangoFondo.Checked = false;
                this.SuperTabItemFondos.Tag = 1; this.SuperTabItemFondos.Text = "Fondos Emitidos";
                // If this changes the box's state, chkHoyFondos_CheckedChanged runs
                // filtrarFondosEmitidos at this point. The Tag has already been set above, so that
                // run maps the new mode.
                this.chkHoyFondos.Checked = true;
                this.SuperTabItemFondos.Visible = true;
                filtro.Clear();
                filtro["fecIni"] = Conversions.ToString(fecIni);
                filtro["fecFin"] = Conversions.ToString(fecFin);
                filtro["rut"] = System.Convert.ToString(0);
                filtro["tipofondo"] = System.Convert.ToString(0);
                filtro["filtro"] = System.Convert.ToString(-1);

                filtrarFondosEmitidos();
            }
        }

        /// <summary>
        /// Hides the funds tab. Both open checks also require Visible, so the next open after this
        /// always rebuilds the filters and reruns the search.
        /// </summary>
        private void ButtonX10_Click(System.Object sender, System.EventArgs e)
        {
            this.SuperTabItemFondos.Visible = false;
        }

        /// <summary>
        /// Reruns the search from the current controls. Before any open handler has seeded filtro,
        /// this call does nothing.
        /// </summary>
        private void btnFiltrarFondos_Click(System.Object sender, System.EventArgs e)
        {
            filtrarFondosEmitidos();
        }

        /// <summary>
        /// Returns without effect while filtro is empty. The date options are tested in order and
        /// the first checked one wins; if none is checked, both dates stay at default(DateTime).
        /// After the grid is bound, formatted and totalled, the result count and the optional
        /// Panama label are refreshed.
        /// </summary>
        public void filtrarFondosEmitidos() {
            System.DateTime fecIni = default(System.DateTime); System.DateTime fecFin = default(System.DateTime);
            if (filtro.Count > 0)
            {
                if (chkFecRangoFondo.Checked == true)
                {
                    // Formatting to a short date and parsing it back drops the time of day and
                    // leaves midnight. Both steps use the current culture.
                    fecIni = System.Convert.ToDateTime(dtpFecIniFondo.Value.ToShortDateString());
                    fecFin = System.Convert.ToDateTime(dtpFecFinFondo.Value.ToShortDateString());
                }
                else if (chkMesActualFondo.Checked == true)
                {
                    // con serial tomamos desde el 1ero hasta el ultimo dia
                    fecIni = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), DateAndTime.Month(DateTime.Now) + 0, 1);
                    // With day 0, DateSerial rolls back to the last day of the previous month, so
                    // month + 1 with day 0 gives the last day of the current month. For example,
                    // in February of a leap year this yields 29 February. In December, month 13
                    // rolls into the next year first, so it still lands on 31 December.
                    fecFin = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), DateAndTime.Month(DateTime.Now) + 1, 0);
                }
                else if (chkMesAnteriorFondo.Checked == true)
                {
                    fecIni = DateTime.Now;
                    // DateAdd moves back one month and clamps the day when needed, so 31 March
                    // becomes the last day of February. Only the year and month are used after
                    // that.
                    fecIni = DateAndTime.DateAdd("m", -1, fecIni);
                    fecIni = DateAndTime.DateSerial(DateAndTime.Year(fecIni), DateAndTime.Month(fecIni) + 0, 1);
                    // The year comes from fecIni, so a January run correctly gives December of the
                    // previous year, from day 1 through 31 December.
                    fecFin = DateAndTime.DateSerial(DateAndTime.Year(fecIni), DateAndTime.Month(fecIni) + 1, 0);
                }
                else if (chkHoyFondos.Checked == true)
                {
                    // Unlike the other options, both bounds here carry the current time of day
                    // rather than midnight.
                    fecIni = DateTime.Now;
                    fecFin = DateTime.Now;
                }
                else if (chkPeriodoAnteriorFondo.Checked == true)
                {
                    fecIni = new DateTime(DateAndTime.Now.Year - 1, 1, 1, 0, 0, 0);
                    // Covers the whole previous calendar year, with the end bound set to the last
                    // second of 31 December.
                    fecFin = new DateTime(DateAndTime.Now.Year - 1, 12, 31, 23, 59, 59);
                }
                else if (chkPeriodoActualFondo.Checked == true)
                {
                    fecIni = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), 1, 1);
                    // Month 13 with day 0 resolves to 31 December of the current year, at
                    // midnight.
                    fecFin = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), 13, 0);
                }
                // fecIni is stored as a date-only string. fecFin goes through
                // Conversions.ToString, which drops the time part only when it is midnight, so the
                // Hoy option stores a time as well.
                filtro["fecIni"] = fecIni.ToShortDateString();
                filtro["FecFin"] = Conversions.ToString(fecFin);
                // IIf evaluates both branches. A blank or whitespace-only box sends 0; any other
                // text is sent untrimmed.
                filtro["rut"] = System.Convert.ToString(Interaction.IIf(Strings.Trim(this.txtColaboradorFondo.Text) != "", this.txtColaboradorFondo.Text, 0));
                filtro["tipofondo"] = System.Convert.ToString(this.cmbTipoFondoF.SelectedValue);
                // Maps the tab mode to estado: Tag 1 gives -1, Tag 2 gives 0 and Tag 3 gives 1.
                // Any other Tag leaves whatever estado filtro already held. The comparison is
                // numeric against the boxed Tag.
                if (Operators.ConditionalCompareObjectEqual(SuperTabItemFondos.Tag, 1, false))
                    filtro["estado"] = System.Convert.ToString(-1);
                else if (Operators.ConditionalCompareObjectEqual(SuperTabItemFondos.Tag, 2, false))
                    filtro["estado"] = System.Convert.ToString(0);
                else if (Operators.ConditionalCompareObjectEqual(SuperTabItemFondos.Tag, 3, false))
                    filtro["estado"] = System.Convert.ToString(1);

                // Unbinding first and pumping messages lets the grid repaint empty before the
                // query runs. DoEvents also lets other queued UI events run at this point.
                this.dgvFondos.DataSource = null;
                System.Windows.Forms.Application.DoEvents();

                // se busca con el filtro seteado (desde , hasta, cuenta, etc)
                System.Data.DataSet dtsFondos = unFondo.grilla_fondos(filtro);
                // With no tables returned, the grid stays unbound and the total boxes keep their
                // previous text, while the count label below still shows 0.
                if (dtsFondos.Tables.Count > 0)
                {
                    dgvFondos.DataSource = dtsFondos.Tables[0];
                    SuperTabControl1.SelectedTab = SuperTabItemFondos;
                    // Formatting must come after binding, because formatGridFondos looks up the
                    // bound table's columns by name.
                    formatGridFondos();

                    // calculamos los totales
                    decimal total = 0; decimal totalSaldo = 0;
                    // Totals are summed from the grid rows instead of the table, so they follow
                    // what the grid holds. Decimal amounts are kept and DBNull cells are
                    // skipped.
                    foreach (System.Windows.Forms.DataGridViewRow row in this.dgvFondos.Rows)
                    {
                        // Example: monto cells of 1500, DBNull and 250.5 give a total of 1750.5.
                        if (!(row.Cells["monto"].Value is DBNull)) total += System.Convert.ToDecimal(row.Cells["monto"].Value);
                        if (!(row.Cells["saldo"].Value is DBNull)) totalSaldo += System.Convert.ToDecimal(row.Cells["saldo"].Value);
                    }


                    // cargamos parametros para poder ver si tiene decimales o no 
                    Parametros = new ClsParametrosCon(MdlVariables.StrCon);
                    // Leer must run before PermitirDecimales is read; the parameters are reloaded
                    // from the database on every search.
                    Parametros.Leer();
                    // The sums keep their decimals, so with decimals allowed they show two
                    // decimal places.
                    this.txtTotMontos.Text = System.Convert.ToString(Interaction.IIf(Parametros.PermitirDecimales, Strings.Format(total, "###,###,###,##0.00"), Strings.Format(total, "###,###,###,##0")));
                    // With decimals allowed, 1750.5 shows as "1,750.50" under a culture that
                    // groups with commas. Without decimals, the pattern rounds it to "1,751".
                    this.txtTotSaldos.Text = System.Convert.ToString(Interaction.IIf(Parametros.PermitirDecimales, Strings.Format(totalSaldo, "###,###,###,##0.00"), Strings.Format(totalSaldo, "###,###,###,##0")));


                }
                this.lblInfoFondos.Text = Strings.Format(dgvFondos.RowCount, "###,###,###,##0") + " Resultados";

                // In Panama mode, LabelX27 gets the same identifier caption that formatGridFondos
                // uses as the colaborador column header.
                if (MdlVariables.panama)
                {
                    // iniciamos datos panamanios
                    var panama = new ClsPanama(MdlVariables.StrCon);
                    panama.Leer();
                    LabelX27.Text = panama.IdentificadorUnicoPer;
                }
            }
        }

        /// <summary>
        /// Hides every bound column, then reveals and orders a fixed set by name. The bound table
        /// must contain codigoFondo, descripcionFondo, fecha, colaborador, nomColaborador,
        /// nomTipoFondo, monto, totalRendiciones, cantidadRendiciones, saldo, tipoestado,
        /// codigoTipoFondo and estado, because each lookup result is used without a null check.
        /// </summary>
        private void formatGridFondos()
        {
            var grilla = dgvFondos;
            //global row
            grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            grilla.ColumnHeadersVisible = true;
            grilla.AllowUserToOrderColumns = true;
            grilla.AllowUserToResizeRows = false;
            grilla.AllowUserToResizeColumns = true;
            grilla.ScrollBars = System.Windows.Forms.ScrollBars.Both;
            grilla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            grilla.DisplayedRowCount(true);
            grilla.Font = new System.Drawing.Font("Tahoma", 8);
            grilla.MultiSelect = false;
            grilla.RowHeadersVisible = false;
            grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            grilla.BackgroundColor = System.Drawing.Color.White;
            grilla.AllowUserToAddRows = false;

            foreach (System.Windows.Forms.DataGridViewColumn col in grilla.Columns)
            {
                // Hiding every column first keeps any extra columns the query returns out of view;
                // only the columns set below are shown again.
                col.Visible = false;
            }
            grilla.AutoResizeColumnHeadersHeight();
            // cargamos informacion parametros 
            Parametros = new ClsParametrosCon(MdlVariables.StrCon);
            Parametros.Leer();
            var formatoMonto = "N0";
            // N0 and N2 are culture-aware number formats and follow the same PermitirDecimales
            // switch as the total boxes.
            if (Parametros.PermitirDecimales) { formatoMonto = "N2"; }


            // Codigo Fondo
            System.Windows.Forms.DataGridViewColumn columna1 = grilla.Columns["codigoFondo"];
            columna1.Width = 50;
            columna1.HeaderText = "Código";
            columna1.ReadOnly = true;
            columna1.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            columna1.Visible = true; columna1.DisplayIndex = 0;

            // descripcion fondo
            System.Windows.Forms.DataGridViewColumn columna2 = grilla.Columns["descripcionFondo"];
            columna2.Width = 250;
            columna2.HeaderText = "Fondo";
            columna2.ReadOnly = true;
            columna2.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            columna2.Visible = true; columna2.DisplayIndex = 1;

            // fecha
            System.Windows.Forms.DataGridViewColumn columna3 = grilla.Columns["fecha"];
            columna3.Width = 70;
            columna3.HeaderText = "Fecha";
            columna3.ReadOnly = true;
            columna3.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
            columna3.Visible = false;
            columna3.DefaultCellStyle.Format = "dd'/'MM'/'yyyy";
            columna3.DisplayIndex = 2;
            columna3.Visible = true;


            // colaborador
            if (MdlVariables.panama)
            {
                var panama = new ClsPanama(MdlVariables.StrCon);
                panama.Leer();

                // In Panama mode the header comes from ClsPanama.IdentificadorUnicoPer; otherwise
                // it is "Rut". The width, alignment and position are the same in both branches.
                System.Windows.Forms.DataGridViewColumn columna4 = grilla.Columns["colaborador"];
                columna4.Width = 75;
                columna4.HeaderText = panama.IdentificadorUnicoPer;
                columna4.ReadOnly = true;
                columna4.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
                columna4.Visible = true; columna4.DisplayIndex = 3;
            }
            else
            {
                System.Windows.Forms.DataGridViewColumn columna4 = grilla.Columns["colaborador"];
                columna4.Width = 75;
                columna4.HeaderText = "Rut";
                columna4.ReadOnly = true;
                columna4.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
                columna4.Visible = true; columna4.DisplayIndex = 3;
            }


            // nomcolaborador
            System.Windows.Forms.DataGridViewColumn columna5 = grilla.Columns["nomColaborador"];
            columna5.Width = 50;
            columna5.HeaderText = "Colaborador";
            columna5.ReadOnly = true;
            columna5.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            // Fill mode makes this column take up whatever horizontal space the other columns
            // leave.
            columna5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            columna5.Visible = true; columna5.DisplayIndex = 4;

            // nombre tipo fondo
            System.Windows.Forms.DataGridViewColumn columna6 = grilla.Columns["nomTipoFondo"];
            columna6.Width = 150;
            columna6.HeaderText = "Tipo Fondo";
            columna6.ReadOnly = true;
            columna6.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            columna6.Visible = true; columna6.DisplayIndex = 5;

            // monto
            System.Windows.Forms.DataGridViewColumn columna7 = grilla.Columns["monto"];
            columna7.Width = 120;
            columna7.HeaderText = "Monto";
            columna7.ReadOnly = true;
            columna7.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
            columna7.Visible = true;
            columna7.DefaultCellStyle.Format = formatoMonto;
            columna7.DisplayIndex = 6;

            // monto total rendiciones
            System.Windows.Forms.DataGridViewColumn columna8 = grilla.Columns["totalRendiciones"];
            columna8.MinimumWidth = 80;
            columna8.HeaderText = "Tot. Rend.";
            columna8.ReadOnly = true;
            columna8.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
            // AllCells widens the column to fit its widest value or header, with MinimumWidth 80
            // as a floor. The same applies to saldo below.
            columna8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            columna8.Visible = true;
            columna8.DefaultCellStyle.Format = formatoMonto;
            columna8.DisplayIndex = 7;

            // cantidad rendiciones
            System.Windows.Forms.DataGridViewColumn columna9 = grilla.Columns["cantidadRendiciones"];
            columna9.MinimumWidth = 80;
            columna9.HeaderText = "Cant. Rend.";
            columna9.ReadOnly = true;
            columna9.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
            // ColumnHeader mode sizes this column to its header text, not to its values.
            columna9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader;
            columna9.Visible = true;
            columna9.DisplayIndex = 8;

            // saldo
            System.Windows.Forms.DataGridViewColumn columna10 = grilla.Columns["saldo"];
            columna10.MinimumWidth = 80;
            columna10.HeaderText = "Saldo";
            columna10.ReadOnly = true;
            columna10.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
            columna10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            columna10.Visible = true;
            columna10.DefaultCellStyle.Format = formatoMonto;
            columna10.DisplayIndex = 9;

            // estado
            System.Windows.Forms.DataGridViewColumn columna11 = grilla.Columns["tipoestado"];
            columna11.Width = 100;
            columna11.HeaderText = "Estado";
            columna11.ReadOnly = true;
            columna11.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            columna11.Visible = true; columna11.DisplayIndex = 10;

            // codigo Tipo Fondo
            System.Windows.Forms.DataGridViewColumn columna12 = grilla.Columns["codigoTipoFondo"];
            columna12.Width = 100;
            columna12.HeaderText = "codTipoFondo";
            columna12.ReadOnly = true;
            columna12.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            // codigoTipoFondo and estado stay bound but hidden, so their values can still be read
            // from each row's cells.
            columna12.Visible = false; columna12.DisplayIndex = 11;

            // estado
            System.Windows.Forms.DataGridViewColumn columna13 = grilla.Columns["estado"];
            columna13.Width = 100;
            columna13.HeaderText = "CodEstado";
            columna13.ReadOnly = true;
            columna13.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            columna13.Visible = false; columna13.DisplayIndex = 12;
        }

        /// <summary>
        /// Clears MdlVariables.codigocte and then opens a client lookup dialog. Only the non-Panama
        /// branch copies the dialog's Codigo back, so on the Panama path the text box changes only
        /// if codigocte is non-empty once the dialog closes.
        /// </summary>
        private void txtColaboradorFondo_ButtonCustomClick(System.Object sender, System.EventArgs e)
        {
            MdlVariables.codigocte = null;
            if (MdlVariables.panama == true)
            {
                ayuClientes cliPanama = new ayuClientes();
                cliPanama.ShowDialog();
            }
            else
            {
                PeldarexAyudantes.AyuClientes cliPeldarex = new PeldarexAyudantes.AyuClientes(MdlVariables.StrCon, unRegistro.nombrefantasia.ToUpper());
                cliPeldarex.ShowDialog();
                MdlVariables.codigocte = cliPeldarex.Codigo;
            }
            System.Windows.Forms.Application.DoEvents();
            // && binds tighter than ||, so the text box is left unchanged when the code is empty,
            // or when it is numeric with a value of zero such as "0" or "00". Non-numeric text
            // such as "ABC" is accepted.
            if (string.IsNullOrEmpty(MdlVariables.codigocte) || Versioned.IsNumeric(MdlVariables.codigocte) && Conversion.Val(MdlVariables.codigocte) == 0)
                return;

            txtColaboradorFondo.Text = MdlVariables.codigocte;
            txtColaboradorFondo.Focus();
        }

        private void cmbTipoFondoF_SelectedIndexChanged(System.Object sender, System.EventArgs e)
        {

        }

        private void chkHoyFondos_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            // Reads the sender's Checked property through VB late binding, which ignores case, so
            // "checked" resolves. It searches only when the box becomes checked, not when it is
            // cleared.
            if (System.Convert.ToBoolean(NewLateBinding.LateGet(sender, null, "checked", new object[] { }, null, null, null)))
                filtrarFondosEmitidos();
        }

        /// <summary>
        /// Same flow as btnFondoEmitidos_Click, but for mode 2. filtrarFondosEmitidos turns that
        /// mode into estado 0.
        /// </summary>
        private void bntFondosPendientes_Click(System.Object sender, System.EventArgs e)
        {
            System.DateTime fecIni = default(System.DateTime);
            System.DateTime fecFin = default(System.DateTime);
            if (this.SuperTabItemFondos.Visible & Operators.CompareString(this.SuperTabItemFondos.Tag.ToString(), "2", false) == 0)
                this.SuperTabControl1.SelectedTab = this.SuperTabItemFondos;
            else
            {
                this.cargaComboTipoFondo();
                dtpFecIniFondo.Value = DateAndTime.Now.Date; dtpFecFinFondo.Value = DateAndTime.Now.Date; this.chkFecRangoFondo.Checked = false;
                this.SuperTabItemFondos.Tag = 2; this.SuperTabItemFondos.Text = "Fondos Pendientes";
                this.chkHoyFondos.Checked = true;
                this.SuperTabItemFondos.Visible = true;
                filtro.Clear();
                filtro["fecIni"] = Conversions.ToString(fecIni);
                filtro["fecFin"] = Conversions.ToString(fecFin);
                filtro["rut"] = System.Convert.ToString(0);
                filtro["tipofondo"] = System.Convert.ToString(0);
                filtro["filtro"] = System.Convert.ToString(-1);

                filtrarFondosEmitidos();
            }
        }

        /// <summary>
        /// Same flow for mode 3, which filtrarFondosEmitidos turns into estado 1.
        /// </summary>
        private void btnFondosCerrados_Click(System.Object sender, System.EventArgs e)
        {
            System.DateTime fecIni = default(System.DateTime);
            System.DateTime fecFin = default(System.DateTime);
            if (this.SuperTabItemFondos.Visible & Operators.CompareString(this.SuperTabItemFondos.Tag.ToString(), "3", false) == 0)
                this.SuperTabControl1.SelectedTab = this.SuperTabItemFondos;
            else
            {
                this.cargaComboTipoFondo();
                dtpFecIniFondo.Value = DateAndTime.Now.Date; dtpFecFinFondo.Value = DateAndTime.Now.Date; this.chkFecRangoFondo.Checked = false;
                this.SuperTabItemFondos.Tag = 3;
                this.SuperTabItemFondos.Text = "Fondos Cerrados";
                this.chkHoyFondos.Checked = true;
                this.SuperTabItemFondos.Visible = true;
                filtro.Clear();
                filtro["fecIni"] = Conversions.ToString(fecIni);
                filtro["fecFin"] = Conversions.ToString(fecFin);
                filtro["rut"] = System.Convert.ToString(0);
                filtro["tipofondo"] = System.Convert.ToString(0);
                filtro["filtro"] = System.Convert.ToString(-1);

                filtrarFondosEmitidos();
            }
        }

        private void bntExportarFondos_Click(System.Object sender, System.EventArgs e)
        {
            // Exports whatever dgvFondos currently has bound, so what goes to the spreadsheet
            // depends on the last search that ran.
            GridAExcel(this.dgvFondos);
        }
		
		/// <summary>
		/// Opens the rendiciones tab in mode 1, using the same reselect-or-reset check as the funds
		/// tab, but on SuperTabItemRendiciones. The reset branch fills four combos before seeding
		/// filtro, so their data sources are in place before the search runs.
		/// </summary>
		private void btnRendEmitidas_Click(System.Object sender, System.EventArgs e)
      {
         System.DateTime fecIni = default(System.DateTime);
         System.DateTime fecFin = default(System.DateTime);
			if (this.SuperTabItemRendiciones.Visible & Operators.CompareString(this.SuperTabItemRendiciones.Tag.ToString(), "1", false) == 0)
            this.SuperTabControl1.SelectedTab = this.SuperTabItemRendiciones;
         else
            {
                cargaComboTipoFondoRendiciones();
                cargaComboUniNegocioRend();
                CargaItem();
                CargarEstado();
                
                // This resets the same date pickers, range option and Hoy option that the funds
                // search reads.
                dtpFecIniFondo.Value = DateAndTime.Now.Date; dtpFecFinFondo.Value = DateAndTime.Now.Date; chkFecRangoFondo.Checked = false;
                SuperTabItemRendiciones.Tag = 1; 
                this.SuperTabItemRendiciones.Text = "Rendiciones Resumidas";
                chkHoyFondos.Checked = true;
                SuperTabItemRendiciones.Visible = true;
                // filtro is rebuilt with the rendiciones keys. Every lookup filter starts at 0 and
                // estado starts at -1, matching the values the open handlers use for all rows.
                filtro.Clear();
                filtro["fecIni"] = Conversions.ToString(fecIni);
                filtro["fecFin"] = Conversions.ToString(fecFin);
                filtro["rut"] = System.Convert.ToString(0);
                filtro["fondo"] = System.Convert.ToString(0);
                filtro["tipofondo"] = System.Convert.ToString(0);
                filtro["estadoConta"] = System.Convert.ToString(0);
                filtro["estado"] = System.Convert.ToString(-1);
                filtro["cuenta"] = System.Convert.ToString(0);
                filtro["uninegocio"] = System.Convert.ToString(0);
                filtro["item"] = System.Convert.ToString(0);
                // Both combos are set to their first entry before the search, so
                // filtrarRendicionesEmitidas starts from those entries.
                cmbFiltroRendicion.SelectedIndex = 0;
                cmbContaRend.SelectedIndex = 0;
                filtrarRendicionesEmitidas();
            }
      }
		
		/// <summary>
		/// Binds cmbUniNegocioRend to a 'TODAS' row with idUniNeg 0, plus one row per business unit
		/// displayed as "id - descripcion". The first SELECT sets the column names, and the second
		/// matches them by position. Sorting by idUniNeg puts 0 ahead of any positive id.
		/// </summary>
		public void cargaComboUniNegocioRend()
      {
         string strSql = "  SELECT 'TODAS' as descripcion, 0 AS idUniNeg";
         strSql += " UNION";
         strSql += " SELECT convert(varchar,idUniNeg) + ' - ' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio ORDER BY idUniNeg";

         try
             {
                 using (var conn = new System.Data.SqlClient.SqlConnection( MdlVariables.StrCon ))
                 {
                    conn.Open();
                    var sqlDA = new System.Data.SqlClient.SqlDataAdapter(strSql, conn);
                    var DT = new System.Data.DataTable("Tabla"); sqlDA.Fill(DT);

                    cmbUniNegocioRend.DataSource = DT; cmbUniNegocioRend.DisplayMember = "descripcion"; cmbUniNegocioRend.ValueMember = "idUniNeg";
                }
             }
             catch (Exception ex)
             {
                 MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo"+ex.Message), Name + " " + ex.StackTrace.ToString(), true, MessageBoxIcon.Warning, "Alerta", true);
             } 
      }

      /// <summary>
      /// Same query and error handling as cargaComboUniNegocioRend, bound to cmbUniNegocioMov
      /// instead.
      /// </summary>
      public void cargaComboUniNegocioMov()
      {
         string strSql = "  SELECT 'TODAS' as descripcion, 0 AS idUniNeg";
         strSql += " UNION";
         strSql += " SELECT convert(varchar,idUniNeg) + ' - ' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio ORDER BY idUniNeg";

            try
            {
                using (var conn = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon))
                {
                    conn.Open();
                    var sqlDA = new System.Data.SqlClient.SqlDataAdapter(strSql, conn);
                    var DT = new System.Data.DataTable("Tabla"); sqlDA.Fill(DT);

                    cmbUniNegocioMov.DataSource = DT; cmbUniNegocioMov.DisplayMember = "descripcion"; cmbUniNegocioMov.ValueMember = "idUniNeg";
                }
            }
            catch (Exception ex)
            {
               MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo"+ex.Message), Name + " " + ex.StackTrace.ToString(), true, MessageBoxIcon.Warning, "Alerta", true);
            }
      }
    }
}

#pragma warning restore 1591
