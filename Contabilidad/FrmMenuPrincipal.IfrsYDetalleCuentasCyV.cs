/*
 * Opens report and maintenance windows from the main menu, runs a named-pipe listener on a
 * background worker, and drives two detail tabs. The listener reads one line per client, stores it
 * in the shared fields msg, pipeok and resppipe, and raises a progress code. It then polls pipeok
 * until ProgressChanged sets it on the UI thread, or until 10 seconds pass, and writes a one-line
 * reply. Each detail tab, when opened, loads its combos, sets defaults and runs its filter once
 * before attaching change handlers, so setting the defaults does not trigger extra queries.
 * Closing the tab detaches those handlers.
 */
using DevComponents.DotNetBar;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmMenuPrincipal : Office2007RibbonForm
    {
        /// <summary>
        /// Looks for an open FrmInformePresupuesto whose Tag equals 1 and brings it to the front,
        /// creating and tagging a new one only when none is found. The Tag separates this instance
        /// from other windows of the same form, since all of them share the Name of the default
        /// instance.
        /// </summary>
        private void BtnInformeAnalisisComparativo_Click(object sender, EventArgs e)
        {
            FrmInformePresupuesto frmInformePresupuesto;
            IEnumerator enumerator = default;

            try
            {
                enumerator = Application.OpenForms.GetEnumerator();
                while (enumerator.MoveNext())
                {
                    Form informe = (Form)enumerator.Current;
                    // CompareString with false compares names ordinally and case-sensitively.
                    // ConditionalCompareObjectEqual uses late-bound VB equality on the boxed Tag,
                    // so a Tag holding any numeric type equal to 1 matches.
                    if ((Operators.CompareString(informe.Name, Contabilidad.My.MyProject.Forms.FrmInformePresupuesto.Name, false) == 0) && Operators.ConditionalCompareObjectEqual(informe.Tag, 1, false))
                    {
                        informe.Activate();
                        return;
                    }
                }
            }
            finally
            {
                // Runs even on the early return inside the loop, so the enumerator is released on
                // both paths.
                if (enumerator is IDisposable)
                {
                    (enumerator as IDisposable).Dispose();
                }
            }

            // Shown modeless; the Tag of 1 lets the search above find and reuse this window on the
            // next click.
            frmInformePresupuesto = new FrmInformePresupuesto();
            frmInformePresupuesto.Tag = 1;
            frmInformePresupuesto.Show();
        }

        /// <summary>
        /// Runs on the worker thread. The pipe name carries the company RUT, so each company has
        /// its own channel. If a pipe with that name already exists, the worker returns without
        /// serving, and one listener per name stays active.
        /// </summary>
        private void BackgroundWorker1_DoWork(object sender, DoWorkEventArgs e)
        {
            string pipe = "Contabilidad - " + MdlVariables.rutempresa;
            string[] servers;
            int i;

            try
            {
                // Listing \\.\pipe\ returns every named pipe on the machine as a full path.
                servers = System.IO.Directory.GetFiles(@"\\.\pipe\");
                checked
                {
                    var loopTo = servers.Length - 1;
                    for (i = 0; i <= loopTo; i++)
                    {
                        // The match is a substring test, so any listed pipe whose path contains
                        // the name text stops the worker.
                        if (servers[i].Contains(pipe))
                            return;
                    }
                }
            }
            catch (Exception ex)
            {
                // A listing failure only raises an alert, and the code still goes on to serve the
                // pipe.
                MdlVariables.Alerta_Msgbox("Error al Listar Servidores", "Alerta");
            }

            try
            {
                // Serves one client at a time. Each pass creates a server instance, blocks until a
                // client connects, reads one line, waits for the UI thread, replies, then
                // disconnects and closes the instance before the next pass creates a new one.
                while (true)
                {
                    var pipeServer = new System.IO.Pipes.NamedPipeServerStream(pipe, System.IO.Pipes.PipeDirection.InOut);
                    pipeServer.WaitForConnection();
                    var sr = new System.IO.StreamReader(pipeServer);
                    var sw = new System.IO.StreamWriter(pipeServer);
                    // AutoFlush pushes the reply to the client as soon as WriteLine returns,
                    // before Disconnect.
                    sw.AutoFlush = true;
                    var request = sr.ReadLine();
                    // msg is read by ProgressChanged on the UI thread. pipeok is reset so the wait
                    // loop below blocks until a handler sets it. resppipe is cleared so an earlier
                    // timeout error is not sent again.
                    msg = request;
                    pipeok = false;
                    resppipe = "";

                    // Order matters: "CON@CEN" is tested before the broader "CON", because any
                    // message containing the first also contains the second. For example,
                    // "CON@CEN@x" raises code 2 and "CON@A@x" raises code 1. "TEST" and unmatched
                    // messages set pipeok at once and get an OK reply with no UI work.
                    if (msg.Contains("RESP@"))
                    {
                        // ReportProgress passes the value to ProgressChanged on the UI thread.
                        // Here it is a message code, not a percentage.
                        BackgroundWorker1.ReportProgress(10);
                    }
                    else if (Operators.CompareString(msg, "TEST", false) == 0)
                    {
                        pipeok = true;
                    }
                    else if (msg.Contains("CON@CEN"))
                    {
                        BackgroundWorker1.ReportProgress(2);
                    }
                    else if (msg.Contains("CON"))
                    {
                        BackgroundWorker1.ReportProgress(1);
                    }
                    else
                    {
                        pipeok = true;
                    }

                    // Polls every 500 ms. After 20 polls the sum reaches exactly 10, because
                    // decimal adds 0.5 without rounding, and the wait ends with an error reply.
                    decimal timeout = 0;
                    while (!pipeok)
                    {
                        System.Threading.Thread.Sleep(500);
                        timeout += (decimal)0.5;
                        if (timeout >= 10)
                        {
                            resppipe = "ERROR TIEMPO DE ESPERA SUPERADO";
                            pipeok = true;
                        }
                    }

                    // resppipe holds an error only after a timeout, so any other reply is "OK"
                    // followed by the machine name, ": " and the current local time.
                    if (resppipe.Contains("ERROR"))
                    {
                        sw.WriteLine(resppipe);
                    }
                    else
                    {
                        sw.WriteLine("OK" + Contabilidad.My.MyProject.Computer.Name + ": " + DateAndTime.Now.ToString());
                    }

                    // The instance is disconnected and closed so the next pass can create a new
                    // server with the same name.
                    pipeServer.Disconnect();
                    pipeServer.Close();
                }
            }
            catch (Exception ex)
            {
                // The catch sits outside the while, so any exception, including one from a failed
                // read or write, ends the listener for good after logging.
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "INTEGRACIÓN" + ex.Message), this.Name + " " + ex.StackTrace.ToString(), false, MessageBoxIcon.Exclamation, "Alerta", true);
            }
        }

        /// <summary>
        /// Runs on the UI thread. In each case pipeok is set right after the message is split,
        /// before the UI work, so the worker can send its OK reply while windows are still being
        /// refreshed.
        /// </summary>
        private void BackgroundWorker1_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            string[] resp;
            FormCollection fc;
            IEnumerator enumerator = default;

            switch (e.ProgressPercentage)
            {
                // Code 10 reloads every open FrmDocumentoscyv whose Cmb_TipoIngreso is on its
                // first item and whose ImprimiendoDTE flag is set, restoring the window from
                // minimized or maximized first.
                case 10:
                    resp = msg.Split('@');
                    pipeok = true;
                    fc = new FormCollection();
                    fc = Application.OpenForms;
                    try
                    {
                        enumerator = fc.GetEnumerator();
                        while (enumerator.MoveNext())
                        {
                            Form fo = (Form)enumerator.Current;
                            // The cast relies on a form's Name matching FrmDocumentoscyv's name,
                            // which implies that it is that type.
                            if ((Operators.CompareString(fo.Name, Contabilidad.My.MyProject.Forms.FrmDocumentoscyv.Name, false) == 0) && ((FrmDocumentoscyv)fo).Cmb_TipoIngreso.SelectedIndex == 0)
                            {
                                if (((FrmDocumentoscyv)fo).ImprimiendoDTE)
                                {
                                    fo.WindowState = FormWindowState.Normal;
                                    ((FrmDocumentoscyv)fo).ConsultaRecargaDatos();
                                }
                            }
                        }
                    }
                    finally
                    {
                        if (enumerator is IDisposable)
                        {
                            (enumerator as IDisposable).Dispose();
                        }
                    }
                    break;

                // Code 1 copies fields 2 to 5 of the '@'-split message into the first four slots
                // of a seven-slot array for AbrirComprobante; slots 4 to 6 stay null. For example,
                // "CON@a@b@c@d@e" gives {b,c,d,e,null,null,null}. The message needs at least six
                // fields, or indexing respuesta[5] throws.
                case 1:
                    string[] respuesta = new string[6];
                    string[] resp2 = new string[7];
                    respuesta = msg.Split('@');
                    pipeok = true;
                    resp2[0] = respuesta[2];
                    resp2[1] = respuesta[3];
                    resp2[2] = respuesta[4];
                    resp2[3] = respuesta[5];
                    AbrirComprobante(resp2);
                    break;

                // Code 2 shows the payment centralization form. It then brings to the front the
                // first open frmComprobante that is in centralization mode with tipocentralizacion
                // "VENPAGOS".
                case 2:
                    string[] valor = new string[21];
                    string[] rptRecaudacion = new string[21];
                    valor = msg.Split('@');
                    pipeok = true;
                    rptRecaudacion = valor;
                    Contabilidad.My.MyProject.Forms.FrmCentralizacionPagos.Show();
                    Contabilidad.My.MyProject.Forms.FrmCentralizacionPagos.Activate();
                    frmComprobante frmComp = new frmComprobante();
                    int comp;
                    checked
                    {
                        var loopTo = Application.OpenForms.Count - 1;
                        // The loop returns as soon as it finds a match, so Show and Activate do
                        // not run while the indexed walk over OpenForms continues.
                        for (comp = 0; comp <= loopTo; comp++)
                        {
                            if (Operators.CompareString(Application.OpenForms[comp].Name, Contabilidad.My.MyProject.Forms.frmComprobante.Name, false) == 0)
                            {
                                frmComp = (frmComprobante)Application.OpenForms[comp];
                                if (frmComp.generacentralizacion)
                                {
                                    if (Operators.CompareString(frmComp.tipocentralizacion, "VENPAGOS", false) == 0)
                                    {
                                        frmComp.Activate();
                                        frmComp.Show();
                                        return;
                                    }
                                }
                            }
                        }
                    }
                    break;
            }
        }

        private void BtnEstadoSituacion_Click_1(object sender, EventArgs e)
        {
            // Delegates to Informe with code 7 and no owner form; BtnEstadoSituacion_Click does
            // the same.
            Informe(7, null);
        }

        private void ButtonItem4_Click_3(object sender, EventArgs e)
        {
            // Show followed by Activate brings the default instance to the front, whether it was
            // just created or was already open. The handlers below that open single forms follow
            // the same pattern.
            Contabilidad.My.MyProject.Forms.FrmGruposIfrs.Show();
            Contabilidad.My.MyProject.Forms.FrmGruposIfrs.Activate();
        }

        private void ButtonItem5_Click_2(object sender, EventArgs e)
        {
            Contabilidad.My.MyProject.Forms.FrmNotasIfrs.Show();
            Contabilidad.My.MyProject.Forms.FrmNotasIfrs.Activate();
        }

        private void ButtonItem2_Click_2(object sender, EventArgs e)
        {
            // InformeEstado keys its window on the code passed here, 1, so each of the three
            // statement buttons gets its own window.
            InformeEstado(1);
        }

        private void ButtonItem1_Click_5(object sender, EventArgs e)
        {
            InformeEstado(2);
        }

        private void BtnFlujoEfectivo_Click(object sender, EventArgs e)
        {
            InformeEstado(3);
        }

        /// <summary>
        /// Reuses or creates a FrmIfrsInformeResultado per tipo, stored in Tag. For example, a
        /// second click on BtnFlujoEfectivo finds the window tagged 3 and activates it rather than
        /// opening another. The return value is always null.
        /// </summary>
        private object InformeEstado(int tipo)
        {
            IEnumerator enumerator = default;
            Form c;

            try
            {
                enumerator = Application.OpenForms.GetEnumerator();
                while (enumerator.MoveNext())
                {
                    c = (Form)enumerator.Current;
                    if ((Operators.CompareString(c.Name, Contabilidad.My.MyProject.Forms.FrmIfrsInformeResultado.Name, false) == 0) && Operators.ConditionalCompareObjectEqual(c.Tag, tipo, false))
                    {
                        c.Show();
                        c.Activate();
                        return null;
                    }
                }
            }
            finally
            {
                if (enumerator is IDisposable)
                {
                    (enumerator as IDisposable).Dispose();
                }
            }

            FrmIfrsInformeResultado frmIfrsInformeResultado = new FrmIfrsInformeResultado();
            frmIfrsInformeResultado.Tag = tipo;
            frmIfrsInformeResultado.Show();
            return null;
        }

        private void ButtonItem3_Click_3(object sender, EventArgs e)
        {
            // Opens the default instance, which is a different object from the windows created by
            // InformeEstado. Its Tag is not set here, so InformeEstado does not match it.
            Contabilidad.My.MyProject.Forms.FrmIfrsInformeResultado.Show();
            Contabilidad.My.MyProject.Forms.FrmIfrsInformeResultado.Activate();
        }

        private void BtnEstadoSituacion_Click(object sender, EventArgs e)
        {
            Informe(7, null);
        }

        private void ButtonItem3_Click_4(object sender, EventArgs e)
        {
            Contabilidad.My.MyProject.Forms.FrmCertificado1879.Show();
            Contabilidad.My.MyProject.Forms.FrmCertificado1879.Activate();
        }

        private void ButtonItem1_Click_7(object sender, EventArgs e)
        {
            Contabilidad.My.MyProject.Forms.FrmFactores1879.Show();
            Contabilidad.My.MyProject.Forms.FrmFactores1879.Activate();
        }

        private void ButtonItem2_Click_4(object sender, EventArgs e)
        {
            Contabilidad.My.MyProject.Forms.FrmArchivo1879.Show();
            Contabilidad.My.MyProject.Forms.FrmArchivo1879.Activate();
        }

        private void ButtonItem4_Click_4(object sender, EventArgs e)
        {
            Contabilidad.My.MyProject.Forms.FrmLibroInventario.Show();
            Contabilidad.My.MyProject.Forms.FrmLibroInventario.Activate();
        }

        private void ButtonItem5_Click_3(object sender, EventArgs e)
        {
            Contabilidad.My.MyProject.Forms.FrmImpAcepta.Show();
            Contabilidad.My.MyProject.Forms.FrmImpAcepta.Activate();
        }

        /// <summary>
        /// While pending documents are shown, the delete button is visible and the approval state
        /// filter is disabled. The unit combo is unlocked and reset to -1. Unchecking applies the
        /// user's unit restrictions again through validaUnegocioCyV.
        /// </summary>
        private void CheckBoxX1Pendientes_CheckedChanged(object sender, EventArgs e)
        {
            btnEliminarPendientes.Visible = CheckBoxX1Pendientes.Checked;
            lblEstadoAprobacionOrden.Enabled = !CheckBoxX1Pendientes.Checked;
            cmbEstadoAprobacionOrden.Enabled = !CheckBoxX1Pendientes.Checked;

            if (CheckBoxX1Pendientes.Checked)
            {
                CmbUnidadIni.Enabled = true;
                CmbUnidadIni.SelectedValue = -1;
            }
            else
            {
                validaUnegocioCyV();
            }

            // The button text is reset on every toggle.
            btnEliminarPendientes.Text = "Eliminar Pendientes";

            // Refilters only when the grid Tag is set and the box is now checked, so unchecking
            // does not requery. The late-bound "checked" lookup resolves the Checked property,
            // because VB late binding ignores case.
            if (!Information.IsNothing(RuntimeHelpers.GetObjectValue(DgvListadoCompraVentas.Tag)))
            {
                if (Conversions.ToBoolean(NewLateBinding.LateGet(sender, null, "checked", new object[] { }, null, null, null)))
                {
                    Filtrar_CompraVentas();
                }
            }
        }

        private void BtnGraficoComparativo_Click(object sender, EventArgs e)
        {
            // Passes this form as the second argument, unlike the other Informe calls, which pass
            // null.
            Informe(11, this);
        }

        private void ButtonItem6_Click_1(object sender, EventArgs e)
        {
            Informe(12, null);
        }

        private void ButtonItem7_Click_2(object sender, EventArgs e)
        {
            Contabilidad.My.MyProject.Forms.FrmImpSIINuevo.Show();
            Contabilidad.My.MyProject.Forms.FrmImpSIINuevo.Activate();
        }

        private void ButtonItem8_Click_1(object sender, EventArgs e)
        {
            Contabilidad.My.MyProject.Forms.FrmImpHonorarios.Show();
            Contabilidad.My.MyProject.Forms.FrmImpHonorarios.Activate();
        }

        private void btnCyV_DetallesCuentas_Click(object sender, EventArgs e)
        {
            // Setup runs before the first query: the tab is shown, columns come only from the
            // designer, combos are loaded, and the first month and type plus the current period
            // are chosen.
            stiCyV_DetallesCuentas.Visible = true;
            SuperTabControl1.SelectedTab = stiCyV_DetallesCuentas;
            dgvCyV_DetallesCuentas.AutoGenerateColumns = false;
            dgvCyV_DetallesCuentas.BackgroundColor = System.Drawing.Color.White;
            dgvCyV_DetallesCuentas.Font = new System.Drawing.Font("Tahoma", 8);
            CyV_DetCtaCargaCombos();
            cmbCyV_DetCtaTipo.SelectedIndex = 0;
            cmbCyV_DetCtaMes.SelectedIndex = 0;
            txtCyV_DetCtaPeriodo.Value = (decimal)Parametros.Periodo;
            // The initial query runs before the handlers are attached, so setting the defaults
            // above does not fire extra queries.
            FiltrarCyV_DetCta(new object(), new EventArgs());

            // Se asignan eventos.
            btnCyV_DetCtaFiltrar.Click += FiltrarCyV_DetCta;
            cmbCyV_DetCtaTipo.SelectedIndexChanged += FiltrarCyV_DetCta;
            txtCyV_DetCtaPeriodo.ValueChanged += FiltrarCyV_DetCta;
            cmbCyV_DetCtaMes.SelectedIndexChanged += FiltrarCyV_DetCta;
            chCyV_DetCtaNoContabilizado.CheckedChanged += FiltrarCyV_DetCta;
            chCyV_DetCtaSoloContabilizado.CheckedChanged += FiltrarCyV_DetCta;
            chCyV_DetCtaTodos.CheckedChanged += FiltrarCyV_DetCta;
            GroupPanel8.Visible = true;

            // The unit restriction is applied after the initial query, and the unit combo has no
            // filter handler, so the grid reflects the restriction from the next filter run.
            validaUnegocioDetalleCuenta();
        }

        /// <summary>
        /// A uninegocioUsuario below 1 means the user has no assigned unit: the combo stays free on
        /// the -1 "TODAS" row. Otherwise the user's unit is preselected, and bloqueoUnegocio equal
        /// to 1 also locks the combo. For example, unit 3 with lock 1 leaves the combo disabled on
        /// unit 3.
        /// </summary>
        private void validaUnegocioDetalleCuenta()
        {
            Parametros.LeerUninegocioUsuario(MdlVariables.login_id);

            if (Parametros.uninegocioUsuario < 1)
            {
                cmbCyV_DetCtaUniNeg.Enabled = true;
                cmbCyV_DetCtaUniNeg.SelectedValue = -1;
            }
            else
            {
                if (Parametros.bloqueoUnegocio == 1)
                {
                    cmbCyV_DetCtaUniNeg.Enabled = false;
                    cmbCyV_DetCtaUniNeg.SelectedValue = Parametros.uninegocioUsuario;
                }
                else
                {
                    cmbCyV_DetCtaUniNeg.Enabled = true;
                    cmbCyV_DetCtaUniNeg.SelectedValue = Parametros.uninegocioUsuario;
                }
            }
        }

        private void CyV_DetCtaCargaCombos()
        {
            // Unbinding first lets reopening the tab rebind to a fresh table.
            cmbCyV_DetCtaUniNeg.DataSource = null;
            string query = "  SELECT 'TODAS' as descripcion, -1 AS idUniNeg UNION";
            query += " SELECT convert(varchar,idUniNeg) + ' - ' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio ORDER BY idUniNeg";
            query += " SELECT codSII,upper(Desdocsii) as Desdocsii FROM VenDocumentossII where marcacyv=1 UNION";
            query += " SELECT 0 as codSII, 'TODOS' as Desdocsii ORDER BY codSII";
            DataSet ds = new DataSet();
            try
            {
                using (SqlConnection cnn = new SqlConnection(MdlVariables.StrCon))
                {
                    // The adapter uses the already-open connection, and the using block disposes
                    // it after Fill.
                    cnn.Open();
                    SqlDataAdapter da = new SqlDataAdapter(query, cnn);
                    da.Fill(ds);
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo " + ex.Source), this.Name + " " + ex.StackTrace.ToString(), true, MessageBoxIcon.Exclamation, "Alerta", true);
            }

            var _with6 = cmbCyV_DetCtaUniNeg;
            _with6.DataSource = ds.Tables[0];
            _with6.DisplayMember = "descripcion";
            _with6.ValueMember = "idUniNeg";

            var _with7 = cmbCyV_DetCtaTipDoc;
            _with7.DataSource = ds.Tables[1];
            _with7.DisplayMember = "Desdocsii";
            _with7.ValueMember = "codSII";

            // Se carga el combo de concepto.
            Dictionary<int, string> dicuDatos = new Dictionary<int, string>();
            dicuDatos.Add(0, "TODOS");
            dicuDatos.Add(1, "AFECTO");
            dicuDatos.Add(2, "EXENTO");
            dicuDatos.Add(3, "IVA");
            dicuDatos.Add(4, "IMPUESTO ADICIONAL");
            dicuDatos.Add(5, "IMPUESTO ESPECIFICO");
            dicuDatos.Add(6, "RETENCIÓN");
            dicuDatos.Add(7, "IVA NO RECUPERADO");
            dicuDatos.Add(8, "TOTAL");

            var _with8 = cmbCyV_DetCtaConcepto;
            _with8.DataSource = dicuDatos.ToArray();
            _with8.DisplayMember = "value";
            _with8.ValueMember = "Key";
        }

        private void FiltrarCyV_DetCta(object sender, EventArgs e)
        {
            // The tab title echoes the selected type, so it updates on every filter run.
            stiCyV_DetallesCuentas.Text = "Detalles (" + cmbCyV_DetCtaTipo.Text + ")";
            BD bd = new BD(MdlVariables.StrCon);
            DataTable tabla = new DataTable();
            byte tipoConsulta = 0;
            byte porRango = 0;
            string rutcliente = "0";

            if (chCyV_DetCtaPorRango.Checked)
                porRango = 1;

            // The RUT is sent only when its text is numeric; otherwise "0" is sent.
            if (Versioned.IsNumeric(txtCyV_DetCtaRut.Text.Trim()))
                rutcliente = txtCyV_DetCtaRut.Text;

            if (chCyV_DetCtaTodos.Checked)
                tipoConsulta = 0;
            else if (chCyV_DetCtaSoloContabilizado.Checked)
                tipoConsulta = 1;
            else if (chCyV_DetCtaNoContabilizado.Checked)
                tipoConsulta = 2;

            // The range covers whole days, from 00:00:00 on the start date to 23:59:59 on the end
            // date, whatever times the pickers hold.
            DateTime fechaDesde = new DateTime(dtpCyV_DetCtaDesde.Value.Year, dtpCyV_DetCtaDesde.Value.Month, dtpCyV_DetCtaDesde.Value.Day, 0, 0, 0);
            DateTime fechaHasta = new DateTime(dtpCyV_DetCtaHasta.Value.Year, dtpCyV_DetCtaHasta.Value.Month, dtpCyV_DetCtaHasta.Value.Day, 23, 59, 59);

            try
            {
                string strSQL = "EXEC sp_cyvDetCta @tipo, @periodo, @mes, @porRango, @fechaDesde, @fechaHasta, @tipoConsulta, @concepto, @tipoDoc, @uniNeg, @rut";

                using (SqlConnection cnn = new SqlConnection(MdlVariables.StrCon))
                {
                    cnn.Open();
                    SqlDataAdapter da = new SqlDataAdapter(strSQL, cnn);
                    // Type and month are sent as SelectedIndex + 1, so the first item maps to 1.
                    // For example, a month index of 0 becomes @mes 1.
                    da.SelectCommand.Parameters.AddWithValue("@tipo", cmbCyV_DetCtaTipo.SelectedIndex + 1);
                    da.SelectCommand.Parameters.AddWithValue("@periodo", txtCyV_DetCtaPeriodo.Value);
                    da.SelectCommand.Parameters.AddWithValue("@mes", cmbCyV_DetCtaMes.SelectedIndex + 1);
                    da.SelectCommand.Parameters.AddWithValue("@porRango", porRango);
                    da.SelectCommand.Parameters.AddWithValue("@fechaDesde", fechaDesde);
                    da.SelectCommand.Parameters.AddWithValue("@fechaHasta", fechaHasta);
                    da.SelectCommand.Parameters.AddWithValue("@tipoConsulta", tipoConsulta);
                    // A combo with no selected value sends DBNull rather than null, because
                    // AddWithValue does not pass a null value to the query.
                    da.SelectCommand.Parameters.AddWithValue("@concepto", cmbCyV_DetCtaConcepto.SelectedValue ?? DBNull.Value);
                    da.SelectCommand.Parameters.AddWithValue("@tipoDoc", cmbCyV_DetCtaTipDoc.SelectedValue ?? DBNull.Value);
                    da.SelectCommand.Parameters.AddWithValue("@uniNeg", cmbCyV_DetCtaUniNeg.SelectedValue ?? DBNull.Value);
                    da.SelectCommand.Parameters.AddWithValue("@rut", rutcliente);
                    DataTable dTable = new DataTable("Tabla");
                    da.Fill(dTable);
                    dgvCyV_DetallesCuentas.DataSource = dTable;

                    if (MdlVariables.panama)
                    {
                        // The total is formatted with two decimals in Panama mode and none
                        // otherwise. On an empty result Compute returns DBNull, which formats as
                        // an empty string.
                        txtCYV_MontoTotal.Text = string.Format("{0:n2}", dTable.Compute("Sum(monto)", string.Empty));
                        dgvCyV_DetallesCuentas.Columns[dgvCYV_DetallesCuentasMonto.Index].DefaultCellStyle.Format = "N2";
                    }
                    else
                    {
                        txtCYV_MontoTotal.Text = string.Format("{0:n0}", dTable.Compute("Sum(monto)", string.Empty));
                    }
                }

                if (MdlVariables.panama)
                {
                    // After binding, Panama mode renames "IVA" concept cells to the configured tax
                    // name and relabels the RUT column and label with the local company
                    // identifier.
                    ClsPanama p = new ClsPanama(MdlVariables.StrCon);
                    p.Leer();

                    foreach (DataGridViewRow fila in dgvCyV_DetallesCuentas.Rows)
                    {

                        // Writing to a bound cell also changes the underlying DataTable row.
                        if (Operators.ConditionalCompareObjectEqual(fila.Cells[dgvCYV_DetallesCuentasConcepto.Index].Value, "IVA", false))
                            fila.Cells[dgvCYV_DetallesCuentasConcepto.Index].Value = p.NombreImpuesto;
                    }

                    dgvCyV_DetallesCuentas.Columns[dgvCYV_DetallesCuentasRut.Index].HeaderText = p.IdentificadorUnicoEmp;
                    LabelX35.Text = p.IdentificadorUnicoEmp;

                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al filtrar detalles " + ex.Message), this.Name + " " + ex.StackTrace.ToString(), true, MessageBoxIcon.Exclamation, "Alerta", true);
            }

        }

        private void btnCYV_DetCtaCerrar_Click(object sender, EventArgs e)
        {
            // Hides the panel and tab, unbinds the grid and clears the total, then detaches the
            // change handlers attached when the tab was opened.
            GroupPanel8.Visible = false;
            stiCyV_DetallesCuentas.Visible = false;
            dgvCyV_DetallesCuentas.DataSource = null;
            txtCYV_MontoTotal.Clear();

            // Se desasignan eventos.
            cmbCyV_DetCtaTipo.SelectedIndexChanged -= FiltrarCyV_DetCta;
            txtCyV_DetCtaPeriodo.ValueChanged -= FiltrarCyV_DetCta;
            cmbCyV_DetCtaMes.SelectedIndexChanged -= FiltrarCyV_DetCta;
            chCyV_DetCtaNoContabilizado.CheckedChanged -= FiltrarCyV_DetCta;
            chCyV_DetCtaSoloContabilizado.CheckedChanged -= FiltrarCyV_DetCta;
            chCyV_DetCtaTodos.CheckedChanged -= FiltrarCyV_DetCta;
        }

        private void btnCYV_DetCtaExportar_Click(object sender, EventArgs e)
        {
            GridAExcel(dgvCyV_DetallesCuentas);
        }

        private void txtCyV_DetCtaDigVer_ButtonCustomClick(object sender, EventArgs e)
        {
            // The code is cleared first, so a dialog closed without a choice leaves it empty and
            // the method returns early.
            MdlVariables.codigocte = null;

            if (MdlVariables.panama)
            {
                ayuClientes ayuCli = new ayuClientes();
                ayuCli.ShowDialog();
            }
            else
            {
                // The non-Panama lookup searches by RUT and returns the chosen code through
                // Codigo.
                PeldarexAyudantes.AyuClientes ayuCli = new PeldarexAyudantes.AyuClientes(MdlVariables.StrCon, unRegistro.nombrefantasia.ToUpper(), PeldarexAyudantes.AyuClientes.enumTipoBusqueda.RUT);
                ayuCli.ShowDialog();
                MdlVariables.codigocte = ayuCli.Codigo;
            }

            // Lets pending UI messages run after the modal dialog closes.
            Application.DoEvents();

            // An empty code, or a numeric code equal to zero, is treated as no selection. For
            // example, "0" gives Val 0 and the method returns.
            if (string.IsNullOrEmpty(MdlVariables.codigocte) || Versioned.IsNumeric(MdlVariables.codigocte) && Conversion.Val(MdlVariables.codigocte) == 0)
                return;

            txtCyV_DetCtaRut.Value = Conversions.ToInteger(MdlVariables.codigocte);
            // The check digit is computed by dv from the RUT text just set.
            txtCyV_DetCtaDigVer.Text = dv(txtCyV_DetCtaRut.Text);
            txtCyV_DetCtaRut.Focus();

        }

        private void txtCyV_DetCtaRut_ValueChanged(object sender, EventArgs e)
        {
            // Clears a stale check digit whenever the RUT text stops being numeric.
            if (!Versioned.IsNumeric(txtCyV_DetCtaRut.Text.Trim()))
                txtCyV_DetCtaDigVer.Text = "";
        }

        private void txtCyV_DetCtaRut_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Enter (character 13) moves focus to the filter button without clicking it.
            if (e.KeyChar == 13)
                btnCyV_DetCtaFiltrar.Select();
        }

        private void btnDetallesComprobantes_Click(object sender, EventArgs e)
        {
            // Columns, combos and defaults are set up first, and the current-month option is
            // chosen. The initial query runs before the period, date and account handlers are
            // attached, so setting these defaults does not fire them.
            stiDetCom.Visible = true;
            SuperTabControl1.SelectedTab = stiDetCom;
            dgvDetCom.AutoGenerateColumns = false;
            dgvDetCom.BackgroundColor = System.Drawing.Color.White;
            dgvDetCom.Font = new System.Drawing.Font("Tahoma", 8);

            DetComConfigurarColumnas();
            DetComCargaCombos();
            cargaComboUniNegocioMov();
            CargaItemMov();
            cmbDetComCla.SelectedIndex = 0;
            cmbDetComOri.SelectedIndex = 0;
            cmbDetComCtaCon.SelectedIndex = 0;
            cmbUniNegocioMov.SelectedIndex = 0;
            cmbItemMov.SelectedIndex = 0;
            lblDetComInfo.Text = "";
            chDetComRan.Checked = false;
            chDetComMesAct.Checked = true;
            FiltrarDetCom(new object(), new EventArgs());

            // Asignar eventos.
            chDetComMesAct.CheckedChanged += CambioPeriodo;
            chDetComMesAnt.CheckedChanged += CambioPeriodo;
            chDetComPerAct.CheckedChanged += CambioPeriodo;
            chDetComPerAnt.CheckedChanged += CambioPeriodo;
            chDetComRan.CheckedChanged += CambioPeriodo;
            dtpDetComIni.ValueChanged += dtpDetCom_ValueChanged;
            dtpDetComFin.ValueChanged += dtpDetCom_ValueChanged;
            cmbDetComCtaCon.SelectedIndexChanged += cmbDetComCtaCon_SelectedIndexChanged;
            GroupPanel10.Visible = true;

            // The | operator evaluates both sides, so the branch is taken whenever unidadNegocio
            // is not null. The unit is then preselected; an administrador value of 1 also enables
            // the combo, and otherwise the combo keeps its current enabled state.
            if (unidadNegocio != null | !string.IsNullOrEmpty(unidadNegocio))
            {
                if (Conversions.ToDouble(administrador) == 1)
                {
                    cmbUniNegocioMov.Enabled = true;
                    cmbUniNegocioMov.SelectedValue = unidadNegocio;
                }
                else
                {
                    cmbUniNegocioMov.SelectedValue = unidadNegocio;
                }
            }
            else
            {
                cmbUniNegocioMov.Enabled = true;
            }

            // Panama mode relabels the account column header and its label with the local company
            // identifier.
            if (MdlVariables.panama)
            {
                ClsPanama p = new ClsPanama(MdlVariables.StrCon);
                p.Leer();

                dgvDetCom.Columns[dgvDetComCtaCte.Index].HeaderText = p.IdentificadorUnicoEmp;
                LabelX26.Text = p.IdentificadorUnicoEmp;
            }
        }

        /// <summary>
        /// The description and line-gloss columns fill the remaining width with a floor of 120
        /// pixels. Every other column sizes to fit its header and all of its cells, so those widths
        /// follow the longest value loaded.
        /// </summary>
        private void DetComConfigurarColumnas()
        {
            IEnumerator enumerator = default;
            try
            {
                enumerator = dgvDetCom.Columns.GetEnumerator();
                while (enumerator.MoveNext())
                {
                    DataGridViewColumn c = (DataGridViewColumn)enumerator.Current;

                    if (c == dgvDetComDescripcion || c == dgvDetComGlosa_linea)
                    {
                        c.MinimumWidth = 120;
                        c.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                    }
                    else
                    {
                        c.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                    }
                }
            }
            finally
            {
                if (enumerator is IDisposable)
                    (enumerator as IDisposable).Dispose();
            }

        }
    }
}
