/*
 * Starts the main accounting window from the configuration file and the session handed over on the
 * command line, then serves its tabs' filters and buttons. Inicio must run first because it sets
 * the shared values in MdlVariables and creates the data objects (unRegistro, Parametros,
 * unDetalleRendicion, EncabezadoHon and others) that the later handlers read. The filter methods
 * read the selected tab's controls and then either load a DataTable straight from SQL or pass the
 * filtro collection to a data class, binding the result to a grid. The button handlers check the
 * connection with validar_coneccion where they call it, then open other forms or change records
 * and reload the affected grid.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using Contabilidad.My;
using DevComponents.DotNetBar;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    // El inicio del sistema y los metodos que las piezas de FrmMenuPrincipal llaman y que el
    // repositorio no trae.
    public partial class FrmMenuPrincipal
    {
        /// <summary>
        /// Inicio del sistema (desde Shown): lee CONFIG.INI de la carpeta del programa, toma la
        /// sesion que deja el programa de ingreso (su ID viene en la linea de comandos), arma la
        /// conexion de la empresa, lee empresa, contrato y token, aplica los permisos del menu y
        /// pone a andar los procesos de fondo.
        /// </summary>
        public void Inicio()
        {
            // The INI path is fixed to the program folder, so carga_variables_config and
            // carga_servicios_config both read the same file.
            MdlVariables.dirini = System.IO.Path.Combine(MyProject.Application.Info.DirectoryPath, "CONFIG.INI");
            // A log folder already set before startup is kept; only an empty value falls back to
            // the Log subfolder of the program folder.
            if (MdlVariables.dirdellog == "")
                MdlVariables.dirdellog = System.IO.Path.Combine(MyProject.Application.Info.DirectoryPath, "Log");
            carga_variables_config();
            // Sin CONFIG.INI carga_variables_config ya cerro el formulario (y el cierre devolvio modoexit a 0).
            if (!System.IO.File.Exists(MdlVariables.dirini))
                return;

            // El ID de la sesion es el primer argumento; sin el, la sesion queda sin usuario.
            string[] argumentos = Environment.GetCommandLineArgs();
            // Element 0 of GetCommandLineArgs is the executable itself, so index 1 is the first
            // real argument; with no argument the session stays "".
            string sesion = argumentos.Length > 1 ? argumentos[1] : "";
            // An empty session skips the read, and the login_id/rutempresa check below then
            // rejects it; only a non-empty session that fails to load gets the server message.
            if (sesion != "" && !leer_tablatemp2(sesion))
            {
                MdlVariables.Alerta_Msgbox("Sin conexión con el servidor " + MdlVariables.mi_Servidor, "Conexión");
                // modoexit becomes "1" here, unlike the 0 left by the missing-INI close, so the
                // closing code can tell the two exits apart.
                MdlVariables.modoexit = Conversions.ToString(1);
                Close();
                return;
            }

            // Both values come from the session read above; either one empty means there is no
            // usable session, so the form closes before any database name is built from
            // rutempresa.
            if (Operators.CompareString(MdlVariables.login_id, "", false) == 0 || Operators.CompareString(MdlVariables.rutempresa, "", false) == 0)
            {
                MdlVariables.Alerta_Msgbox("No hay una sesión abierta para este equipo. Ingrese al sistema desde el programa de ingreso.", "Sesión");
                MdlVariables.modoexit = Conversions.ToString(1);
                Close();
                return;
            }

            // The company database name is a fixed prefix plus the company RUT, so for rutempresa
            // "76543210" the database name ends in "_76543210".
            MdlVariables.bdempresa = "PELDAREX_" + MdlVariables.rutempresa;
            MdlVariables.rutconexion = MdlVariables.rutempresa;
            oConexion.BDD_("Peldarex_" + MdlVariables.rutempresa);
            // The master connection reuses mi_Servidor, usuario and pass, with a 5-second connect
            // timeout so a missing server fails quickly.
            MdlVariables.stringConnectionAdminMaster = "Data Source=" + MdlVariables.mi_Servidor + ";Initial Catalog=Master;Persist Security Info=False;User ID=" + MdlVariables.usuario + ";Password=" + MdlVariables.pass + ";Connect Timeout=5";
            // StrCon is read only after BDD_ has been given the company database, so the static
            // connection string points at that company.
            global::BD.ABD.CadenaConexion = MdlVariables.StrCon;
            // This runs after dirini is set and before unRindeOnline is created below, because
            // that object takes cnxRindeOnline, which this call builds.
            carga_servicios_config();

            // Order matters: this call loads idContrato, which obtenerToken receives two lines
            // down together with login_id.
            CargarIdContrato_IdEmpresa();
            CargarPais();
            CargarContrato();
            obtenerToken(MdlVariables.idContrato, MdlVariables.login_id);

            unRegistro = new Registro(MdlVariables.StrCon);
            unRegistro.Leer();
            // The full RUT joins number and check digit with a hyphen, for example rutemp 12345678
            // and digemp "9" give "12345678-9".
            MdlVariables.rutCompletoEmpresa = unRegistro.rutemp + "-" + unRegistro.digemp;
            Parametros = new ClsParametrosCon(MdlVariables.StrCon);
            Parametros.Leer();
            // panama is true only when pais equals 507; any other value, including 0 if CargarPais
            // did not set it, leaves it false.
            MdlVariables.panama = MdlVariables.pais == 507;
            unUsuario = new ClsUsuario();
            unCliente = new Clientes(MdlVariables.StrCon);
            unFondo = new ClsFondos(MdlVariables.StrCon);
            unEncabezadoRendicion = new ClsRendEncabezado(MdlVariables.StrCon);
            unDetalleRendicion = new ClsRendDetalle(MdlVariables.StrCon);
            unConceptoRendicion = new ClsConceptosRendicion(MdlVariables.StrCon);
            unGasto = new ClsGastos(MdlVariables.StrCon);
            unRindeOnline = new ClsRindeOnline(MdlVariables.cnxRindeOnline);
            EncabezadoHon = new ClsHonEncabezado(MdlVariables.StrCon);
            Comprobantes = new ClsComprobante(MdlVariables.StrCon);
            myBD = new BD(MdlVariables.StrCon);

            Text = "Contabilidad - " + unRegistro.nombrefantasia;
            LabelItem1.Text = MdlVariables.login_id;
            LabelItem3.Text = unRegistro.nombrefantasia;
            LabelItem5.Text = MdlVariables.mi_Servidor;

            // Menu permissions are applied only after the session user and company data are
            // loaded.
            Confirma_Menu();

            // The four workers start last, once every shared object they may read exists; Inicio
            // is meant to run once, since RunWorkerAsync throws InvalidOperationException on a
            // worker that is still busy.
            BackgroundWorkerInicio.RunWorkerAsync();
            BackgroundWorkerSensor.RunWorkerAsync();
            BackgroundWorker1.RunWorkerAsync();
            BackgroundWorkerSensorUsuario.RunWorkerAsync();
            // Clearing inicio_app marks that startup has finished.
            inicio_app = false;
        }

        /// <summary>
        /// Los servicios de fuera, de CONFIG.INI como [CONEXION]: la base de Rinde Online ([RINDEONLINE]: SERVIDOR, USER,
        /// PASS cifrada, PUERTO y BASE, el catalogo), el portal de documentos ([PORTAL]: URL, USER y PASS cifrada) y la
        /// impresora de etiquetas de activo fijo ([ACTIVO FIJO]: IMPRESORA_ETIQUETA).
        /// </summary>
        private void carga_servicios_config()
        {
            // The two PASS keys are stored encrypted in the INI and decrypted here before use;
            // every other key is used as read, after Trim.
            EncDec.Clase_EncDec desCifrar = new EncDec.Clase_EncDec();
            CIniClass ini = new CIniClass();
            ini.Archivo = MdlVariables.dirini;
            string servidor = ini.LeeIni("RINDEONLINE", "SERVIDOR", "").Trim();
            string puerto = ini.LeeIni("RINDEONLINE", "PUERTO", "0").Trim();
            // A port is appended as "server,port" only when the server has no backslash and the
            // port is non-zero: "srv" with 1433 gives "srv,1433", while "srv\inst" is left as is.
            // Val of non-numeric text is 0, so such a port is ignored.
            if (servidor.Split('\\').Length == 1 && Conversion.Val(puerto) != 0)
                servidor = servidor + "," + puerto;
            // The catalog comes from BASE and the connect timeout is 5 seconds, as on the master
            // connection.
            MdlVariables.cnxRindeOnline = "Data Source=" + servidor + ";Initial Catalog=" + ini.LeeIni("RINDEONLINE", "BASE", "").Trim() + ";Persist Security Info=False;User ID=" + ini.LeeIni("RINDEONLINE", "USER", "").Trim() + ";Password=" + desCifrar.DecryptText(ini.LeeIni("RINDEONLINE", "PASS", "").Trim()) + ";Connect Timeout=5";
            MdlConsumoApi.urlPortal = ini.LeeIni("PORTAL", "URL", "").Trim();
            MdlConsumoApi.usuarioPortal = ini.LeeIni("PORTAL", "USER", "").Trim();
            MdlConsumoApi.clavePortal = desCifrar.DecryptText(ini.LeeIni("PORTAL", "PASS", "").Trim());
            MdlVariables.activo_printer_Eti = ini.LeeIni("ACTIVO FIJO", "IMPRESORA_ETIQUETA", "").Trim();
        }

        #region Rendiciones
        /// <summary>Items (conItem) del filtro de rendiciones; 0 = todos.</summary>
        public void CargaItem()
        {
            CargarItems(cmbItemRend);
        }

        /// <summary>Items (conItem) del filtro de detalle de comprobantes; 0 = todos.</summary>
        public void CargaItemMov()
        {
            CargarItems(cmbItemMov);
        }

        private void CargarItems(ComboBox combo)
        {
            string strSql = "  SELECT 'TODOS' as descripcion, 0 AS codigo";
            strSql += " UNION";
            strSql += " SELECT convert(varchar,codigo) + ' - ' + descripcion as descripcion, codigo FROM conItem ORDER BY codigo";
            try
            {
                using (var conn = new SqlConnection(MdlVariables.StrCon))
                {
                    conn.Open();
                    var sqlDA = new SqlDataAdapter(strSql, conn);
                    var DT = new DataTable("Tabla"); sqlDA.Fill(DT);
                    // Each combo item shows "code - description", for example "15 - Oficina",
                    // while SelectedValue returns the numeric code the filters send.
                    combo.DataSource = DT; combo.DisplayMember = "descripcion"; combo.ValueMember = "codigo";
                }
            }
            catch (Exception ex)
            {
                // On failure the error is logged and shown and the combo keeps its previous
                // contents.
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo" + ex.Message), Name + " " + ex.StackTrace.ToString(), true, MessageBoxIcon.Warning, "Alerta", true);
            }
        }

        /// <summary>Estados de contabilizacion del filtro de rendiciones (0 todas, 1 contabilizadas, 2 no contabilizadas).</summary>
        public void CargarEstado()
        {
            // The item order fixes the values sent as estadoConta: TODAS is 0, CONTABILIZADAS 1,
            // NO CONTABILIZADAS 2.
            cmbContaRend.Items.Clear();
            cmbContaRend.Items.Add("TODAS");
            cmbContaRend.Items.Add("CONTABILIZADAS");
            cmbContaRend.Items.Add("NO CONTABILIZADAS");
        }

        /// <summary>
        /// Lista las rendiciones con el filtro de la pestaña: fechas de los controles de fondos,
        /// colaborador, fondo o cuenta segun cmbFiltroRendicion, contabilizacion y el estado que
        /// marca el Tag (1 emitidas, 2 pendientes y detalladas). Por cuenta (la que pone Rend
        /// Detallada) lista las lineas, que son las que tienen cuenta, unidad e item.
        /// </summary>
        public void filtrarRendicionesEmitidas()
        {
            // The collection must already hold entries; this method only overwrites its keys, so
            // an empty filtro means nothing is listed.
            if (filtro.Count == 0)
                return;
            // If no date option is checked, both dates stay DateTime.MinValue and are sent that
            // way.
            DateTime fecIni = default, fecFin = default;
            if (chkFecRangoFondo.Checked)
            {
                fecIni = dtpFecIniFondo.Value.Date;
                fecFin = dtpFecFinFondo.Value.Date;
            }
            else if (chkMesActualFondo.Checked)
            {
                fecIni = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), DateAndTime.Month(DateTime.Now), 1);
                // DateSerial with day 0 gives the last day of the month before, so month+1 yields
                // the end of the current month; in December, month 13 rolls into January of the
                // next year and day 0 becomes 31 December.
                fecFin = DateAndTime.DateSerial(DateAndTime.Year(DateTime.Now), DateAndTime.Month(DateTime.Now) + 1, 0);
            }
            else if (chkMesAnteriorFondo.Checked)
            {
                // Going back one month first handles January: DateAdd moves to December of the
                // previous year, and the two lines below then give 1 to 31 December.
                fecIni = DateAndTime.DateAdd("m", -1, DateTime.Now);
                fecIni = DateAndTime.DateSerial(DateAndTime.Year(fecIni), DateAndTime.Month(fecIni), 1);
                fecFin = DateAndTime.DateSerial(DateAndTime.Year(fecIni), DateAndTime.Month(fecIni) + 1, 0);
            }
            else if (chkHoyFondos.Checked)
            {
                fecIni = DateTime.Now.Date;
                fecFin = DateTime.Now.Date;
            }
            else if (chkPeriodoAnteriorFondo.Checked)
            {
                fecIni = new DateTime(DateAndTime.Now.Year - 1, 1, 1);
                fecFin = new DateTime(DateAndTime.Now.Year - 1, 12, 31);
            }
            else if (chkPeriodoActualFondo.Checked)
            {
                fecIni = new DateTime(DateAndTime.Now.Year, 1, 1);
                fecFin = new DateTime(DateAndTime.Now.Year, 12, 31);
            }
            filtro["fecIni"] = fecIni.ToShortDateString();
            filtro["FecFin"] = fecFin.ToShortDateString();
            // An empty RUT box is sent as "0", the same "no filter" value used for fondo, cuenta
            // and the combos below.
            filtro["rut"] = Strings.Trim(txtRutRend.Text) != "" ? txtRutRend.Text : "0";
            // Index 0 filters by fund and zeroes the account fields; any other index filters by
            // account, business unit and item and zeroes the fund fields, so the two sets never
            // combine.
            if (cmbFiltroRendicion.SelectedIndex == 0)
            {
                filtro["fondo"] = Strings.Trim(txtFondoRend.Text) != "" ? txtFondoRend.Text : "0";
                filtro["tipofondo"] = Conversions.ToString(cmbTipoFondoRend.SelectedValue ?? 0);
                filtro["cuenta"] = "0";
                filtro["uninegocio"] = "0";
                filtro["item"] = "0";
            }
            else
            {
                filtro["fondo"] = "0";
                filtro["tipofondo"] = "0";
                filtro["cuenta"] = Strings.Trim(txtCuentaRend.Text) != "" ? txtCuentaRend.Text : "0";
                filtro["uninegocio"] = Conversions.ToString(cmbUniNegocioRend.SelectedValue ?? 0);
                filtro["item"] = Conversions.ToString(cmbItemRend.SelectedValue ?? 0);
            }
            // With no selection SelectedIndex is -1, which Math.Max turns into 0, the TODAS entry.
            filtro["estadoConta"] = Conversions.ToString(Math.Max(0, cmbContaRend.SelectedIndex));
            // Only a Tag equal to 2 sends estado "0"; any other Tag, including none, sends "-1".
            if (Operators.ConditionalCompareObjectEqual(SuperTabItemRendiciones.Tag, 2, false))
                filtro["estado"] = "0";
            else
                filtro["estado"] = "-1";

            // The grid is cleared and DoEvents lets it repaint empty while the query runs.
            dgvRendiciones.DataSource = null;
            Application.DoEvents();
            // Index 1 lists detail lines; index 0 and no selection both list headers.
            DataSet ds = cmbFiltroRendicion.SelectedIndex == 1
                ? unDetalleRendicion.grilla_Detalle(filtro)
                : unEncabezadoRendicion.grilla_Encabezado(filtro);
            // With an empty DataSet the grid stays cleared and the selected tab does not change.
            if (ds.Tables.Count > 0)
            {
                dgvRendiciones.DataSource = ds.Tables[0];
                // La columna de seleccion que lee BtnReembolsar_Click, como en el listado de comprobantes.
                if (!dgvRendiciones.Columns.Contains("check"))
                    dgvRendiciones.Columns.Add(new DataGridViewCheckBoxColumn { HeaderText = "Selección", Name = "check", Width = 80, DisplayIndex = 0 });
                SuperTabControl1.SelectedTab = SuperTabItemRendiciones;
            }
        }
        #endregion

        #region Detalle de comprobantes
        /// <summary>Combos del detalle de comprobantes: clasificacion, origen y cuentas con movimiento.</summary>
        private void DetComCargaCombos()
        {
            // The item order fixes the numbers sent as @clasificacion by FiltrarDetCom: NORMAL 1,
            // APERTURA 2, CIERRE 3, with TODAS 0 meaning no filter.
            cmbDetComCla.Items.Clear();
            cmbDetComCla.Items.AddRange(new object[] { "TODAS", "NORMAL", "APERTURA", "CIERRE" });
            cmbDetComOri.Items.Clear();
            cmbDetComOri.Items.AddRange(new object[] { "TODOS", "CON", "CYV", "HON", "REND" });
            // The "TODAS" row carries an empty account, which sorts before any non-empty account
            // code and is read by the query as no account filter.
            string strSql = "  SELECT 'TODAS' as descripcion, '' AS cuenta";
            strSql += " UNION";
            strSql += " SELECT cuenta + ' - ' + descripcion as descripcion, cuenta FROM conPlanCuentas ORDER BY cuenta";
            try
            {
                using (var conn = new SqlConnection(MdlVariables.StrCon))
                {
                    conn.Open();
                    var DT = new DataTable("Tabla");
                    new SqlDataAdapter(strSql, conn).Fill(DT);
                    cmbDetComCtaCon.DataSource = DT; cmbDetComCtaCon.DisplayMember = "descripcion"; cmbDetComCtaCon.ValueMember = "cuenta";
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo" + ex.Message), Name + " " + ex.StackTrace.ToString(), true, MessageBoxIcon.Warning, "Alerta", true);
            }
        }

        /// <summary>
        /// Lineas de comprobantes (conComprobantes) del periodo elegido (mes o periodo actual o
        /// anterior, o el rango de fechas) con los filtros de cuenta, rut, unidad, item,
        /// clasificacion y origen; muestra cantidad y totales.
        /// </summary>
        private void FiltrarDetCom(object sender, EventArgs e)
        {
            DateTime hoy = DateTime.Now.Date;
            // The default range is the current month: on any day of March, desde is 1 March and
            // hasta is 31 March.
            DateTime desde = new DateTime(hoy.Year, hoy.Month, 1), hasta = desde.AddMonths(1).AddDays(-1);
            // desde is moved back first, then hasta is taken from the new desde: in March this
            // gives 1 February to the last day of February.
            if (chDetComRan.Checked) { desde = dtpDetComIni.Value.Date; hasta = dtpDetComFin.Value.Date; }
            else if (chDetComMesAnt.Checked) { desde = desde.AddMonths(-1); hasta = desde.AddMonths(1).AddDays(-1); }
            else if (chDetComPerAct.Checked) { desde = new DateTime(hoy.Year, 1, 1); hasta = new DateTime(hoy.Year, 12, 31); }
            else if (chDetComPerAnt.Checked) { desde = new DateTime(hoy.Year - 1, 1, 1); hasta = new DateTime(hoy.Year - 1, 12, 31); }

            // The LEFT JOIN keeps lines whose account is missing from the plan of that period,
            // with a null description; each filter is skipped when its parameter is 0 or "".
            string sql = "SELECT c.tipo, c.numero, c.fecha, c.linea, c.cuenta, p.descripcion, c.ctacte, c.glosa_linea, c.debe, c.haber, c.uni_negocio, c.item, c.sistema"
                + " FROM conComprobantes c LEFT JOIN conPlanCuentas p ON p.periodo = c.periodo AND p.cuenta = c.cuenta"
                + " WHERE c.fecha >= @desde AND c.fecha <= @hasta"
                + " AND (@cuenta = '' OR c.cuenta = @cuenta) AND (@rut = 0 OR c.ctacte = @rut)"
                + " AND (@unineg = 0 OR c.uni_negocio = @unineg) AND (@item = 0 OR c.item = @item)"
                + " AND (@clasificacion = 0 OR c.clasificacion = @clasificacion) AND (@origen = '' OR c.sistema = @origen)"
                + " ORDER BY c.fecha, c.tipo, c.numero, c.linea";
            try
            {
                using (var conn = new SqlConnection(MdlVariables.StrCon))
                {
                    conn.Open();
                    var da = new SqlDataAdapter(sql, conn);
                    da.SelectCommand.Parameters.AddWithValue("@desde", desde);
                    // One day less one second is added so entries with a time on the last day
                    // count: hasta 31 March 00:00 becomes 31 March 23:59:59.
                    da.SelectCommand.Parameters.AddWithValue("@hasta", hasta.AddDays(1).AddSeconds(-1));
                    da.SelectCommand.Parameters.AddWithValue("@cuenta", Conversions.ToString(cmbDetComCtaCon.SelectedValue ?? ""));
                    // A RUT value of 0 matches the "@rut = 0" branch and lists every ctacte.
                    da.SelectCommand.Parameters.AddWithValue("@rut", txtDetComRut.Value);
                    da.SelectCommand.Parameters.AddWithValue("@unineg", Conversions.ToInteger(cmbUniNegocioMov.SelectedValue ?? 0));
                    da.SelectCommand.Parameters.AddWithValue("@item", Conversions.ToInteger(cmbItemMov.SelectedValue ?? 0));
                    // No selection gives -1, which Math.Max turns into 0, the TODAS entry.
                    da.SelectCommand.Parameters.AddWithValue("@clasificacion", Math.Max(0, cmbDetComCla.SelectedIndex));
                    da.SelectCommand.Parameters.AddWithValue("@origen", cmbDetComOri.SelectedIndex > 0 ? cmbDetComOri.Text : "");
                    var DT = new DataTable("Tabla");
                    da.Fill(DT);
                    dgvDetCom.DataSource = DT;
                    // Las columnas AllCells de DetComConfigurarColumnas se ajustan al contenido recien cargado.
                    foreach (DataGridViewColumn c in dgvDetCom.Columns)
                        if (c.AutoSizeMode == DataGridViewAutoSizeColumnMode.AllCells) dgvDetCom.AutoResizeColumn(c.Index);
                    // Sum over an empty table returns DBNull, which the next line turns into 0.
                    object debe = DT.Compute("Sum(debe)", ""), haber = DT.Compute("Sum(haber)", "");
                    double d = Information.IsDBNull(debe) ? 0 : Conversions.ToDouble(debe), h = Information.IsDBNull(haber) ? 0 : Conversions.ToDouble(haber);
                    txtDetComTotalDebe.Text = string.Format("{0:n0}", d);
                    // The saldo is debe minus haber, for example debe 1000 and haber 400 give 600;
                    // both totals use n0, with group separators and no decimals.
                    txtDetComTotalSaldo.Text = string.Format("{0:n0}", d - h);
                    lblDetComInfo.Text = " Cantidad Registros: " + DT.Rows.Count;
                }
            }
            catch (Exception ex)
            {
                // Errors are logged and shown; the grid and totals keep the previous result.
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "detalle comprobantes " + ex.Message), Name + " " + ex.StackTrace.ToString(), true, MessageBoxIcon.Warning, "Alerta", true);
            }
        }

        /// <summary>
        /// The date pickers are enabled only for the range option, since only then does
        /// FiltrarDetCom read them; any period change reloads the grid.
        /// </summary>
        private void CambioPeriodo(object sender, EventArgs e)
        {
            dtpDetComIni.Enabled = chDetComRan.Checked;
            dtpDetComFin.Enabled = chDetComRan.Checked;
            FiltrarDetCom(sender, e);
        }

        /// <summary>
        /// Outside range mode the pickers do not affect the query, so a date change reloads the
        /// grid only when the range option is checked.
        /// </summary>
        private void dtpDetCom_ValueChanged(object sender, EventArgs e)
        {
            if (chDetComRan.Checked)
                FiltrarDetCom(sender, e);
        }

        private void cmbDetComCtaCon_SelectedIndexChanged(object sender, EventArgs e)
        {
            FiltrarDetCom(sender, e);
        }

        private void btnDetComBuscarCta_Click(object sender, EventArgs e)
        {
            // The shared return value is cleared first so that closing the help without a choice
            // leaves the combo unchanged.
            MdlVariables.retornoString = "";
            var argTag = new string[5];
            // The help form reads its Tag as a five-element array: element 0 carries the
            // accounting period and element 1 is set to 0.
            argTag[0] = Conversions.ToString(Parametros.Periodo);
            argTag[1] = Conversions.ToString(0);
            MyProject.Forms.ayuPlandeCuenta.Tag = argTag;
            MyProject.Forms.ayuPlandeCuenta.ShowDialog();
            // Disposing the default instance makes the next MyProject.Forms access create a new
            // form.
            MyProject.Forms.ayuPlandeCuenta.Dispose();
            if (Operators.CompareString(MdlVariables.retornoString, "", false) != 0)
                cmbDetComCtaCon.SelectedValue = MdlVariables.retornoString;
        }

        private void btnDetComBuscarRut_MouseClick(object sender, MouseEventArgs e)
        {
            PeldarexAyudantes.AyuClientes ayuda = new PeldarexAyudantes.AyuClientes(MdlVariables.StrCon, unRegistro.nombrefantasia.ToUpper(), PeldarexAyudantes.AyuClientes.enumTipoBusqueda.ambos);
            ayuda.ShowDialog();
            // Only a numeric, non-zero code is taken; setting Value raises ValueChanged, which
            // fills the check-digit box.
            if (Versioned.IsNumeric(ayuda.Codigo) && Conversion.Val(ayuda.Codigo) != 0)
                txtDetComRut.Value = Conversions.ToInteger(ayuda.Codigo);
        }

        private void txtDetComRut_ValueChanged(object sender, EventArgs e)
        {
            // A value of 0 clears the box, so "no RUT filter" shows no digit.
            txtDetComDigVer.Text = txtDetComRut.Value == 0 ? "" : dv(Conversions.ToString(txtDetComRut.Value));
        }

        private void txtDetComRut_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Character 13 is Enter, which runs the filter without leaving the box.
            if (e.KeyChar == 13)
                FiltrarDetCom(sender, e);
        }
        #endregion

        #region Compras y ventas
        /// <summary>Estado que la grilla muestra tras consultar el portal por un documento.</summary>
        private string RegistrarDocumentoNuevo(bool consultado)
        {
            // The grid shows "CONSULTADO" when the query to the portal succeeded and "PENDIENTE"
            // otherwise.
            return consultado ? "CONSULTADO" : "PENDIENTE";
        }

        /// <summary>Deja seleccionada en la grilla la fila del documento consultado.</summary>
        private void verResultado(DataRowView documento)
        {
            // The first row whose rut and numero both match becomes the current cell, which also
            // scrolls it into view; with no match the current row does not change.
            foreach (DataGridViewRow fila in DgvListadoCompraVentas.Rows)
            {
                if (Operators.ConditionalCompareObjectEqual(fila.Cells["rut"].Value, documento["rut"], false)
                    && Operators.ConditionalCompareObjectEqual(fila.Cells["numero"].Value, documento["numero"], false))
                {
                    DgvListadoCompraVentas.CurrentCell = fila.Cells["rut"];
                    break;
                }
            }
        }

        /// <summary>Vuelve a leer la grilla de compras y ventas abierta (tras grabar un documento desde ella).</summary>
        internal void RecargaCompraVentas()
        {
            // The grid is reloaded only while its tab is visible.
            if (SuperTabItemCompraVenta.Visible)
                Filtrar_CompraVentas();
        }

        private void btnImportarComprasBD_Global_Click(object sender, EventArgs e)
        {
            // When validar_coneccion returns false nothing opens.
            if (!MdlVariables.validar_coneccion(Name, sender.ToString()))
                return;
            // Show and Activate on the default instance bring an already open import form to the
            // front instead of opening another.
            MyProject.Forms.FrmImpSIINuevo.Show();
            MyProject.Forms.FrmImpSIINuevo.Activate();
        }
        #endregion

        #region Comprobantes
        private void MarcarTodosToolStripMenuItem_Click(object sender, EventArgs e)
        {
            MarcarComprobantes(true);
        }

        private void DesmarcarTodosToolStripMenuItem_Click(object sender, EventArgs e)
        {
            MarcarComprobantes(false);
        }

        private void MarcarComprobantes(bool marca)
        {
            // Without the selection column there is nothing to mark.
            if (!DgvListaComprobantes.Columns.Contains("check"))
                return;
            foreach (DataGridViewRow fila in DgvListaComprobantes.Rows)
                fila.Cells["check"].Value = marca;
            // RefreshEdit makes a checkbox that is being edited show the new value as well.
            DgvListaComprobantes.RefreshEdit();
        }

        private void ChkCompEliminados_CheckedChanged(object sender, EventArgs e)
        {
            Filtrar_Comprobantes();
        }
        #endregion

        #region Honorarios
        /// <summary>Elimina el documento de honorarios de la fila actual (si su periodo no esta cerrado).</summary>
        private void btnEliminaHonorarios_Click(object sender, EventArgs e)
        {
            if (DgvListadoHonorarios.CurrentRow == null)
            {
                MdlVariables.Alerta_Msgbox("Debe seleccionar un registro", "Alerta");
                return;
            }
            DataGridViewRow fila = DgvListadoHonorarios.CurrentRow;
            // Documents whose entry date falls in a blocked period stop here, before the
            // confirmation.
            if (PeriodoBloqueado(Conversions.ToDate(fila.Cells["fecha_ing"].Value)))
                return;
            // 6 is the Yes answer; any other answer cancels.
            if (MdlVariables.Pregunta_Msgbox("¿Esta Seguro?", "Eliminar") != 6)
                return;
            // These four fields identify the document for Borrar, so all must be set from the same
            // row before the call.
            EncabezadoHon.origen = Conversions.ToInteger(fila.Cells["origen"].Value);
            EncabezadoHon.tipo_documento = Conversions.ToInteger(fila.Cells["tipo"].Value);
            EncabezadoHon.Rut = Conversions.ToInteger(fila.Cells["rut"].Value);
            EncabezadoHon.num_documento = Conversions.ToLong(fila.Cells["numero"].Value);
            // The list is reloaded only when Borrar reports success.
            if (EncabezadoHon.Borrar())
                Filtrar_Honorarios();
        }
        #endregion

        #region Rendiciones: maestros
        private void btnFondos_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(Name, sender.ToString()))
                return;
            // Each click creates a new form, so several copies can be open at once; the other
            // maintenance buttons below do the same.
            new FrmFondos().Show();
        }

        private void btnRendicion_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(Name, sender.ToString()))
                return;
            new FrmRendicion().Show();
        }

        private void btnConceptoRendicio_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(Name, sender.ToString()))
                return;
            new FrmConceptosRendicion().Show();
        }

        private void btnTipoFondo_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(Name, sender.ToString()))
                return;
            new FrmTipoFondos().Show();
        }
        #endregion

        #region Informes y activo fijo
        // Mes, periodo, unidad de negocio y acumulado los pide FrmInformeResultadoAnual (Tag 1: balance clasificado).
        private void BtnBalanceClasificado_Click(object sender, EventArgs e)
        {
            // A new instance with Tag 1 opens the balance mode and is separate from the default
            // instance used by BtnEstadoResultado.
            new FrmInformeResultadoAnual { Tag = 1 }.Show();
        }

        private void BtnEstadoResultado_Click(object sender, EventArgs e)
        {
            // The default instance has no Tag set, and Activate brings it to the front when it is
            // already open.
            MyProject.Forms.FrmInformeResultadoAnual.Show();
            MyProject.Forms.FrmInformeResultadoAnual.Activate();
        }

        private void BtnSuperEduc_Click(object sender, EventArgs e)
        {
            MyProject.Forms.FrmAfiInformeMINEDUC.Show();
            MyProject.Forms.FrmAfiInformeMINEDUC.Activate();
        }

        private void BtnImportBien_Click(object sender, EventArgs e)
        {
            MyProject.Forms.FrmAfiIngresoActivo.Show();
            MyProject.Forms.FrmAfiIngresoActivo.Activate();
        }

        /// <summary>Da de baja los bienes marcados en la grilla, con el motivo elegido.</summary>
        private void BtnBajaMasiva_Click(object sender, EventArgs e)
        {
            int marcados = 0;
            foreach (DataGridViewRow fila in DgvBienes.Rows)
                if (DgvBienes.Columns.Contains("Seleccionar") && Conversions.ToBoolean(fila.Cells["Seleccionar"].Value ?? false))
                    marcados++;
            if (marcados == 0)
            {
                MdlVariables.Alerta_Msgbox("Debe seleccionar un Activo", "Alerta");
                return;
            }
            // 6 is the Yes answer; any other answer leaves every asset unchanged.
            if (MdlVariables.Pregunta_Msgbox("¿Esta Seguro?", "Dar de Baja") != 6)
                return;
            foreach (DataGridViewRow fila in DgvBienes.Rows)
            {
                if (!Conversions.ToBoolean(fila.Cells["Seleccionar"].Value ?? false))
                    continue;
                var bien = new ClsAfiBienes();
                bien.Id = Conversions.ToInteger(fila.Cells["id"].Value);
                // A row whose asset cannot be read is skipped and the loop goes on with the rest.
                if (!bien.Leer())
                    continue;
                // The asset's current location is passed as both origin and destination, and the
                // selected motive index is passed as the reason.
                GrabarMovimientoBienBaja(bien.Id, bien.Ubicacion, 0, bien.Ubicacion, 0, DateTime.Now, 1, bien.Responsable, "Baja masiva", 0, CmbMotivo.SelectedIndex);
            }
            // The list is reloaded once, after every checked row has been handled.
            FiltrarActivoBienes();
        }

        private void Office2007StartButton1_Click(object sender, EventArgs e)
        {
            // Los seis contenedores del menu del boton (GalleryContainer2) no traen opciones: el menu no se abre y el
            // clic no hace nada.
        }
        #endregion
    }
}
