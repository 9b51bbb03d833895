/*
 * Tests that drive the accounting screens and their data classes against a shared test database.
 * Each test seeds the rows it needs and checks what the screens show or what ends up in the
 * tables. Every test first deletes the rows it is about to create, so a rerun starts from the same
 * state. The bodies run through EnPantalla, which sets the session globals and runs the work on an
 * STA thread. The Collection attribute puts these tests in the same xUnit collection as other
 * classes that use "SentBaseDatos", so they do not run in parallel with each other.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Contabilidad;
using Stimulsoft.Report.Components;
using Xunit;
using static CSharpTests.SentBaseDatos;

namespace CSharpTests
{
    /// <summary>
    /// Pantallas de libros, estados, IFRS y presupuesto: el Libro Mayor que abre el Balance General, los
    /// grupos y notas IFRS que ClsComprobante.Ds_PlantillaEstadoResultado entrega a la plantilla del estado, los grupos y
    /// valores del presupuesto y el informe que pide el estado de resultados. Usan los años 2080 a 2083.
    /// </summary>
    [Collection("SentBaseDatos")]
    public class PantallasInformesTests
    {
        private static void Linea(int periodo, int numero, int linea, DateTime fecha, string cuenta, decimal debe, decimal haber, int clasificacion = 0)
        {
            Ejecutar("INSERT INTO conComprobantes (periodo, tipo, numero, linea, mes, clasificacion, fecha, cuenta, debe, haber, glosa_linea) VALUES (@p0, 1, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, 'Prueba')",
                     periodo, numero, linea, fecha.Month, clasificacion, fecha, cuenta, debe, haber);
        }

        /// <summary>Prepara la sesion y corre la prueba en un hilo STA, como el programa.</summary>
        private static void EnPantalla(Action prueba)
        {
            // The screens read the connection, company and user from these static fields, so they
            // are set before the thread starts.
            MdlVariables.StrCon = Conexion;
            MdlVariables.bdempresa = "PELDAREX_760000000";
            MdlVariables.rutempresa = "760000000";
            MdlVariables.login_id = "admin";
            // Captured by the lambda so that a failure on the worker thread can be carried back to
            // the test thread after Join.
            Exception error = null;
            var hilo = new System.Threading.Thread(() =>
            {
                try { prueba(); }
                catch (Exception ex) { error = ex; }
            });
            // WinForms controls need a single-threaded apartment, and it can only be set before
            // Start.
            hilo.SetApartmentState(System.Threading.ApartmentState.STA);
            hilo.Start();
            hilo.Join();
            // Rethrows on the test thread with the original as inner exception; otherwise an
            // assertion failing on the worker would not be reported as this test's failure.
            if (error != null)
                throw new Exception(error.Message, error);
        }

        [Fact]
        public void LibroMayorDesdeElBalanceMuestraLaCuentaConSaldo()
        {
            EnPantalla(() =>
            {
                Ejecutar("DELETE FROM conComprobantes WHERE periodo = 2083; DELETE FROM conPlanCuentas WHERE periodo = 2083");
                Ejecutar("INSERT INTO conPlanCuentas (periodo, cuenta, descripcion, Naturaleza, Clase, Subclase, Imputacion) VALUES (2083, '1101001', 'CAJA', 1, 1, 1, 1)");
                // Trace for the February to March range: January's 1000 debit falls before FECINI
                // and becomes the opening balance, February's 300 credit leaves 700, and March's
                // 50 debit gives 750.
                Linea(2083, 1, 1, new DateTime(2083, 1, 10), "1101001", 1000m, 0m);
                Linea(2083, 2, 1, new DateTime(2083, 2, 5), "1101001", 0m, 300m);
                Linea(2083, 3, 1, new DateTime(2083, 3, 20), "1101001", 50m, 0m);
                // Contra line that balances voucher 3; it is on another account, so it does not
                // appear in the CAJA ledger.
                Linea(2083, 3, 2, new DateTime(2083, 3, 20), "2101001", 0m, 50m);
                // El doble click del visor en la cuenta del Balance General de febrero a marzo abre su Libro Mayor.
                var balance = InformesContables.Cargar("ConBalanceGeneral.dll");
                balance["FECINI"] = new DateTime(2083, 2, 1);
                balance["FECFIN"] = new DateTime(2083, 3, 31);
                balance.Render();
                // Finds the rendered text cell that holds the account code; this component is the
                // sender the viewer's double-click handler receives.
                var cuenta = balance.RenderedPages.SelectMany(p => p.Components.OfType<StiText>()).First(t => t.Name == "DataFuenteDeDatos1_cuenta" && t.Text == "1101001");
                // The handler is non-public, so it is found and invoked through reflection with
                // the component as sender, as a real double-click would.
                using (var visor = new FrmVisorStimulsoft())
                    typeof(FrmVisorStimulsoft).GetMethod("StiViewerControl1_DoubleClickComponent", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(visor, new object[] { cuenta, EventArgs.Empty });
                // The handler opens the ledger as a new form, so it is taken from
                // Application.OpenForms; Last picks the most recently opened one, and disposing it
                // closes it.
                using (var mayor = Application.OpenForms.OfType<FrmLibroMayor>().Last())
                {
                    var tabla = (DataTable)Campo<DataGridView>(mayor, "DgvMayor").DataSource;
                    // Three rows: the opening-balance row plus the February and March movements.
                    Assert.Equal(3, tabla.Rows.Count);
                    Assert.Equal("SALDO ANTERIOR", tabla.Rows[0]["glosa_linea"]);
                    Assert.Equal(1000m, tabla.Rows[0]["saldo"]);
                    Assert.Equal(700m, tabla.Rows[1]["saldo"]);
                    Assert.Equal(750m, tabla.Rows[2]["saldo"]);
                    Assert.Equal("CAJA", Campo<Label>(mayor, "LblDescripcion").Text);
                }
            });
        }

        private static DataRow GrupoDelEstado(int clasificacion)
        {
            // The 1 matches the tipo of the seeded IFRS groups. The 2081 and 6 match the expected
            // totals up to June: the March and May lines count and the August one does not.
            var ds = new ClsComprobante(Conexion).Ds_PlantillaEstadoResultado(1, false, 2081, 6, clasificacion);
            // Indexing [0] on an empty Select result throws IndexOutOfRangeException, so a missing
            // group 10 fails the test here.
            return ds.Tables["Grupos"].Select("codigo = 10")[0];
        }

        [Fact]
        public void EstadoIfrsSumaLasCuentasDelGrupoDelPeriodoYDelAnterior()
        {
            EnPantalla(() =>
            {
                Ejecutar("DELETE FROM conComprobantes WHERE periodo IN (2080, 2081); DELETE FROM conPlanCuentas WHERE periodo IN (2080, 2081);" +
                         " DELETE FROM ConResultadoIfrsEnc WHERE tipo = 1; DELETE FROM ConResultadoIfrsDet WHERE tipo = 1");
                Ejecutar("INSERT INTO ConResultadoIfrsEnc (tipo, codigo, descripcion, idConcepto, flujo) VALUES (1, 10, 'INGRESOS ORDINARIOS', 0, 0)");
                // Group 10 takes accounts whose Ifrs code is '4100'. The plan rows for both years
                // carry that code, so account 4101001 feeds the group in the current and the
                // previous period.
                Ejecutar("INSERT INTO ConResultadoIfrsDet (tipo, codigo, cuenta) VALUES (1, 10, '4100')");
                foreach (int periodo in new[] { 2080, 2081 })
                    Ejecutar("INSERT INTO conPlanCuentas (periodo, cuenta, descripcion, Ifrs) VALUES (@p0, '4101001', 'VENTAS', '4100')", periodo);
                // Trace with no filter: 500 + 200 = 700 up to June, the 999 in August is excluded,
                // and the 80 from 2080 goes to valor2.
                Linea(2081, 1, 1, new DateTime(2081, 3, 1), "4101001", 0m, 500m, 1);
                Linea(2081, 2, 1, new DateTime(2081, 5, 1), "4101001", 0m, 200m, 2);
                Linea(2081, 3, 1, new DateTime(2081, 8, 1), "4101001", 0m, 999m);
                Linea(2080, 1, 1, new DateTime(2080, 4, 1), "4101001", 0m, 80m);

                // Ventas hasta junio: 700 en 2081 y 80 en 2080; agosto queda fuera.
                DataRow grupo = GrupoDelEstado(0);
                Assert.Equal(700m, Convert.ToDecimal(grupo["valor"]));
                Assert.Equal(80m, Convert.ToDecimal(grupo["valor2"]));
                // The group was created with idConcepto 0, so it has no linked note.
                Assert.Equal("Sin Notas", grupo["link"]);
                // Solo IFRS: deja fuera el comprobante tributario.
                Assert.Equal(200m, Convert.ToDecimal(GrupoDelEstado(2)["valor"]));
            });
        }

        [Fact]
        public void NotaIfrsConUnArchivoLoEnlazaYLoAbre()
        {
            EnPantalla(() =>
            {
                // Note files live in the separate ARCHIVOS database, keyed by ficha, so they are
                // cleared there.
                Ejecutar("DELETE FROM ConResultadoIfrsEnc WHERE tipo = 1; DELETE FROM PELDAREX_760000000_ARCHIVOS.dbo.ConArchivosNotas WHERE ficha = 77");
                // idConcepto 77 ties group 10 to note 77, the same code set in TxtCodigo below.
                Ejecutar("INSERT INTO ConResultadoIfrsEnc (tipo, codigo, descripcion, idConcepto, flujo) VALUES (1, 10, 'INGRESOS ORDINARIOS', 77, 0)");
                string ruta = Path.Combine(Path.GetTempPath(), "nota77.txt");
                File.WriteAllText(ruta, "Ingresos por ventas de mercaderias");
                using (var notas = new FrmNotasIfrs())
                {
                    notas.TxtCodigo.Value = 77;
                    // After the file is attached, the group's link text names the file and its
                    // archivo column identifies it for Leer_Archivo.
                    notas.Agregar_Archivo(ruta);
                    DataRow grupo = GrupoDelEstado(0);
                    Assert.Equal("Doble Click Abrir nota77.txt", grupo["link"]);
                    string leido = notas.Leer_Archivo(false, false, Convert.ToInt32(grupo["archivo"]));
                    // Leer_Archivo returns a path; its text must match what was written, which
                    // shows the stored content came back unchanged.
                    Assert.Equal("Ingresos por ventas de mercaderias", File.ReadAllText(leido));
                }
            });
        }

        [Fact]
        public void ValoresDelPresupuestoSeGuardanYSeReemplazan()
        {
            EnPantalla(() =>
            {
                Ejecutar("DELETE FROM preGrupos WHERE periodo = 2082; DELETE FROM preValores WHERE periodo = 2082");
                using (var grupo = new FrmPresupuestoGrupo())
                {
                    // The form reads the period and code from its controls, so they are filled
                    // before Grabar, which returns true when the group is saved.
                    Campo<DevComponents.Editors.IntegerInput>(grupo, "TxtPeriodo").Value = 2082;
                    Campo<TextBox>(grupo, "TxtCodigo").Text = "3000";
                    Campo<TextBox>(grupo, "TxtDescripcion").Text = "GASTOS GENERALES";
                    Campo<TextBox>(grupo, "TxtCuenta").Text = "5101001";
                    Assert.True(grupo.Grabar());
                }

                // ClsPresupuesto takes periodo and codigo as strings; LeerGrupo fills ctaitem with
                // the group's account.
                var leido = new ClsPresupuesto(Conexion) { periodo = "2082", codigo = "3000" };
                Assert.True(leido.LeerGrupo());
                Assert.Equal("5101001", leido.ctaitem);

                using (var valores = new FrmPresupuestoValores())
                {
                    Campo<DevComponents.Editors.IntegerInput>(valores, "TxtPeriodo").Value = 2082;
                    Campo<TextBox>(valores, "TxtGrupo").Text = "3000";
                    var grilla = Campo<DataGridView>(valores, "DgvValores");
                    // Row 0 is stored in the enepres column, as the final query shows; row 11 is
                    // the twelfth row.
                    grilla.Rows[0].Cells["presupuesto"].Value = 100m;
                    Assert.True(valores.Grabar());
                    // The second save changes row 0 and adds row 11. The count of 1 below proves
                    // it replaces the group's row rather than adding one.
                    grilla.Rows[0].Cells["presupuesto"].Value = 150m;
                    grilla.Rows[11].Cells["presupuesto"].Value = 40m;
                    Assert.True(valores.Grabar());
                    // Reloads from the database, so the 40 seen afterwards is the saved value and
                    // not what was typed into the grid.
                    valores.Leer();
                    Assert.Equal(40m, grilla.Rows[11].Cells["presupuesto"].Value);
                }

                Assert.Equal(1, Convert.ToInt32(Ejecutar("SELECT COUNT(*) FROM preValores WHERE periodo = 2082 AND grupo = 3000")));
                Assert.Equal(150m, Convert.ToDecimal(Ejecutar("SELECT enepres FROM preValores WHERE periodo = 2082 AND grupo = 3000")));
            });
        }

        [Fact]
        public void ValoresRealesDelPresupuestoSonLosDelPeriodoDeLosParametrosConMensaje()
        {
            EnPantalla(() =>
            {
                Ejecutar("DELETE FROM preGrupos WHERE periodo = 2082; DELETE FROM preValores WHERE periodo = 2082; DELETE FROM conComprobantes WHERE periodo = 2082");
                Ejecutar("INSERT INTO preGrupos (periodo, codigo, descripcion, cuenta) VALUES (2082, 3000, 'GASTOS GENERALES', '5101001')");
                // A 250 debit in March for item 1 and business unit 1 on the group's account; it
                // should reach marreal in the matching preValores row.
                Ejecutar("INSERT INTO conComprobantes (periodo, tipo, numero, linea, mes, fecha, cuenta, debe, haber, glosa_linea, item, uni_negocio) VALUES (2082, 1, 1, 1, 3, @p0, '5101001', 250, 0, 'Prueba', 1, 1)", new DateTime(2082, 3, 10));
                // conParametros is shared with other tests, so its period is saved here and
                // restored in the finally block even if the form fails.
                object periodo = Ejecutar("SELECT periodo FROM conParametros");
                Ejecutar("UPDATE conParametros SET periodo = 2082");
                try
                {
                    // Al mostrarse calcula los reales del periodo, avisa que termino y se cierra.
                    var reales = new FrmPresupuestoValoresReales();
                    // Showing the form starts its calculation, and DoEvents pumps the pending
                    // messages so that the work runs before the assertion.
                    reales.Show();
                    Application.DoEvents();
                }
                finally
                {
                    Ejecutar("UPDATE conParametros SET periodo = @p0", periodo);
                }

                Assert.Equal(250m, Convert.ToDecimal(Ejecutar("SELECT marreal FROM preValores WHERE periodo = 2082 AND grupo = 3000 AND item = 1 AND unineg = 1")));
            });
        }

        [Fact]
        public void GruposIfrsMuestranLasCuentasDelGrupoElegidoYGuardanSinLasFilasSinCodigo()
        {
            EnPantalla(() =>
            {
                Ejecutar("DELETE FROM ConResultadoIfrsEnc WHERE tipo = 3; DELETE FROM ConResultadoIfrsDet WHERE tipo = 3");
                Ejecutar("INSERT INTO ConResultadoIfrsEnc (tipo, codigo, descripcion, idConcepto, flujo) VALUES (3, 10, 'OPERACION', 0, 0)");
                Ejecutar("INSERT INTO ConResultadoIfrsEnc (tipo, codigo, descripcion, idConcepto, flujo) VALUES (3, 20, 'INVERSION', 0, 0)");
                Ejecutar("INSERT INTO ConResultadoIfrsDet (tipo, codigo, cuenta) VALUES (3, 20, '1200')");
                using (var grupos = new FrmGruposIfrs())
                {
                    grupos.Show();
                    // Index 2 selects tipo 3, matching the seeded groups; the next test uses index
                    // 1 for tipo 2.
                    Campo<ComboBox>(grupos, "CmbTipo").SelectedIndex = 2;
                    var grilla = Campo<DataGridView>(grupos, "DgvGrupos");
                    // Moving the current cell to the second group, code 20, loads its accounts
                    // into DgvCuentas; group 10 has none.
                    grilla.CurrentCell = grilla.Rows[1].Cells["codigo"];
                    Assert.Equal("1200", Campo<DataGridView>(grupos, "DgvCuentas").Rows[0].Cells["cuenta"].Value);
                    // A row with a null code; the count of 2 below shows Grabar skips it instead
                    // of failing.
                    grilla.Rows.Add(null, "SIN CODIGO", 0, 0);
                    Assert.True(grupos.Grabar());
                }

                Assert.Equal(2, Convert.ToInt32(Ejecutar("SELECT COUNT(*) FROM ConResultadoIfrsEnc WHERE tipo = 3")));
                Assert.Equal(20, Convert.ToInt32(Ejecutar("SELECT codigo FROM ConResultadoIfrsDet WHERE tipo = 3 AND cuenta = '1200'")));
            });
        }

        [Fact]
        public void GruposIfrsGrupoYCuentasDigitadosConTabSeGuardanMenosLaCuentaBorrada()
        {
            EnPantalla(() =>
            {
                Ejecutar("DELETE FROM ConResultadoIfrsEnc WHERE tipo = 2; DELETE FROM ConResultadoIfrsDet WHERE tipo = 2");
                using (var grupos = new FrmGruposIfrs())
                {
                    grupos.Show();
                    Campo<ComboBox>(grupos, "CmbTipo").SelectedIndex = 1;
                    // Como con el teclado: lo digitado en la celda actual y Tab; al final la primera cuenta elegida y Supr.
                    void Digitar(DataGridView grilla, string texto)
                    {
                        // BeginEdit(true) selects the cell text, the editing control takes the new
                        // text, and Tab commits it and moves to the next cell, as typing would.
                        grilla.BeginEdit(true);
                        grilla.EditingControl.Text = texto;
                        Llamar(grilla, "ProcessDialogKey", Keys.Tab);
                    }
                    var grilla = Campo<DataGridView>(grupos, "DgvGrupos");
                    grilla.CurrentCell = grilla.Rows[0].Cells["codigo"];
                    // The first Tab moves from codigo to the description cell, where CAPITAL is
                    // typed.
                    Digitar(grilla, "10");
                    Digitar(grilla, "CAPITAL");
                    var cuentas = Campo<DataGridView>(grupos, "DgvCuentas");
                    foreach (string cuenta in new[] { "3100", "3200" })
                    {
                        // Each account is typed on the last row, the row for new entries, so each
                        // one becomes a new row.
                        cuentas.CurrentCell = cuentas.Rows[cuentas.Rows.Count - 1].Cells["cuenta"];
                        Digitar(cuentas, cuenta);
                    }
                    // Only row 0 (3100) is selected before Delete, so only it is removed; 3200
                    // remains as the single stored account.
                    cuentas.ClearSelection();
                    cuentas.Rows[0].Selected = true;
                    Llamar(cuentas, "ProcessDataGridViewKey", new KeyEventArgs(Keys.Delete));
                    Assert.True(grupos.Grabar());
                }

                Assert.Equal("CAPITAL", Ejecutar("SELECT descripcion FROM ConResultadoIfrsEnc WHERE tipo = 2 AND codigo = 10"));
                Assert.Equal("3200", Ejecutar("SELECT MIN(cuenta) FROM ConResultadoIfrsDet WHERE tipo = 2 AND codigo = 10"));
                Assert.Equal(1, Convert.ToInt32(Ejecutar("SELECT COUNT(*) FROM ConResultadoIfrsDet WHERE tipo = 2")));
            });
        }

        [Fact]
        public void ResultadoAnualEligeElInformeSegunEstadoYFormato()
        {
            EnPantalla(() =>
            {
                // The expected report numbers hold only with this flag off, so it is set
                // explicitly.
                MdlVariables.panama = false;
                using (var estado = new FrmInformeResultadoAnual())
                {
                    Assert.Equal(15, estado.NumeroInforme());
                    Campo<RadioButton>(estado, "OptResumido").Checked = true;
                    Assert.Equal(16, estado.NumeroInforme());
                    // Tag 1: el balance clasificado, que lee los mismos datos.
                    estado.Tag = 1;
                    Assert.Equal(20, estado.NumeroInforme());
                    Campo<CheckBox>(estado, "ChkAcumulado").Checked = true;
                    Assert.Equal("1", estado.Datos()[3]);
                }
            });
        }
    }
}
