/*
 * Handles the main accounting form's ribbon buttons, watches the database connection in the
 * background, computes RUT check digits and builds every printed report. Several buttons first
 * call MdlVariables.validar_coneccion with this form's Name and the sender's string form, and stop
 * if it returns false; the rest open directly. Most buttons then show a form from
 * My.MyProject.Forms and bring it forward, while report buttons call Informe with a numeric report
 * id. Informe picks a precompiled Stimulsoft report file, points its first database at the current
 * company, fills its variables from Parametros, the calling form or a datos array, then renders it
 * in a new FrmVisorStimulsoft. BackgroundWorkerSensor_DoWork polls the connection and sends
 * numeric codes to BackgroundWorkerSensor_ProgressChanged, which uses the OK and NO fields to show
 * a balloon only when the state changes.
 */
using Microsoft.VisualBasic;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public partial class FrmMenuPrincipal : DevComponents.DotNetBar.Office2007RibbonForm
    {
        /// <summary>
        /// Runs only the connection gate; no form is opened after it passes.
        /// </summary>
        private void ButtonItem71_Click(object sender, EventArgs e)
        {
            // validar_coneccion receives this form's Name and the sender's string form; a false
            // result ends the handler before anything else runs.
            if (!MdlVariables.validar_coneccion(Name, sender.ToString()))
                return;
        }

        private void ButtonItem75_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(Name, sender.ToString()))
                return;
            // Show makes the shared default instance visible, reusing it if it is already open.
            // Activate brings it to the front. Setting WindowState to Normal restores it if the
            // user had minimised it, so a second click never leaves it hidden.
            My.MyProject.Forms.FrmMonedas.Show();
            My.MyProject.Forms.FrmMonedas.Activate();
            My.MyProject.Forms.FrmMonedas.WindowState = FormWindowState.Normal;
        }

        private void ButtonItem18_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(Name, sender.ToString()))
                return;
        }

        private void BackgroundWorker_DoWork(object sender, DoWorkEventArgs e)
        {
            // The delay blocks only the worker thread, so the form stays responsive; this delay is
            // all the work the handler does.
            System.Threading.Thread.Sleep(2000);
            try
            {
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }

        private void BackgroundWorkerSensor_DoWork(object sender, DoWorkEventArgs e)
        {
            // Both flags start false so the first status report after startup shows no balloon.
            // Trace: connected first gives code 1 with OK false, so there is no "restored"
            // balloon; disconnected first gives code 2 with NO false, so there is no "lost"
            // balloon.
            OK = false;
            NO = false;
            while (true)
            {
                // Cancellation is checked once per pass, so after CancelAsync the loop can still
                // run for up to the three-second sleep plus one ConexionOK call before it ends.
                if (BackgroundWorkerSensor.CancellationPending)
                {
                    break;
                }

                // Polling and reporting happen only once this form's window handle exists.
                if (IsHandleCreated)
                {
                    System.Threading.Thread.Sleep(3000);
                    // The progress values are status codes, not percentages: 1 means ConexionOK
                    // returned true, 2 that it returned false, and 3 asks for the closing balloon.
                    // ReportProgress needs WorkerReportsProgress enabled on the worker, or it
                    // throws InvalidOperationException.
                    if (MdlVariables.ConexionOK(true))
                        BackgroundWorkerSensor.ReportProgress(1);
                    else
                    {
                        BackgroundWorkerSensor.ReportProgress(2);
                    }

                    // BalloonCierre.Tag serves as a once-only latch. The first pass that sees
                    // terminarapp set finds Tag empty, stores 1 and sends code 3. Later passes
                    // find Tag filled and send nothing more, so the closing balloon appears once.
                    if (MdlVariables.terminarapp)
                        if (Information.IsNothing(My.MyProject.Forms.BalloonCierre.Tag))
                        {
                            My.MyProject.Forms.BalloonCierre.Tag = 1;
                            BackgroundWorkerSensor.ReportProgress(3);
                        }
                }
            }
        }

        /// <summary>
        /// Runs on the thread that started the worker, which is why it can touch the bd_ON and
        /// bd_OFF indicators that DoWork must not touch directly.
        /// </summary>
        private void BackgroundWorkerSensor_ProgressChanged(object sender, ProgressChangedEventArgs e)

        {
            // The OK and NO fields carry the previous state between reports. OK true means the
            // last report was a loss, so a following code 1 is a recovery. NO true means the last
            // report was a success, so a following code 2 is a new loss.
            switch (e.ProgressPercentage)
            {
                case 1:
                    {
                        bd_ON.Visible = true;
                        bd_OFF.Visible = false;
                        // The recovery balloon and log entry fire only on a loss-to-connected
                        // change. Repeated code 1 reports reset OK to false, so they stay silent.
                        if (OK)
                        {
                            MdlVariables.Mensaje_Balloom(this, ProductName + "-" + ProductVersion, "Conexión Reestablecida " + MdlVariables.mi_Servidor, 5, 1);
                            MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – {0}", "Sensor - Conexion Reestablecida"), null, false, MessageBoxIcon.Asterisk, "Cuadro de Mensaje", true);
                        }

                        // After any successful check the next failure must announce itself (NO
                        // true) and the next success must not (OK false).
                        OK = false;
                        NO = true;
                        break;
                    }

                case 2:
                    {
                        bd_ON.Visible = false;
                        bd_OFF.Visible = true;
                        // Only the first failure after a success shows the balloon. The flags set
                        // below silence repeated code 2 reports until a code 1 arrives.
                        if (NO)
                            MdlVariables.Mensaje_Balloom(this, ProductName + "-" + ProductVersion, "Conexión Perdida " + MdlVariables.mi_Servidor, 5, 3);
                        // Marks the loss so the next code 1 shows "Conexión Reestablecida", and
                        // clears NO so further failures stay quiet.
                        OK = true;
                        NO = false;
                        break;
                    }

                case 3:
                    {
                        // Not gated by OK or NO. It appears once only because DoWork sends code 3
                        // behind the BalloonCierre.Tag latch.
                        MdlVariables.Mensaje_Balloom(this, ProductName + "-" + ProductVersion, "Conexión Perdida " + MdlVariables.mi_Servidor, 10, 4);
                        break;
                    }
            }
        }

        private void BtnOpciones_Click(object sender, EventArgs e)
        {
            // Same connection gate as the other menu buttons, then the shared parameters form is
            // shown, brought forward and restored.
            if (!MdlVariables.validar_coneccion(Name, sender.ToString()))
                return;
            My.MyProject.Forms.FrmParametros.Show();
            My.MyProject.Forms.FrmParametros.Activate();
            My.MyProject.Forms.FrmParametros.WindowState = FormWindowState.Normal;
        }

        private void BtnPerfiles_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(Name, sender.ToString()))
                return;
        }

        private void BtnApertura_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(Name, sender.ToString()))
                return;
        }

        private void BtnBloqueo_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(Name, sender.ToString()))
                return;
        }

        /// <summary>
        /// Expects the RUT body alone: digits, optionally with dots, no hyphen and no check digit,
        /// and not null, since Trim is called on it. Example "12.345.678": the dots are removed to
        /// give "12345678". Pairing its digits from the right with the weights 2,3,4,5,6,7,2,3
        /// gives 16+21+24+25+24+21+4+3 = 138. 138 mod 11 = 6 and 11 - 6 = 5, so the result is "5".
        /// </summary>
        public string dv(string Rut)
        {

            // Esta función calcula el Dígito Verificador del Rut
            // Requiere como parametro el Rut de tipo string
            // Utiliza el algoritmo Modulo 11 
            // Retorna un string con el dígito verificador

            string functionReturnValue = default;

            // Eliminar cualquier puntuación o espacio del Rut ingresado
            Rut = Rut.Trim();
            // Only dots are removed. A hyphen, inner space or appended check digit makes the
            // IsNumeric test fail, so the function returns "".
            Rut = Rut.Replace(".", "");

            // Verificar si la variable Rut es nula
            if (Rut == "0" | Rut == "")
            {
                return "";
            }
            // verificar que el Rut sea numérico
            else if (Information.IsNumeric(Rut))
            {
                // Numeric strings of value zero such as "000" pass IsNumeric, so they are caught
                // here and also return "".
                if (Conversions.ToDouble(Rut) == 0)
                {
                    return "";
                }
            }
            else
            {
                // Non-numeric input gives an empty string rather than an exception, so callers
                // must treat "" as "no digit".
                return "";
            }
            // Asigna a la variable Factor los valores necesarios 
            // a la ponderación del Rut.
            string Factor = "765432" + "765432";
            // Variables
            string strLargo = Conversions.ToString(Rut.Length);
            // The factor string is 12 characters long, so a RUT of up to 12 digits can be
            // weighted. A longer RUT makes the factor index negative and Substring throws.
            // IsNumeric also accepts characters other than digits, such as a sign, and any such
            // single character fails in Conversions.ToInteger below.
            string strFactorLargo = Conversions.ToString(Factor.Length);
            int Suma = 0;
            int i;
            // Each pass i takes the i-th character from the right of the RUT and the i-th from the
            // right of Factor. The weights therefore run 2,3,4,5,6,7 and repeat, starting at the
            // last digit.
            for (i = 1; i <= Conversions.ToInteger(strLargo); i++)
            {
                // Ponderar cada digito del Rut
                string facdigito = Rut.Substring(Conversions.ToInteger(Math.Round(Conversions.ToDouble(strLargo) - i)), 1);
                string Ponderador = Factor.Substring(Conversions.ToInteger(Math.Round(Conversions.ToDouble(strFactorLargo) - i)), 1);
                Suma += Conversions.ToInteger(facdigito) * Conversions.ToInteger(Ponderador);
            }

            // Verificamos que el resto de la division de la sumatoria 
            // anterior con el número 11
            int Digito = 11 - Suma % 11;
            string VerDigito;
            // Suma mod 11 is 0 to 10, so Digito is 1 to 11. A remainder of 0 gives 11, shown as
            // "0". A remainder of 1 gives 10, shown as "K". Any other remainder gives 9 down to 1,
            // shown as that digit.
            switch (Digito)
            {
                case 11:
                    {
                        VerDigito = "0";
                        break;
                    }

                case 10:
                    {
                        VerDigito = "K";
                        break;
                    }

                default:
                    {
                        VerDigito = Conversions.ToString(Digito);
                        break;
                    }
            }

            // The result is always a single character ("0"-"9" or "K") for accepted input, or ""
            // from the early returns.
            functionReturnValue = VerDigito;
            return functionReturnValue;
        }

        private bool ping()
        {
            // Tries two hosts in order and returns true on the first reply, so the second is
            // pinged only when the first fails.
            try
            {
                if (My.MyProject.Computer.Network.Ping("www.vendor-one.example"))
                {
                    return true;
                }

                if (My.MyProject.Computer.Network.Ping("www.vendor-two.example"))
                {
                    return true;
                }

                return false;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
                return false;
            }
        }

        private void BtnGeneOC_Click(object sender, EventArgs e)
        {
            // Connection gate only; nothing follows it.
            if (!MdlVariables.validar_coneccion(Name, sender.ToString()))
                return;
        }

        private void ButtonItem1_Click(object sender, EventArgs e)
        {
        }

        private void ButtonItem2_Click(object sender, EventArgs e)
        {
        }

        private void ButtonItem3_Click(object sender, EventArgs e)
        {
            // Connection gate only; nothing follows it.
            if (!MdlVariables.validar_coneccion(Name, sender.ToString()))
                return;
        }

        private void BtnProveedores_Click(object sender, EventArgs e)
        {
            // Opens without the connection gate and calls only Show, so an already visible
            // instance is not explicitly activated or restored.
            My.MyProject.Forms.FrmProveedores.Show();
        }

        private void SuperTabControl1_SelectedTabChanged(object sender, DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs e)
        {
        }

        private void BtnTiposComprobantes_Click(object sender, EventArgs e)
        {
            // Gated like the other maintenance buttons, then the shared voucher-type form is
            // shown, activated and restored from minimised.
            if (!MdlVariables.validar_coneccion(Name, sender.ToString()))
                return;
            My.MyProject.Forms.FrmTipoComprobante.Show();
            My.MyProject.Forms.FrmTipoComprobante.Activate();
            My.MyProject.Forms.FrmTipoComprobante.WindowState = FormWindowState.Normal;
        }

        private void ButtonItem18_Click_1(object sender, EventArgs e)
        {
            // Ungated: shows and activates the shared FrmPlandeCuentas instance without touching
            // its WindowState.
            My.MyProject.Forms.FrmPlandeCuentas.Show();
            My.MyProject.Forms.FrmPlandeCuentas.Activate();
        }

        private void ButtonItem3_Click_1(object sender, EventArgs e)
        {
            // Opens the shared frmComprobante instance. The right-click menu below creates
            // separate instances instead.
            My.MyProject.Forms.frmComprobante.Show();
            My.MyProject.Forms.frmComprobante.Activate();
        }

        private void ButtonItem28_Click(object sender, EventArgs e)
        {
            // Shows the shared FrmInformeUnidadNegocio instance and brings it forward, without the
            // connection gate.
            My.MyProject.Forms.FrmInformeUnidadNegocio.Show();
            My.MyProject.Forms.FrmInformeUnidadNegocio.Activate();
        }

        private void ButtonItem30_Click(object sender, EventArgs e)
        {
            // Shows the shared FrmInformeItem instance and brings it forward, without the
            // connection gate.
            My.MyProject.Forms.FrmInformeItem.Show();
            My.MyProject.Forms.FrmInformeItem.Activate();
        }

        private void ButtonItem26_Click_1(object sender, EventArgs e)
        {
            // Opens the shared FrmDocumentoscyv instance.
            // AbrirEnNuevaVentanaToolStripMenuItem_Click creates additional copies.
            My.MyProject.Forms.FrmDocumentoscyv.Show();
            My.MyProject.Forms.FrmDocumentoscyv.Activate();
        }

        private void ButtonItem12_Click(object sender, EventArgs e)
        {
            // Same steps as BtnOpciones_Click but without the connection gate.
            My.MyProject.Forms.FrmParametros.Show();
            My.MyProject.Forms.FrmParametros.Activate();
            My.MyProject.Forms.FrmParametros.WindowState = FormWindowState.Normal;
        }

        private void ButtonItem4_Click_1(object sender, EventArgs e)
        {
            // Shows and activates the shared FrmCuentasCorrientes instance, ungated.
            My.MyProject.Forms.FrmCuentasCorrientes.Show();
            My.MyProject.Forms.FrmCuentasCorrientes.Activate();
        }

        /// <summary>
        /// Builds, renders and shows one report chosen by informe (1 to 29). formulario must be the
        /// exact form type that the matching case casts to. datos must hold the positional strings
        /// that cases 10, 13-20 and 26-28 read. Any exception, whether a failed cast, a short datos
        /// array, a bad number or a report error, is caught at the end and shown as an alert, so
        /// the method never throws to its caller.
        /// </summary>
        public void Informe(int informe, Form formulario = null, string[] datos = null)
        {
            // Stays empty for every report except id 10, where it receives the joined datos and is
            // passed to the viewer's id.
            string strdatos = "";
            try
            {
                // Each report runs against the current server and company database, using SQL
                // Server login credentials from MdlVariables and a 40-second connect timeout.
                string strConexion = "Data Source=" + MdlVariables.mi_Servidor + ";Initial Catalog=" + MdlVariables.bdempresa + ";Persist Security Info=True;User ID=" + MdlVariables.usuario + ";Password=" + MdlVariables.pass + ";Connect Timeout=40";
                string strpath = My.MyProject.Application.Info.DirectoryPath;
                // Report files are resolved in an "Informes" folder beside the application
                // executable.
                strpath = System.IO.Path.Combine(strpath, "Informes");
                string strinforme = "";
                string wtitulo = "Informe";
                // Only picks the report file and window title; report variables are filled in the
                // second switch. An id outside 1 to 29 leaves strinforme empty, so the combined
                // path is just the Informes folder and the non-.dll branch below is taken.
                switch (informe)
                {
                    case 1:
                        {
                            // LIBRO DE COMPRAS
                            if (MdlVariables.panama)
                                strinforme = "ConLibro_CompraDec.dll";
                            else
                            {
                                strinforme = "ConLibro_Compra.dll";
                            }

                            wtitulo = "Libro de Compras";
                            break;
                        }

                    case 2:
                        {
                            // LIBRO DE COMPRAS EXTENDIDO
                            strinforme = "ConLibro_CompraExtendido.dll";
                            wtitulo = "Libro de Compras Extendido";
                            break;
                        }

                    case 3:
                        {
                            // LIBRO DE VENTAS
                            strinforme = "ConLibro_Venta.dll";
                            wtitulo = "Libro de Ventas";
                            break;
                        }

                    case 4:
                        {
                            // LIBRO DE VENTAS EXTENDIDO
                            strinforme = "ConLibro_VentaExtendido.dll";
                            wtitulo = "Libro de Ventas Extendido";
                            break;
                        }

                    case 5:
                        {
                            strinforme = "ConAnalisisCtaCte.dll";
                            wtitulo = "Análisis de Cuentas Corrientes";
                            break;
                        }

                    case 6:
                        {
                            strinforme = "ConLibroHonorarios.dll";
                            wtitulo = "Libro de Honorarios";
                            break;
                        }

                    case 7:
                        {
                            strinforme = "conIfrsEstadoSituacionFinanciera.dll";
                            wtitulo = "Estado Situacion Financiera";
                            break;
                        }

                    case 8:
                        {
                            strinforme = "PreInformeAnual.dll";
                            wtitulo = "Presupuesto Anual";
                            break;
                        }

                    case 9:
                        {
                            strinforme = "PreInformeComparativo.dll";
                            wtitulo = "Presupuesto Comparativo";
                            break;
                        }

                    case 10:
                        {
                            strinforme = "IfrsDetalleCuentas.dll";
                            wtitulo = "Detalle IFRS";
                            break;
                        }

                    case 11:
                        {
                            strinforme = "PreInformeGraficoComparativo.dll";
                            wtitulo = "Grafico Comparativo";
                            break;
                        }

                    case 12:
                        {
                            strinforme = "ComprobantesDisponibles.dll";
                            wtitulo = "Folios Disponibles";
                            break;
                        }

                    case 13:
                        {
                            // Ids 13, 14, 17 and 18 use the "Dec" files and ids 15, 16, 19 and 20
                            // the plain ones with the same titles, so the caller decides which
                            // variant runs by the id it passes.
                            strinforme = "EstadodeResultadosDetalladoDec.dll";
                            wtitulo = "Estado Resultado Detallado";
                            break;
                        }

                    case 14:
                        {
                            strinforme = "EstadodeResultadosResumidoDec.dll";
                            wtitulo = "Estado Resultado Resumido";
                            break;
                        }

                    case 15:
                        {
                            strinforme = "EstadodeResultadosDetallado.dll";
                            wtitulo = "Estado Resultado Detallado";
                            break;
                        }

                    case 16:
                        {
                            strinforme = "EstadodeResultadosResumido.dll";
                            wtitulo = "Estado Resultado Resumido";
                            break;
                        }

                    case 17:
                        {
                            strinforme = "BalanceClasificadoDetalladoDec.dll";
                            wtitulo = "Balance Clasificado Detallado";
                            break;
                        }

                    case 18:
                        {
                            strinforme = "BalanceClasificadoResumidoDec.dll";
                            wtitulo = "Balance Clasificado Resumido";
                            break;
                        }

                    case 19:
                        {
                            strinforme = "BalanceClasificadoDetallado.dll";
                            wtitulo = "Balance Clasificado Detallado";
                            break;
                        }

                    case 20:
                        {
                            strinforme = "BalanceClasificadoResumido.dll";
                            wtitulo = "Balance Clasificado Resumido";
                            break;
                        }

                    case 21:
                        {
                            strinforme = "conTestDatos.dll";
                            wtitulo = "Test de Datos";
                            break;
                        }

                    case 22:
                        {
                            strinforme = "ConBalanceGeneral.dll";
                            wtitulo = "Balance General";
                            break;
                        }

                    case 23:
                        {
                            strinforme = "LibroDeCaja.dll";
                            wtitulo = "Libro de Caja";
                            break;
                        }

                    case 24:
                        {
                            strinforme = "ConAnalisisDocumentosPorVencimiento.dll";
                            wtitulo = "Análisis de Documentos por Vencimiento";
                            break;
                        }

                    case 25:
                        {
                            strinforme = "ConFlujoVencimientos.dll";
                            wtitulo = "Flujo de Vencimientos de Documentos";
                            break;
                        }

                    case 26:
                        {
                            strinforme = "ConAnalisisUnidadNegocioDec.dll";
                            wtitulo = "Análisis por Unidad de Negocio";
                            break;
                        }

                    case 27:
                        {
                            strinforme = "AnalisisItemGasto.dll";
                            wtitulo = "Análisis de Item de Gasto";
                            break;
                        }

                    case 28:
                        {
                            strinforme = "AnalisisUnidadItem.dll";
                            wtitulo = "Análisis por U. de Negocio/Item";
                            break;
                        }

                    case 29:
                        {
                            strinforme = "CertificadoHonorarios1879.dll";
                            wtitulo = "Certificado de Honorarios N° 1879";
                            break;
                        }
                }

                var wreport = new Stimulsoft.Report.StiReport();
                strinforme = System.IO.Path.Combine(strpath, strinforme);
                // Every mapped file name ends in ".dll", so a valid id always loads a precompiled
                // report from its assembly. Load followed by Compile is reached only for a path
                // without ".dll".
                if (strinforme.Contains(".dll"))
                    wreport = Stimulsoft.Report.StiReport.GetReportFromAssembly(strinforme, true);
                else
                {
                    wreport.Load(strinforme);
                    wreport.Compile();
                }

                var x = new Stimulsoft.Report.Dictionary.StiSqlDatabase();
                // The new StiSqlDatabase is replaced at once by the report's first database. The
                // report must therefore contain at least one database, and the first must be a
                // StiSqlDatabase, or the index or the cast throws. Overwriting its connection
                // string makes the report ignore the connection saved in the file.
                x = (Stimulsoft.Report.Dictionary.StiSqlDatabase)wreport.Dictionary.Databases[0];
                x.ConnectionString = strConexion;
                // Every report receives the company RUT, whichever id is chosen.
                wreport["RutEmpresa"] = MdlVariables.rutempresa;
                // Ids 13-20 take month and period from datos instead, so they skip these dates.
                // All others get the first and last day of Parametros.Mes in Parametros.Periodo.
                // For month 4, the 1st plus one month gives the 1st of month 5, and one day back
                // gives the 30th of month 4. Ids 5, 22 and 24 later overwrite FECINI and FECFIN,
                // and id 25 overwrites FECINI, with form values. FECINIVAR and FECFINVAR keep the
                // month range.
                if (!(informe == 13 | informe == 14 | informe == 15 | informe == 16 | informe == 17 | informe == 18 | informe == 19 | informe == 20))
                {
                    DateTime wfecini = DateAndTime.DateSerial(Parametros.Periodo, Parametros.Mes, 1);
                    DateTime wfecfin = wfecini.AddMonths(1).AddDays(-1.0d);
                    wreport["FECINI"] = wfecini;
                    wreport["FECFIN"] = wfecfin;
                    wreport["FECINIVAR"] = wfecini;
                    wreport["FECFINVAR"] = wfecfin;
                }

                var wpanama = new ClsPanama(MdlVariables.StrCon);
                // The Panama company data is read for every report, even when the panama flag is
                // off and the Chilean defaults are used.
                wpanama.Leer();
                switch (informe)
                {
                    case 1:
                    case 2:
                    case 3:
                    case 4:
                        {
                            // libros IVA Panama/Chile
                            wreport["periodo"] = Parametros.Periodo;
                            wreport["mes"] = Parametros.Mes;
                            // The identifier label and tax name come from ClsPanama only in Panama
                            // mode. Otherwise they are the fixed "Rut" and "IVA".
                            if (MdlVariables.panama)
                            {
                                wreport["identificadorEmp"] = wpanama.IdentificadorUnicoEmp;
                                wreport["nombreImpuesto"] = wpanama.NombreImpuesto;
                            }
                            else
                            {
                                wreport["identificadorEmp"] = "Rut";
                                wreport["nombreImpuesto"] = "IVA";
                            }

                            break;
                        }

                    case 6:
                        {
                            if (MdlVariables.panama)
                                wreport["identificadorEmp"] = wpanama.IdentificadorUnicoEmp;
                            else
                            {
                                wreport["identificadorEmp"] = "Rut";
                            }

                            break;
                        }

                    case 7:
                        {
                            // Parametros is re-read here, after FECINI and FECFIN were already
                            // built from the values held before this read.
                            Parametros.Leer();
                            wreport["periodo"] = Parametros.Periodo;
                            wreport["mes"] = Parametros.Mes;
                            wreport["clasificacion"] = 2;
                            if (MdlVariables.panama)
                                wreport["identificadorEmp"] = wpanama.IdentificadorUnicoEmp;
                            else
                            {
                                wreport["identificadorEmp"] = "Rut";
                            }

                            break;
                        }

                    case 8:
                    case 9:
                        {
                            // Clearing RequestFromUser on every variable stops the viewer from
                            // prompting for values that this method fills in from
                            // FrmInformePresupuesto.
                            foreach (Stimulsoft.Report.Dictionary.StiVariable variable in wreport.Dictionary.Variables)
                                variable.RequestFromUser = false;

                            // Conversions.ToInteger turns a null SelectedValue into 0, so no
                            // selected business unit and a unit of 0 both hide GroupHeaderBand2.
                            if (Conversions.ToInteger(((FrmInformePresupuesto)formulario).CmbCodUniNeg.SelectedValue) == 0)
                                wreport.GetComponents()["GroupHeaderBand2"].Enabled = false;
                            wreport["periodo"] = Convert.ToInt32(((FrmInformePresupuesto)formulario).TxtPeriodo.Value);
                            // SelectedIndex is zero-based, so the first month in the combo (index
                            // 0) becomes month 1. Both "Mes" and "mes" are set so either spelling
                            // used by the report receives it.
                            wreport["Mes"] = ((FrmInformePresupuesto)formulario).CmbMes.SelectedIndex + 1;
                            wreport["mes"] = ((FrmInformePresupuesto)formulario).CmbMes.SelectedIndex + 1;
                            wreport["@item"] = Conversions.ToInteger(((FrmInformePresupuesto)formulario).CmbItem.SelectedValue);
                            wreport["@unineg"] = Conversions.ToInteger(((FrmInformePresupuesto)formulario).CmbCodUniNeg.SelectedValue);
                            // Grupo and GrupoI both take txtNumero, and GrupoF takes txtNumero2.
                            // Empty or non-numeric text in either box throws in
                            // Conversions.ToInteger and ends in the alert.
                            wreport["Grupo"] = Conversions.ToInteger(((FrmInformePresupuesto)formulario).txtNumero.Text);
                            wreport["GrupoF"] = Conversions.ToInteger(((FrmInformePresupuesto)formulario).txtNumero2.Text);
                            wreport["GrupoI"] = Conversions.ToInteger(((FrmInformePresupuesto)formulario).txtNumero.Text);
                            wreport["GrupoF"] = Conversions.ToInteger(((FrmInformePresupuesto)formulario).txtNumero2.Text);
                            wreport["nombgrupoini"] = ((FrmInformePresupuesto)formulario).txtdescripcion.Text;
                            wreport["nombgrupofin"] = ((FrmInformePresupuesto)formulario).txtdescripcion2.Text;
                            wreport["nomunineg"] = ((FrmInformePresupuesto)formulario).CmbCodUniNeg.Text;
                            break;
                        }

                    case 10:
                        {
                            var fm = new ClsFormula();
                            // datos must have at least five entries, in the order periodo, mes,
                            // tipo, codigo, cla. Passing tipo through Int16 and back to a string
                            // normalises it, so " 03" becomes "3" before ClsFormula.Leer looks it
                            // up. Values beyond the Int16 range throw.
                            fm.tipodatos = Conversions.ToString((int)Convert.ToInt16(datos[2].Trim()));
                            fm.codigo = Convert.ToInt16(datos[3].Trim());
                            fm.Leer();
                            wtitulo = "Detalle IFRS - " + fm.Descripcion;
                            wtitulo = wtitulo + " Periodo:" + Conversions.ToString(Convert.ToInt16(datos[0].Trim()));
                            // MonthName uses the current culture, and the name is upper-cased.
                            // With datos[1] = "3" the title ends in " Mes:" followed by the
                            // upper-cased name of month 3.
                            wtitulo = wtitulo + " Mes:" + DateAndTime.MonthName(Convert.ToInt16(datos[1].Trim()), false).ToUpper();
                            wreport["periodo"] = Convert.ToInt16(datos[0].Trim());
                            wreport["mes"] = Convert.ToInt16(datos[1].Trim());
                            wreport["tipo"] = Convert.ToInt16(datos[2].Trim());
                            wreport["codigo"] = Convert.ToInt16(datos[3].Trim());
                            wreport["cla"] = Convert.ToInt16(datos[4].Trim());
                            // datos de 5 parametros
                            // periodo, mes, tipo, codigo, cla
                            strdatos = Strings.Join(datos, "@");
                            break;
                        }

                    case 13:
                    case 14:
                    case 15:
                    case 16:
                        {
                            // For ids 13-20 datos is ordered mes, periodo, unegocio, acumulado, so
                            // month comes first here, unlike id 10 where periodo comes first.
                            wreport["mes"] = Convert.ToInt16(datos[0].Trim());
                            wreport["periodo"] = Convert.ToInt16(datos[1].Trim());
                            wreport["unegocio"] = Convert.ToInt16(datos[2].Trim());
                            wreport["acumulado"] = Convert.ToInt16(datos[3].Trim());
                            if (MdlVariables.panama)
                                wreport["identificadorEmp"] = wpanama.IdentificadorUnicoEmp;
                            else
                            {
                                wreport["identificadorEmp"] = "Rut";
                            }

                            break;
                        }

                    case 17:
                    case 18:
                    case 19:
                    case 20:
                        {
                            wreport["mes"] = Convert.ToInt16(datos[0].Trim());
                            wreport["periodo"] = Convert.ToInt16(datos[1].Trim());
                            wreport["unegocio"] = Convert.ToInt16(datos[2].Trim());
                            wreport["acumulado"] = Convert.ToInt16(datos[3].Trim());
                            if (MdlVariables.panama)
                                wreport["identificadorEmp"] = wpanama.IdentificadorUnicoEmp;
                            else
                            {
                                wreport["identificadorEmp"] = "Rut";
                            }

                            break;
                        }

                    case 21:
                        {
                            wreport["RutEmpresa"] = MdlVariables.rutempresa;
                            // The period comes from the FrmParametros passed in, but the page
                            // flags are read from the shared default FrmParametros instance. The
                            // two agree only when the caller passes that default instance.
                            wreport["Periodo"] = Conversions.ToInteger(((FrmParametros)formulario).CmbPeriodoTest.SelectedValue);
                            // Each page whose flag is false is disabled, so the rendered test
                            // report contains only the checks the user selected.
                            if (My.MyProject.Forms.FrmParametros.datosDescuadre == false)
                                wreport.Pages["Descuadre"].Enabled = false;
                            if (My.MyProject.Forms.FrmParametros.datosCuenta == false)
                                wreport.Pages["Cuenta"].Enabled = false;
                            if (My.MyProject.Forms.FrmParametros.datosCtaCte == false)
                                wreport.Pages["Ctacte"].Enabled = false;
                            if (My.MyProject.Forms.FrmParametros.datosMarcas == false)
                                wreport.Pages["Marcas"].Enabled = false;
                            if (My.MyProject.Forms.FrmParametros.datosItem == false)
                                wreport.Pages["Item"].Enabled = false;
                            if (My.MyProject.Forms.FrmParametros.datosUnineg == false)
                                wreport.Pages["Unineg"].Enabled = false;
                            break;
                        }

                    case 22:
                        {
                            wreport["FECINI"] = ((FrmBalanceGeneral)formulario).DtpDesde.Value.Date;
                            wreport["FECFIN"] = ((FrmBalanceGeneral)formulario).DtpHasta.Value.Date;
                            wreport["UnidadIni"] = Conversions.ToInteger(((FrmBalanceGeneral)formulario).CmbUnidadIni.SelectedValue);
                            wreport["UnidadFin"] = Conversions.ToInteger(((FrmBalanceGeneral)formulario).CmbUnidadFin.SelectedValue);
                            wreport["Sucursales"] = Conversions.ToInteger(((FrmBalanceGeneral)formulario).CmbSucursal.SelectedValue);
                            break;
                        }

                    case 23:
                        {
                            // This case uses the lower-case fecini and fecfin variable names,
                            // alongside the FECINI and FECFIN set above from the month.
                            wreport["fecini"] = ((frmLibroCaja)formulario).DtpDesde.Value.Date;
                            wreport["fecfin"] = ((frmLibroCaja)formulario).DtpHasta.Value.Date;
                            wreport["proveedor"] = ((frmLibroCaja)formulario).TxtRut.Value;
                            wreport["Condicion"] = ((frmLibroCaja)formulario).CmbLibro.SelectedIndex;
                            // Check boxes are passed as 1 or 0 rather than as booleans.
                            wreport["membrete"] = ((frmLibroCaja)formulario).ChkMembrete.Checked ? 1 : 0;
                            wreport["folio"] = ((frmLibroCaja)formulario).ChkFolio.Checked ? 1 : 0;
                            wreport["desde"] = Convert.ToDecimal(((frmLibroCaja)formulario).TxtFolioDesde.Value);
                            wreport["identificadorEmp"] = MdlVariables.panama ? wpanama.IdentificadorUnicoEmp : "Rut";
                            break;
                        }

                    case 5:
                        {
                            wreport["FECINI"] = ((FrmInformeCtaCtes)formulario).DtpFecIni.Value.Date;
                            wreport["FECFIN"] = ((FrmInformeCtaCtes)formulario).DtpFecFin.Value.Date;
                            wreport["CTAINI"] = ((FrmInformeCtaCtes)formulario).TxtCtaIni.Text.Trim();
                            wreport["CTAFIN"] = ((FrmInformeCtaCtes)formulario).TxtCtaFin.Text.Trim();
                            wreport["RUTINI"] = ((FrmInformeCtaCtes)formulario).TxtRutIni.Text.Trim();
                            wreport["RUTFIN"] = ((FrmInformeCtaCtes)formulario).TxtRutFin.Text.Trim();
                            wreport["UNINEGINI"] = Conversions.ToInteger(((FrmInformeCtaCtes)formulario).CmbUniNeg.SelectedValue);
                            wreport["descunineg"] = ((FrmInformeCtaCtes)formulario).CmbUniNeg.Text;
                            wreport["clasificacion"] = ((FrmInformeCtaCtes)formulario).CmbClasificacion.SelectedIndex;
                            wreport["SoloSaldo"] = ((FrmInformeCtaCtes)formulario).ChkSoloSaldo.Checked;
                            // Resumen is inverted: a checked box sends 0 and an unchecked box
                            // sends 1. SoloSaldo, by contrast, is passed as the raw boolean.
                            wreport["Resumen"] = ((FrmInformeCtaCtes)formulario).ChkResumen.Checked ? 0 : 1;
                            wreport["Condicion"] = ((FrmInformeCtaCtes)formulario).CmbCondicion.SelectedIndex;
                            wreport["titulo"] = ((FrmInformeCtaCtes)formulario).CmbCondicion.Text;
                            wreport["betaCtaCte"] = Parametros.betaCtaCte;
                            wreport["identificadorEmp"] = MdlVariables.panama ? wpanama.IdentificadorUnicoEmp : "Rut";
                            break;
                        }

                    case 24:
                        {
                            wreport["FECINI"] = ((FrmInfDoctosVencto)formulario).DtpFecIni.Value.Date;
                            wreport["FECFIN"] = ((FrmInfDoctosVencto)formulario).DtpFecFin.Value.Date;
                            wreport["CTAINI"] = ((FrmInfDoctosVencto)formulario).TxtCtaIni.Text.Trim();
                            wreport["CTAFIN"] = ((FrmInfDoctosVencto)formulario).TxtCtaFin.Text.Trim();
                            wreport["RUTINI"] = ((FrmInfDoctosVencto)formulario).TxtRutIni.Text.Trim();
                            wreport["RUTFIN"] = ((FrmInfDoctosVencto)formulario).TxtRutFin.Text.Trim();
                            wreport["UNINEGINI"] = Conversions.ToInteger(((FrmInfDoctosVencto)formulario).CmbUniNeg.SelectedValue);
                            wreport["descunineg"] = ((FrmInfDoctosVencto)formulario).CmbUniNeg.Text;
                            wreport["clasificacion"] = ((FrmInfDoctosVencto)formulario).CmbClasificacion.SelectedIndex;
                            // Same parameters as id 5 except that no titulo is set, and the form
                            // must be a FrmInfDoctosVencto.
                            wreport["SoloSaldo"] = ((FrmInfDoctosVencto)formulario).ChkSoloSaldo.Checked;
                            wreport["Resumen"] = ((FrmInfDoctosVencto)formulario).ChkResumen.Checked ? 0 : 1;
                            wreport["Condicion"] = ((FrmInfDoctosVencto)formulario).CmbCondicion.SelectedIndex;
                            wreport["betaCtaCte"] = Parametros.betaCtaCte;
                            wreport["identificadorEmp"] = MdlVariables.panama ? wpanama.IdentificadorUnicoEmp : "Rut";
                            break;
                        }

                    case 25:
                        {
                            wreport["FECINI"] = ((FrmInfFlujoVencto)formulario).DtpFecIni.Value.Date;
                            wreport["CTAINI"] = ((FrmInfFlujoVencto)formulario).TxtCtaIni.Text.Trim();
                            wreport["CTAFIN"] = ((FrmInfFlujoVencto)formulario).TxtCtaFin.Text.Trim();
                            wreport["RUTINI"] = ((FrmInfFlujoVencto)formulario).TxtRutIni.Text.Trim();
                            wreport["RUTFIN"] = ((FrmInfFlujoVencto)formulario).TxtRutFin.Text.Trim();
                            // The condition index is shifted by two, so the first combo entry
                            // (index 0) is sent as 2. Only FECINI is replaced from the form;
                            // FECFIN keeps the month's last day.
                            wreport["Condicion"] = ((FrmInfFlujoVencto)formulario).CmbCondicion.SelectedIndex + 2;
                            wreport["T1"] = ((FrmInfFlujoVencto)formulario).TxtT1.Value;
                            wreport["T2"] = ((FrmInfFlujoVencto)formulario).TxtT2.Value;
                            wreport["T3"] = ((FrmInfFlujoVencto)formulario).TxtT3.Value;
                            wreport["T4"] = ((FrmInfFlujoVencto)formulario).TxtT4.Value;
                            wreport["T5"] = ((FrmInfFlujoVencto)formulario).TxtT5.Value;
                            break;
                        }

                    case 26:
                    case 27:
                    case 28:
                        {
                            // datos: fechas, cuentas, unidades, items, Condicion y SoloSaldo del formulario del analisis
                            wreport["FECINI"] = Convert.ToDateTime(datos[0]);
                            wreport["FECFIN"] = Convert.ToDateTime(datos[1]);
                            wreport["CTAINI"] = datos[2];
                            wreport["CTAFIN"] = datos[3];
                            if (informe != 27)
                            {
                                wreport["UNIDADINI"] = Conversions.ToInteger(datos[4]);
                                wreport["UNIDADFIN"] = Conversions.ToInteger(datos[5]);
                            }

                            if (informe != 26)
                            {
                                wreport["ITEMINI"] = Conversions.ToInteger(datos[6]);
                                wreport["ITEMFIN"] = Conversions.ToInteger(datos[7]);
                            }

                            wreport["Condicion"] = Conversions.ToInteger(datos[8]);
                            wreport["SoloSaldo"] = Conversions.ToBoolean(datos[9]);
                            break;
                        }

                    case 29:
                        {
                            // Only the period is passed; RutEmpresa and the month dates were
                            // already set above.
                            wreport["periodo"] = ((FrmCertificado1879)formulario).TxtPeriodo.Value;
                            break;
                        }
                }

                // Render runs before the viewer opens, so the viewer shows the finished pages and
                // any data or render error lands in the catch below.
                wreport.ReportName = wtitulo;
                wreport.Render();
                wreport.PreviewMode = Stimulsoft.Report.StiPreviewMode.StandardAndDotMatrix;
                var fv = new FrmVisorStimulsoft();
                fv.id = strdatos;
                // The viewer is set up for preview only: the editor and the Open button are
                // hidden, zoom starts at 91%, and the window title matches the report name.
                fv.StiViewerControl1.Localize();
                fv.Text = wtitulo;
                fv.StiViewerControl1.ShowEditor = false;
                fv.StiViewerControl1.IsEditorActivated = false;
                fv.StiViewerControl1.ShowOpen = false;
                fv.StiViewerControl1.Zoom = 0.91d;
                fv.StiViewerControl1.Report = wreport;
                // Show is modeless, so each call opens another viewer window and Informe returns
                // at once.
                fv.Show();
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                var ex2 = ex;
                // Matches this one exception text exactly and shows "Sin datos para mostrar" in
                // its place. Any other message text, including a slight variation, is shown
                // unchanged through the generic alert.
                if ((ex2.Message ?? "") == "El valor de '200' no es válido para 'Value'. 'Value' debería estar entre 'minimum' y 'maximum'.\r\nNombre del parámetro: Value")
                    MdlVariables.Alerta_Msgbox("Sin datos para mostrar", "Alerta");
                else
                {
                    MdlVariables.Alerta_Msgbox(ex2.Message, "Alerta");
                }

                ProjectData.ClearProjectError();
            }
        }

        private void ButtonItem36_Click(object sender, EventArgs e)
        {
            // Ids 1-4 read only Parametros and the Panama data, so these buttons pass neither a
            // form nor datos.
            Informe(2);
        }

        private void ButtonItem31_Click_1(object sender, EventArgs e)
        {
            Informe(3);
        }

        private void ButtonItem71_Click_1(object sender, EventArgs e)
        {
            // Shows and activates the shared FrmFormaPago instance, ungated.
            My.MyProject.Forms.FrmFormaPago.Show();
            My.MyProject.Forms.FrmFormaPago.Activate();
        }

        private void ButtonItem37_Click(object sender, EventArgs e)
        {
            // Ungated path to the same shared FrmMonedas instance that ButtonItem75_Click opens
            // after the connection gate.
            My.MyProject.Forms.FrmMonedas.Show();
            My.MyProject.Forms.FrmMonedas.Activate();
        }

        private void ButtonItem38_Click(object sender, EventArgs e)
        {
            // Ungated path to the shared FrmTipoComprobante instance; it does not restore the form
            // if minimised.
            My.MyProject.Forms.FrmTipoComprobante.Show();
            My.MyProject.Forms.FrmTipoComprobante.Activate();
        }

        private void ButtonItem6_Click(object sender, EventArgs e)
        {
            // Shows and activates the shared FrmItem instance, ungated.
            My.MyProject.Forms.FrmItem.Show();
            My.MyProject.Forms.FrmItem.Activate();
        }

        private void ButtonItem11_Click(object sender, EventArgs e)
        {
            // Looks for an open form with the same Name as the default FrmAnalisis instance.
            // Reading that Name creates the default instance if needed, and it is used only for
            // the comparison. A match is activated instead of opening a duplicate.
            foreach (Form item in My.MyProject.Application.OpenForms)
            {
                if ((item.Name ?? "") == (My.MyProject.Forms.FrmAnalisis.Name ?? ""))
                {
                    item.Activate();
                    return;
                }
            }

            // Without a match, a separate FrmAnalisis instance is created and shown rather than
            // the default one.
            FrmAnalisis frmparam = new FrmAnalisis();
            frmparam.Show();
        }

        private void ButtonItem5_Click_1(object sender, EventArgs e)
        {
            // Shows and activates the shared FrmUnidadNegocio instance, ungated.
            My.MyProject.Forms.FrmUnidadNegocio.Show();
            My.MyProject.Forms.FrmUnidadNegocio.Activate();
        }

        private void ButtonItem1_Click_1(object sender, EventArgs e)
        {
            Informe(1);
        }

        private void ButtonItem27_Click(object sender, EventArgs e)
        {
            Informe(4);
        }

        private void AbrirEnNuevaVentanaToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // The Tag set by the right-click handlers selects the window: 1 opens a new
            // frmComprobante and 2 a new FrmDocumentoscyv. Each click creates another independent
            // instance. A null Tag or any other value does nothing.
            switch (ContextMenuStrip1.Tag)
            {
                case 1:
                    {
                        var frm = new frmComprobante();
                        frm.Show();
                        frm.Activate();
                        break;
                    }

                case 2:
                    {
                        var frm = new FrmDocumentoscyv();
                        frm.Show();
                        frm.Activate();
                        break;
                    }
            }
        }

        private void ButtonItem3_MouseDown(object sender, MouseEventArgs e)
        {
            // Only the right button opens the menu. The Tag is set before Show so the menu item
            // knows which form to create.
            if (e.Button == MouseButtons.Right)
            {
                ContextMenuStrip1.Tag = 1;
                // The event's X and Y are used as a point in RibbonBar5's coordinates.
                ContextMenuStrip1.Show(RibbonBar5, new Point(e.X, e.Y));
            }
        }

        private void ButtonItem26_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                // Same as ButtonItem3_MouseDown, but Tag 2 makes the menu open document windows.
                ContextMenuStrip1.Tag = 2;
                ContextMenuStrip1.Show(RibbonBar5, new Point(e.X, e.Y));
            }
        }

        private void ButtonItem2_Click_1(object sender, EventArgs e)
        {
            // Shows and activates the shared FrmInformeCtaCtes instance, whose fields Informe
            // reads for id 5.
            My.MyProject.Forms.FrmInformeCtaCtes.Show();
            My.MyProject.Forms.FrmInformeCtaCtes.Activate();
        }

        private void ButtonItem29_Click_1(object sender, EventArgs e)
        {
            // Shows and activates the shared FrmBalanceGeneral instance, whose fields Informe
            // reads for id 22.
            My.MyProject.Forms.FrmBalanceGeneral.Show();
            My.MyProject.Forms.FrmBalanceGeneral.Activate();
        }

        private void ButtondItem10_Click_1(object sender, EventArgs e)
        {
            // Shows and activates the shared FrmLibroMayor instance, ungated.
            My.MyProject.Forms.FrmLibroMayor.Show();
            My.MyProject.Forms.FrmLibroMayor.Activate();
        }

        private void ButtonItem9_Click_1(object sender, EventArgs e)
        {
            // Shows and activates the shared FrmLibroDiario instance, ungated.
            My.MyProject.Forms.FrmLibroDiario.Show();
            My.MyProject.Forms.FrmLibroDiario.Activate();
        }
    }
}
