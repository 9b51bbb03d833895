/*
 * Drives the program's purchase and sales forms end to end against the test SQL Server database.
 * Each test calls Preparar to point MdlVariables at the test company and clear period 2097's book,
 * then runs its steps through EnPantalla on an STA thread whose timer closes modal dialogs.
 * Documento fills and saves one FrmDocumentoscyv for April. Grilla loads the main window's
 * purchase or sales grid the way startup and the ribbon leave it. The tests then compare grid
 * cells, database rows, files written to disk and an Excel workbook against amounts derived from
 * the saved documents.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using Contabilidad;
using Xunit;
using static CSharpTests.SentBaseDatos;

namespace CSharpTests
{
    /// <summary>
    /// Pantallas de compras y ventas: documentos ingresados por FrmDocumentoscyv, listados en la grilla
    /// de compras y ventas de FrmMenuPrincipal (sp_conListadoCompraVentas) y abiertos desde ella; saldos de los
    /// documentos referenciados (FrmActualizaSaldosDoc) y libros electronicos del mes (FrmLibrosElectronico).
    /// </summary>
    [Collection("SentBaseDatos")]
    public class PantallasComprasVentasTests
    {
        /// <summary>
        /// Every document these tests save falls in this period unless a test passes another.
        /// Preparar deletes this period's cyvEncabezado and cyvEncabezadoTemp rows, so each test
        /// starts with an empty book for it.
        /// </summary>
        private const int Periodo = 2097;
        /// <summary>
        /// April: Documento dates each document on the 10th of it, and both date combos get index
        /// Mes - 1 = 3.
        /// </summary>
        private const int Mes = 4;

        private static void Preparar()
        {
            string puerto = Environment.GetEnvironmentVariable("SQLSERVER_PORT");
            if (string.IsNullOrEmpty(puerto)) puerto = "14330";
            MdlVariables.mi_Servidor = "127.0.0.1," + puerto;
            MdlVariables.bdempresa = "PELDAREX_760000000";
            MdlVariables.usuario = "sa";
            MdlVariables.pass = "peldarex";
            MdlVariables.rutempresa = "760000000";
            MdlVariables.login_id = "admin";
            MdlVariables.StrCon = SentBaseDatos.Conexion;
            // The deletes below clear only period 2097 and RUT 96000001. The electronic-books test
            // works in VenParametros' year, so it clears that year's April itself.
            SentBaseDatos.Preparar();
            foreach (string t in new[] { "cyvEncabezado", "cyvEncabezadoTemp" })
                SentBaseDatos.Ejecutar("DELETE FROM " + t + " WHERE periodo = @p0", Periodo);
            SentBaseDatos.Ejecutar("DELETE FROM conSaldoDocumento WHERE rut = 96000001");
            // Deleting codes 33 and 61 before inserting them keeps reruns from leaving duplicate
            // rows for the same code.
            SentBaseDatos.Ejecutar("DELETE FROM venDocumentosSii WHERE codsii IN (33, 61)");
            SentBaseDatos.Ejecutar("INSERT INTO venDocumentosSii (codsii, Desdocsii) VALUES (33, 'FACTURA ELECTRONICA')");
            SentBaseDatos.Ejecutar("INSERT INTO venDocumentosSii (codsii, Desdocsii) VALUES (61, 'NOTA DE CREDITO ELECTRONICA')");
        }

        /// <summary>
        /// Corre la prueba en un hilo STA (el de los formularios) y cierra los mensajes que la pantalla muestre (los que
        /// responder no contesta).
        /// </summary>
        private static void EnPantalla(Action prueba, Func<Form, bool> responder = null)
        {
            Exception error = null;
            var hilo = new System.Threading.Thread(() =>
            {
                // A Windows Forms timer ticks on this thread only while messages are pumped. A
                // modal dialog runs its own message loop, so the ticks fire while that dialog
                // blocks prueba. Every 300 ms each open modal form is closed unless responder
                // returns true for it.
                var cierre = new Timer { Interval = 300 };
                cierre.Tick += (s, e) =>
                {
                    // OpenForms is copied first because closing a form removes it from the
                    // collection during the loop.
                    foreach (Form f in ToList(Application.OpenForms))
                        if (f.Modal && (responder == null || !responder(f))) f.Close();
                };
                cierre.Start();
                try { prueba(); }
                catch (Exception ex) { error = ex; }
                cierre.Stop();
            });
            hilo.SetApartmentState(System.Threading.ApartmentState.STA);
            hilo.Start();
            hilo.Join();
            // The exception caught on the STA thread is rethrown here with ToString, so its
            // original stack trace reaches the test runner in the message.
            if (error != null) throw new Exception(error.ToString());
        }

        private static List<Form> ToList(FormCollection formularios)
        {
            var lista = new List<Form>();
            foreach (Form f in formularios) lista.Add(f);
            return lista;
        }

        /// <summary>
        /// tipoIngreso 1 is a purchase and 2 is a sale. The form is returned still open, so a
        /// caller can Close it or, as with the credit note, call Eliminar on it later.
        /// </summary>
        private static FrmDocumentoscyv Documento(int tipoIngreso, int tipoDocto, int rut, long numero, double afecto, int docRef = 0, int numRef = 0, int periodo = Periodo)
        {
            var frm = new FrmDocumentoscyv();
            frm.Show();
            // With tipoIngreso 1, index 0 is selected; with 2, index 1.
            frm.Cmb_TipoIngreso.SelectedIndex = tipoIngreso - 1;
            frm.TxtPeriodo.Value = periodo;
            frm.CmbMes.SelectedIndex = Mes - 1;
            frm.Cmb_TipoDocto.SelectedValue = tipoDocto;
            frm.txtRutcte.Text = rut.ToString();
            frm.txtNuminv.Text = numero.ToString();
            frm.DtpFechaDocto.Value = new DateTime(periodo, Mes, 10);
            frm.TxtDocRef.Value = docRef;
            frm.TxtNumDocRef.Value = numRef;
            frm.TxtAfecto.Value = afecto;
            // If saving fails, the test stops here rather than at a later, less clear assertion.
            Assert.True(frm.Grabar());
            return frm;
        }

        /// <summary>
        /// Lleva lo que sigue a un await a la ventana de la prueba: Mono manda lo de WindowsFormsSynchronizationContext
        /// al primer hilo de formularios del proceso, que en las pruebas ya termino.
        /// </summary>
        private class ContextoVentana : System.Threading.SynchronizationContext
        {
            private readonly Control ventana;
            public ContextoVentana(Control ventana) { this.ventana = ventana; }
            /// <summary>
            /// Only Post is routed. Continuations after an await in the handler then run on the
            /// test's window thread through its message queue.
            /// </summary>
            public override void Post(System.Threading.SendOrPostCallback d, object state) { ventana.BeginInvoke(d, state); }
        }

        /// <summary>
        /// La grilla de compras (1) o ventas (2) del mes en la ventana principal, con o sin los pendientes, como la dejan el
        /// inicio del programa y los botones de la cinta (la pestaña dice el libro y se filtra el mes).
        /// </summary>
        private static DataGridView Grilla(FrmMenuPrincipal menu, int tipo, bool pendientes)
        {
            // Parametros and Comprobantes are private fields that program startup fills. Without
            // setting them, the filter would run on an uninitialised main window.
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            menu.GetType().GetField("Parametros", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).SetValue(menu, parametros);
            menu.GetType().GetField("Comprobantes", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).SetValue(menu, new ClsComprobante(MdlVariables.StrCon));
            var pestaña = Campo<DevComponents.DotNetBar.SuperTabItem>(menu, "SuperTabItemCompraVenta");
            // The tab's Tag picks the book, 1 for purchases or 2 for sales, before the filter
            // runs.
            pestaña.Tag = tipo;
            pestaña.Visible = true;
            // Setting a NumericUpDown's Value above its Maximum throws, so Maximum is raised
            // before 2097 is assigned.
            Campo<NumericUpDown>(menu, "TxtAño").Maximum = 9999;
            Campo<NumericUpDown>(menu, "TxtAño").Value = Periodo;
            Campo<ComboBox>(menu, "CmbMes").SelectedIndex = Mes - 1;
            Campo<CheckBox>(menu, "CheckBoxX1Pendientes").Checked = pendientes;
            Llamar(menu, "Filtrar_CompraVentas");
            return Campo<DataGridView>(menu, "DgvListadoCompraVentas");
        }

        [Fact]
        public void CompraYVentaSeIngresanListanYAbrenDesdeLaGrilla()
        {
            Preparar();
            EnPantalla(() =>
            {
                Documento(1, 33, 96000001, 501, 1000).Close();
                // Purchase 501 with an afecto of 1000, and sale 9001 with an afecto of 2000; each
                // grid should then show exactly its one row.
                Documento(2, 33, 96000002, 9001, 2000).Close();
                using (var menu = new FrmMenuPrincipal())
                {
                    foreach (int tipo in new[] { 1, 2 })
                    {
                        var grilla = Grilla(menu, tipo, false);
                        Assert.Equal(1, grilla.RowCount);
                        // Totals include IVA: 1000 + 190 = 1190 for the purchase and 2000 + 380 =
                        // 2380 for the sale.
                        Assert.Equal(tipo == 1 ? 1190m : 2380m, Convert.ToDecimal(grilla.Rows[0].Cells["monto_total"].Value));

                        // Double-clicking row 0 opens that document. Earlier FrmDocumentoscyv
                        // forms were closed, so Find returns the one just opened, and it is closed
                        // again before the next book.
                        Llamar(menu, "DgvListadoCompraVentas_CellDoubleClick", grilla, new DataGridViewCellEventArgs(1, 0));
                        var abierto = (FrmDocumentoscyv)ToList(Application.OpenForms).Find(f => f is FrmDocumentoscyv);
                        Assert.Equal(tipo == 1 ? "501" : "9001", abierto.txtNuminv.Text);
                        Assert.Equal(tipo == 1 ? 190d : 380d, abierto.TxtIva.Value);
                        abierto.Close();
                    }
                }
            });
        }

        [Fact]
        public void ActualizarUrlEscribeElEnlaceDelPortalYMuestraSuMensajeDelQueNoTiene()
        {
            Preparar();
            // El portal de documentos (stubs/Portal) tiene el folio 97001 del tipo 34 y no el 97002.
            string puerto = Environment.GetEnvironmentVariable("PORTAL_PORT");
            if (string.IsNullOrEmpty(puerto)) puerto = "18330";
            // The portal's folder comes from PORTAL_DOCUMENTOS, or else .run/portal four levels
            // above the test binaries. Subfolder 34 is the document type, used as the alias.
            string documentos = Path.Combine(Environment.GetEnvironmentVariable("PORTAL_DOCUMENTOS") ??
                Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", ".run", "portal"), "34");
            Directory.CreateDirectory(documentos);
            File.WriteAllText(Path.Combine(documentos, "97001.pdf"), "%PDF-1.4");
            // Only 97001 has a file, so the portal answers one folio and reports no documents for
            // the other.
            File.Delete(Path.Combine(documentos, "97002.pdf"));
            string ini = Path.Combine(Path.GetTempPath(), "CONFIG_" + Guid.NewGuid().ToString("N") + ".INI");
            // PASS is written as Cls_Utiles.GenerateHashMD5 of the password, in the form the
            // program reads back from CONFIG.INI.
            File.WriteAllText(ini, "[PORTAL]\r\nURL=http://127.0.0.1:" + puerto + "/\r\nUSER=contabilidad\r\nPASS=" + new Cls_Utiles().GenerateHashMD5("peldarex") + "\r\n");
            MdlVariables.dirini = ini;
            EnPantalla(() =>
            {
                Documento(1, 34, 96000001, 97001, 1000).Close();
                Documento(1, 34, 96000001, 97002, 1000).Close();
                using (var menu = new FrmMenuPrincipal())
                {
                    // El inicio lee tambien la cuenta del portal de CONFIG.INI.
                    Llamar(menu, "carga_servicios_config");
                    var grilla = Grilla(menu, 1, false);

                    // El boton espera al portal: la grilla vuelve a habilitarse al terminar.
                    _ = menu.Handle;
                    System.Threading.SynchronizationContext.SetSynchronizationContext(new ContextoVentana(menu));
                    Llamar(menu, "btnCompraVentaActualizarUrl_Click", null, EventArgs.Empty);
                    // DoEvents pumps the queued continuations, and the loop ends when the handler
                    // re-enables the grid or after 60 seconds.
                    for (var fin = DateTime.Now.AddSeconds(60); !grilla.Enabled && DateTime.Now < fin;)
                        Application.DoEvents();
                    string enlace = "http://127.0.0.1:" + puerto + "/archivos/34/97001.pdf";
                    Assert.Equal(enlace, grilla.Rows[0].Cells["url"].Value);
                    // Row 1 is folio 97002, which the portal does not hold, so its url cell stays
                    // empty.
                    Assert.Equal("", grilla.Rows[1].Cells["url"].Value);
                    // The link is also saved to the document's cyvEncabezado row, not only shown
                    // in the grid.
                    Assert.Equal(enlace, SentBaseDatos.Ejecutar("SELECT url FROM cyvEncabezado WHERE periodo = @p0 AND num_documento = 97001", Periodo));
                }
            });
            File.Delete(ini);
        }

        [Fact]
        public void NotaDeCreditoYPagoRebajanElSaldoDelDocumento()
        {
            Preparar();
            // Payment 97001 is removed first so that a previous run's payment is not counted
            // twice.
            SentBaseDatos.Ejecutar("DELETE FROM FinPagoDetalle WHERE IDPAGO = 97001");
            SentBaseDatos.Ejecutar("DELETE FROM FinPago WHERE IDPAGO = 97001");
            EnPantalla(() =>
            {
                Documento(1, 33, 96000001, 777, 1000).Close();
                // A credit note (type 61) of 100 afecto that refers to invoice 33 number 777; it
                // stays open so it can be deleted later.
                var nota = Documento(1, 61, 96000001, 12, 100, 33, 777);
                // The invoice's 1190 total minus the note's 100 + 19 IVA gives 1071.
                Assert.Equal(1071m, Convert.ToDecimal(SentBaseDatos.Ejecutar("SELECT saldo FROM conSaldoDocumento WHERE rut = 96000001 AND tipodocto = 33 AND numdocto = 777")));

                SentBaseDatos.Ejecutar("INSERT INTO FinPago (IDPAGO, RUT, TOTPAGO) VALUES (97001, 96000001, 500)");
                SentBaseDatos.Ejecutar("INSERT INTO FinPagoDetalle (IDDETALLE, IDPAGO, TIPODOCTO, NUMDOCTO, MONTOPAGO) VALUES (97001, 97001, 33, 777, 500)");
                var saldos = new FrmActualizaSaldosDoc();
                Assert.Equal(1, saldos.Actualizar(Periodo, Mes));
                // The payment of 500 is applied by Actualizar: 1071 - 500 = 571.
                Assert.Equal(571m, Convert.ToDecimal(SentBaseDatos.Ejecutar("SELECT saldo FROM conSaldoDocumento WHERE rut = 96000001 AND tipodocto = 33 AND numdocto = 777")));

                // Eliminada la nota, el documento ya no la descuenta.
                Assert.True(nota.Eliminar());
                nota.Close();
                // The count Actualizar returns drops from 1 to 0 once the note is deleted.
                Assert.Equal(0, saldos.Actualizar(Periodo, Mes));
            });
        }

        [Fact]
        public void DocumentoPendienteGrabadoEntraAlLibroSinTocarElContabilizado()
        {
            Preparar();
            EnPantalla(() =>
            {
                Documento(1, 33, 96000001, 501, 1000).Close();
                // Un pendiente (importado) que trae el mismo correlativo del mes
                SentBaseDatos.Ejecutar("INSERT INTO cyvEncabezadoTemp (tipo_ingreso, mes, periodo, tipo_documento, correlativo, num_documento, num_documento_fin, rut, fecha_ing, monto_afecto, monto_iva, monto_total, nulo)" +
                    " VALUES (1, @p0, @p1, 33, 1, 7001, 7001, 96000002, @p2, 2000, 380, 2380, 0)", Mes, Periodo, new DateTime(Periodo, Mes, 12));
                using (var menu = new FrmMenuPrincipal())
                {
                    // With pendientes set, the grid shows one row, the pending document, which is
                    // then opened and saved.
                    var grilla = Grilla(menu, 1, true);
                    Assert.Equal(1, grilla.RowCount);
                    Llamar(menu, "DgvListadoCompraVentas_CellDoubleClick", grilla, new DataGridViewCellEventArgs(1, 0));
                    var pendiente = (FrmDocumentoscyv)ToList(Application.OpenForms).Find(f => f is FrmDocumentoscyv);
                    Assert.True(pendiente.Grabar());
                    pendiente.Close();
                }
            });
            // The saved invoice keeps correlativo 1, the imported one is renumbered to 2, and the
            // pending table ends empty.
            Assert.Equal(501L, Convert.ToInt64(SentBaseDatos.Ejecutar("SELECT num_documento FROM cyvEncabezado WHERE periodo = @p0 AND tipo_ingreso = 1 AND correlativo = 1", Periodo)));
            Assert.Equal(2L, Convert.ToInt64(SentBaseDatos.Ejecutar("SELECT correlativo FROM cyvEncabezado WHERE periodo = @p0 AND num_documento = 7001", Periodo)));
            Assert.Equal(0, Convert.ToInt32(SentBaseDatos.Ejecutar("SELECT COUNT(*) FROM cyvEncabezadoTemp WHERE periodo = @p0", Periodo)));
        }

        [Fact]
        public void LibrosElectronicosDelMesSeEscribenEnLaCarpetaYAñoDeLaEmpresa()
        {
            Preparar();
            // La fila de VenParametros de la empresa (Database/Setup.sql): la carpeta de los libros y su año
            string carpeta = Convert.ToString(SentBaseDatos.Ejecutar("SELECT directorio3 FROM VenParametros"));
            int año = Convert.ToInt32(SentBaseDatos.Ejecutar("SELECT año FROM VenParametros"));
            SentBaseDatos.Ejecutar("DELETE FROM cyvEncabezado WHERE periodo = @p0 AND mes = @p1", año, Mes);
            // For example, with año 2024, "LCOMPRA" gives LCOMPRA042024.TXT, and "LC_NPG_" gives
            // LC_NPG_042024.SPF.
            string Archivo(string nombre) => Path.Combine(carpeta, nombre + "04" + año + (nombre.Contains("_NPG_") ? ".SPF" : ".TXT"));
            foreach (string nombre in new[] { "LCOMPRA", "LC_NPG_", "LVENTA", "LV_NPG_" })
                File.Delete(Archivo(nombre));
            // Ventas en Acepta de un año que no es el de VenParametros: el nombre y la caratula llevan el año pedido
            string otroAño = Path.Combine(carpeta, "LVENTA04" + (año + 1) + ".TXT");
            File.Delete(otroAño);
            var escritos = new Dictionary<string, string>();
            EnPantalla(() =>
            {
                Documento(1, 33, 96000001, 501, 1000, periodo: año).Close();
                Documento(2, 33, 96000002, 9001, 2000, periodo: año).Close();
                var libros = new FrmLibrosElectronico();
                libros.Show();
                // Compras en Acepta y Signature; ventas en Acepta, Signature y DBNet (Acepta y DBNet escriben el mismo nombre)
                Assert.True(libros.Generar(0, 0, año, Mes));
                Assert.True(libros.Generar(0, 1, año, Mes));
                // Acepta's sales book is read and deleted before DBNet writes the same file name,
                // so the asserts on LVENTA below test DBNet's output.
                libros.Generar(1, 0, año, Mes);
                escritos["acepta"] = File.ReadAllText(Archivo("LVENTA"));
                File.Delete(Archivo("LVENTA"));
                // A year that is not VenParametros' year writes otroAño's file, whose period text
                // carries the requested year.
                libros.Generar(1, 0, año + 1, Mes);
                libros.Generar(1, 1, año, Mes);
                libros.Generar(1, 2, año, Mes);
                libros.Close();
            });
            Assert.Contains("33|501|", File.ReadAllText(Archivo("LCOMPRA")));
            Assert.Contains("|0000000501|", File.ReadAllText(Archivo("LC_NPG_")));
            Assert.Contains("33|9001|", escritos["acepta"]);
            Assert.Contains("|" + año + "-04|", escritos["acepta"]);
            Assert.Contains("|" + (año + 1) + "-04|", File.ReadAllText(otroAño));
            Assert.Contains("|04-" + año + "|VENTA|", File.ReadAllText(Archivo("LV_NPG_")));
            Assert.Contains("d:   033|0000009001|", File.ReadAllText(Archivo("LV_NPG_")));
            Assert.Contains("B;33;;1;0;0;2000;;380;", File.ReadAllText(Archivo("LVENTA")));
            Assert.Contains("C;33;9001;", File.ReadAllText(Archivo("LVENTA")));
        }

        [Fact]
        public void Formulario29SeEscribeConLasComprasYVentasDelMesYTerminaSinAvisos()
        {
            Preparar();
            string archivo = Path.Combine(Path.GetTempPath(), "F29_" + Guid.NewGuid().ToString("N") + ".xlsx");
            var avisos = new List<string>();
            EnPantalla(() =>
            {
                Documento(1, 33, 96000001, 501, 1000).Close();
                Documento(2, 33, 96000002, 9001, 2000).Close();
                // A second sale of 500 adds 95 of IVA, so the form's sales IVA is 380 + 95 = 475.
                Documento(2, 33, 96000002, 9002, 500).Close();
                // Reporte IVA en la cinta de la ventana principal abre el formulario; Generar pide dónde guardar el libro
                var formas = typeof(FrmMenuPrincipal).Assembly.GetType("Contabilidad.My.MyProject").GetProperty("Forms", System.Reflection.BindingFlags.Static | System.Reflection.BindingFlags.NonPublic).GetValue(null);
                var menu = (FrmMenuPrincipal)formas.GetType().GetProperty("FrmMenuPrincipal").GetValue(formas);
                menu.unRegistro = new Registro(MdlVariables.StrCon);
                menu.unRegistro.Leer();
                Llamar(menu, "BtnReporteIVA_Click", null, EventArgs.Empty);
                var f29 = (FrmFormulario29)ToList(Application.OpenForms).Find(f => f is FrmFormulario29);
                Campo<DevComponents.Editors.IntegerInput>(f29, "TxtAño").Value = Periodo;
                Campo<ComboBox>(f29, "CmbMes").SelectedIndex = Mes - 1;
                // Only dialogs shown after this point, while the form generates, count as
                // warnings.
                avisos.Clear();
                Llamar(f29, "ButtonX3_Click", null, EventArgs.Empty);
                f29.Close();
                menu.Dispose();
            }, dialogo =>
            {
                // The save dialog is recognised by its active control holding the default name
                // Formulario_29_2097_4. Any other modal dialog is recorded and then closed by
                // EnPantalla's timer.
                if (dialogo.ActiveControl == null || dialogo.ActiveControl.Text != "Formulario_29_" + Periodo + "_" + Mes)
                {
                    avisos.Add(dialogo.Text);
                    return false;
                }
                dialogo.ActiveControl.Text = archivo;
                dialogo.AcceptButton.PerformClick();
                return true;
            });
            // El libro se abre en Excel (el programa EXCEL del PATH): se cierra aquí
            var excel = Array.Find(System.Diagnostics.Process.GetProcesses(), p => File.Exists("/proc/" + p.Id + "/cmdline") && File.ReadAllText("/proc/" + p.Id + "/cmdline").Contains(archivo));
            // The process is killed before the asserts, so a failed assert does not leave it
            // running.
            excel?.Kill();
            Assert.Empty(avisos);
            Assert.NotNull(excel);
            using (var libro = new ClosedXML.Excel.XLWorkbook(archivo))
            {
                var hoja = libro.Worksheet(1);
                // Ventas: dos facturas, IVA 380 + 95; compras: una factura con derecho a crédito, IVA 190, neto 1.000
                Assert.Equal(2, hoja.Cell("T14").GetValue<int>());
                Assert.Equal(475, hoja.Cell("AA14").GetValue<int>());
                Assert.Equal(190, hoja.Cell("AA36").GetValue<int>());
                Assert.Equal(1000, hoja.Cell("O67").GetValue<int>());
            }
            File.Delete(archivo);
        }
    }
}
