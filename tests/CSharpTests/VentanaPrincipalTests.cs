/*
 * Drives the main window through its own handlers rather than through a visible screen. Each test
 * seeds rows with Ejecutar, runs inside EnVentana, reaches private controls with Campo, fires
 * buttons with Clic or handlers with Llamar, and asserts on grid cells and text boxes. Window
 * objects live only on the STA thread EnVentana starts for each test. Database rows persist
 * between runs, so every test first deletes the keys it inserts. Tests that switch
 * permitirDecimales read its old value first and write it back in a finally block.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Contabilidad;
using Xunit;
using static CSharpTests.SentBaseDatos;

namespace CSharpTests
{
    /// <summary>
    /// La ventana principal: botones de la cinta que abren su pantalla, grillas de gastos, fondos,
    /// rendiciones, detalle de comprobantes y de compras y ventas, activo fijo y depreciaciones, y el inicio sin
    /// CONFIG.INI o sin servidor. Cada prueba va por el manejador que la ventana llama, en una ventana con lo que
    /// le deja Inicio. Usan el año 2095 (o el periodo de los parametros de la empresa) y ruts 9502xxxx.
    /// </summary>
    [Collection("SentBaseDatos")]
    public class VentanaPrincipalTests
    {
        public VentanaPrincipalTests()
        {
            // Points BD.ABD at the test catalog before each test; EnVentana then copies that
            // string into MdlVariables.StrCon.
            SentBaseDatos.Preparar();
        }

        /// <summary>Un clic en un boton de la cinta o de un panel, como lo da el usuario.</summary>
        private static void Clic(object boton)
        {
            // Un boton de una ventana que no esta a la vista no atiende PerformClick: se le da el clic directamente.
            if (boton is Button) typeof(Control).GetMethod("OnClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(boton, new object[] { EventArgs.Empty });
            else typeof(DevComponents.DotNetBar.BaseItem).GetMethod("RaiseClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(boton, null);
        }

        /// <summary>
        /// Corre la prueba en un hilo STA con la ventana principal (la instancia del programa) y los objetos que Inicio
        /// le deja; cierra lo que la prueba abra. Con mensajes, cada mensaje que se muestre se contesta con su primer boton (Si,
        /// Aceptar: el que toma Return) y su titulo queda en la lista.
        /// </summary>
        private static void EnVentana(Action<FrmMenuPrincipal> prueba, List<string> mensajes = null)
        {
            // The window's classes read the connection, company rut and login from these shared
            // statics, so they are set before the thread starts; "admin" is the same value the
            // seeded rows carry in their loging column.
            MdlVariables.StrCon = BD.ABD.CadenaConexion;
            MdlVariables.rutempresa = "760000000";
            MdlVariables.login_id = "admin";
            // The test body runs on another thread, so its exception is kept here and rethrown
            // after Join, where xUnit reports it as this test's failure.
            Exception error = null;
            var hilo = new System.Threading.Thread(() =>
            {
                // Forms already open before the test are recorded, so the cleanup at the end
                // disposes only the forms this test opened.
                var abiertas = Application.OpenForms.Cast<Form>().ToList();
                // A WinForms Timer ticks through this thread's message loop, so it fires every 300
                // ms only while messages are pumped, for example inside a modal dialog's loop or
                // DoEvents.
                var cierre = new Timer { Interval = 300 };
                cierre.Tick += (s, e) =>
                {
                    // The open forms are copied with ToList first because clicking or closing a
                    // dialog changes OpenForms while the loop is running.
                    foreach (Form m in Application.OpenForms.Cast<Form>().Where(x => x.Modal).ToList())
                    {
                        mensajes?.Add(m.Text);
                        // Answers with the first Button among the form's direct controls; a dialog
                        // with no such button is closed instead.
                        var primero = m.Controls.OfType<Button>().FirstOrDefault();
                        if (primero != null) primero.PerformClick(); else m.Close();
                    }
                };
                // The timer runs only when the caller passes a list, so without one nothing
                // answers a modal dialog.
                if (mensajes != null) cierre.Start();
                try
                {
                    // Gets the program's default FrmMenuPrincipal from the VB My.Forms object by
                    // reflection, because MyProject.Forms is not public; this is the same instance
                    // other code reaches through My.Forms.
                    var menu = (FrmMenuPrincipal)typeof(FrmMenuPrincipal).Assembly.GetType("Contabilidad.My.MyProject+MyForms")
                        .GetProperty("FrmMenuPrincipal").GetValue(typeof(FrmMenuPrincipal).Assembly.GetType("Contabilidad.My.MyProject")
                        .GetProperty("Forms", BindingFlags.Static | BindingFlags.NonPublic).GetValue(null));
                    // Fills the private fields with data classes built on the shared connection
                    // string; if a name here is misspelled, GetField returns null and SetValue
                    // throws.
                    foreach (var (nombre, valor) in new (string, object)[] {
                        ("Parametros", new ClsParametrosCon(MdlVariables.StrCon)), ("unFondo", new ClsFondos(MdlVariables.StrCon)),
                        ("unGasto", new ClsGastos(MdlVariables.StrCon)), ("unEncabezadoRendicion", new ClsRendEncabezado(MdlVariables.StrCon)),
                        ("unDetalleRendicion", new ClsRendDetalle(MdlVariables.StrCon)), ("EncabezadoHon", new ClsHonEncabezado(MdlVariables.StrCon)),
                        ("Comprobantes", new ClsComprobante(MdlVariables.StrCon)), ("myBD", new Contabilidad.BD(MdlVariables.StrCon)) })
                        typeof(FrmMenuPrincipal).GetField(nombre, BindingFlags.Instance | BindingFlags.NonPublic).SetValue(menu, valor);
                    // The parameters object is read once here, before any handler the test
                    // triggers.
                    Campo<ClsParametrosCon>(menu, "Parametros").Leer();
                    prueba(menu);
                    // If the test throws, this Dispose is skipped, but the timer stop and the
                    // cleanup loop below still run.
                    menu.Dispose();
                }
                catch (Exception ex) { error = ex; }
                cierre.Stop();
                // Disposes every form opened during the test, including documents or dialogs the
                // test left open.
                foreach (Form f in Application.OpenForms.Cast<Form>().Except(abiertas).ToList()) f.Dispose();
            });
            // WinForms controls need a single-threaded apartment, so the body runs on a dedicated
            // STA thread and Join blocks until it ends.
            hilo.SetApartmentState(System.Threading.ApartmentState.STA);
            hilo.Start();
            hilo.Join();
            // The inner exception's full text, including the stack trace from the STA thread,
            // becomes the failure message.
            if (error != null) throw new Exception(error.ToString());
        }

        /// <summary>
        /// ExecuteScalar returns the first column of the first row, so this is the period of the
        /// first conParametros row.
        /// </summary>
        private static int Periodo() => Convert.ToInt32(SentBaseDatos.Ejecutar("SELECT periodo FROM conParametros"));

        /// <summary>
        /// Each case pairs a private ribbon item field with the type name of the only form that
        /// clicking it may open.
        /// </summary>
        [Theory]
        [InlineData("BtnAbreCierraMes", "FrmAbreCierraMes")]
        [InlineData("BtnPerfiles", "FrmPerfiles")]
        [InlineData("BtnPlandeCuentas", "FrmPlandeCuentas")]
        [InlineData("ButtonItem8", "FrmImpHonorarios")]
        public void BotonDeLaCintaAbreSuPantallaYNingunaOtra(string boton, string pantalla)
        {
            EnVentana(menu =>
            {
                var antes = Application.OpenForms.Cast<Form>().ToList();
                Clic(Campo<object>(menu, boton));
                // Comparing against a one-element array means the test fails if the click opens no
                // form, a different form, or more than one.
                Assert.Equal(new[] { pantalla }, Application.OpenForms.Cast<Form>().Except(antes).Select(f => f.GetType().Name).ToArray());
            });
        }

        [Fact]
        public void DetalleDeComprasMuestraLosMontosDelMesDeLosParametros()
        {
            // The document is dated in January of the parameters period with mes 1. The grid must
            // list exactly its afecto and IVA amounts as two rows, so the zero exento amount must
            // not appear.
            int periodo = Periodo();
            // Deleting by the test rut first keeps reruns from adding a second copy of the
            // document.
            SentBaseDatos.Ejecutar("DELETE FROM cyvEncabezado WHERE rut = 95021006");
            SentBaseDatos.Ejecutar("INSERT INTO cyvEncabezado (tipo_ingreso, mes, periodo, tipo_documento, correlativo, num_documento, rut, fecha_ing, monto_afecto, monto_exento, monto_iva, monto_total) " +
                                   "VALUES (1, 1, @p0, 33, 95021, 77, 95021006, @p1, 1000, 0, 190, 1190)", periodo, new DateTime(periodo, 1, 10));
            EnVentana(menu =>
            {
                Clic(Campo<object>(menu, "BtnCyV_DetallesCuentas"));
                var filas = Campo<DataGridView>(menu, "dgvCyV_DetallesCuentas").Rows.Cast<DataGridViewRow>()
                    .Where(r => Convert.ToString(r.Cells["dgvCYV_DetallesCuentasRut"].Value) == "95021006").ToList();
                // Amounts are formatted with "0" so decimal columns compare as whole numbers; for
                // example 1000.00 becomes "1000".
                Assert.Equal(new[] { "AFECTO:1000", "IVA:190" }, filas.Select(r => r.Cells["dgvCYV_DetallesCuentasConcepto"].Value + ":" + Convert.ToDecimal(r.Cells["dgvCYV_DetallesCuentasMonto"].Value).ToString("0")).ToArray());
            });
        }

        [Fact]
        public void DetalleDeComprasAbreConDobleClickElDocumentoDeLaFila()
        {
            int periodo = Periodo();
            Ejecutar("DELETE FROM cyvEncabezado WHERE rut = 95021007");
            Ejecutar("INSERT INTO cyvEncabezado (tipo_ingreso, mes, periodo, tipo_documento, correlativo, num_documento, rut, fecha_ing, monto_afecto, monto_exento, monto_iva, monto_total) " +
                     "VALUES (1, 1, @p0, 34, 95022, 78, 95021007, @p1, 0, 500, 0, 500)", periodo, new DateTime(periodo, 1, 12));
            var mensajes = new List<string>();
            EnVentana(menu =>
            {
                Clic(Campo<object>(menu, "BtnCyV_DetallesCuentas"));
                var grilla = Campo<DataGridView>(menu, "dgvCyV_DetallesCuentas");
                int fila = grilla.Rows.Cast<DataGridViewRow>().First(r => Convert.ToString(r.Cells["dgvCYV_DetallesCuentasRut"].Value) == "95021007").Index;
                // The handler is called directly with column 0 and the seeded document's row
                // index, the same arguments a double click on that row would pass.
                Llamar(menu, "dgvCyV_DetallesCuentas_CellDoubleClick", grilla, new DataGridViewCellEventArgs(0, fila));
                // Single fails if the double click opens no document form or more than one.
                var documento = Application.OpenForms.OfType<FrmDocumentoscyv>().Single();
                Assert.Equal(new[] { "78", "95021007", "34" }, new[] { documento.txtNuminv.Text, documento.txtRutcte.Text, Convert.ToString(documento.Cmb_TipoDocto.SelectedValue) });
            }, mensajes);
            // The list stayed empty, so opening the document showed no modal message.
            Assert.Empty(mensajes);
        }

        [Fact]
        public void DetalleDeComprobantesSumaCadaLineaUnaVezAunqueLaCuentaEsteEnDosAños()
        {
            SentBaseDatos.Ejecutar("DELETE FROM conComprobantes WHERE periodo = 2095; DELETE FROM conPlanCuentas WHERE periodo IN (2094, 2095) AND cuenta = '1101095'");
            // Account 1101095 exists in both 2094 and 2095. If a line matched both plan rows, the
            // grid would show 4 rows and debe 474.000 instead of the expected 2 rows and 237.000.
            SentBaseDatos.Ejecutar("INSERT INTO conPlanCuentas (periodo, cuenta, descripcion) VALUES (2094, '1101095', 'CAJA'), (2095, '1101095', 'CAJA')");
            SentBaseDatos.Ejecutar("INSERT INTO conComprobantes (periodo, tipo, numero, linea, mes, fecha, cuenta, debe, haber, sistema) VALUES " +
                                   "(2095, 1, 1, 1, 5, '2095-05-10', '1101095', 237000, 0, 'CON'), (2095, 1, 1, 2, 5, '2095-05-10', '1101095', 0, 37000, 'CON')");
            EnVentana(menu =>
            {
                Clic(Campo<object>(menu, "btnDetallesComprobantes"));
                // The range dates are set before the range checkbox is checked, and the grid is
                // read right after checking it, with no further click.
                Campo<DateTimePicker>(menu, "dtpDetComIni").Value = new DateTime(2095, 5, 1);
                Campo<DateTimePicker>(menu, "dtpDetComFin").Value = new DateTime(2095, 5, 31);
                Campo<CheckBox>(menu, "chDetComRan").Checked = true;
                Assert.Equal(2, ((System.Data.DataTable)Campo<DataGridView>(menu, "dgvDetCom").DataSource).Rows.Count);
                Assert.Equal("237.000", Campo<TextBox>(menu, "txtDetComTotalDebe").Text);
                // Saldo is debe minus haber: 237000 − 37000 = 200000, shown with a dot as the
                // thousands separator.
                Assert.Equal("200.000", Campo<TextBox>(menu, "txtDetComTotalSaldo").Text);
            });
        }

        [Fact]
        public void GrillaGastosListaLosGastosDeHoy()
        {
            SentBaseDatos.Ejecutar("DELETE FROM rendGastos WHERE codigo IN (95021, 95022)");
            // One gasto is dated today and one yesterday. The grid must list 95021 and leave out
            // 95022, so it only shows today's gastos.
            SentBaseDatos.Ejecutar("INSERT INTO rendGastos (codigo, titulo, fecha, concepto, rut, tipoDocumento, numeroDocumento, monto, Estado, loging) VALUES " +
                                   "(95021, 'PEAJE', @p0, 0, '95021006', 33, 1, 4500, '1', 'admin'), (95022, 'AYER', @p1, 0, '95021006', 33, 2, 9999, '1', 'admin')",
                                   DateTime.Today, DateTime.Today.AddDays(-1));
            EnVentana(menu =>
            {
                Clic(Campo<object>(menu, "BtnGrillaGastos"));
                var codigos = Campo<DataGridView>(menu, "DgvGastos").Rows.Cast<DataGridViewRow>().Select(r => Convert.ToInt32(r.Cells["codigo"].Value)).ToList();
                Assert.Contains(95021, codigos);
                Assert.DoesNotContain(95022, codigos);
            });
        }

        [Fact]
        public void GrillaGastosSumaLosMontosConSusDecimales()
        {
            // conParametros is shared by every test, so its previous value is kept and restored in
            // the finally block.
            object decimales = SentBaseDatos.Ejecutar("SELECT permitirDecimales FROM conParametros");
            SentBaseDatos.Ejecutar("DELETE FROM rendGastos WHERE codigo IN (95023, 95024)");
            SentBaseDatos.Ejecutar("INSERT INTO rendGastos (codigo, titulo, fecha, concepto, rut, tipoDocumento, numeroDocumento, monto, Estado, loging) VALUES " +
                                   "(95023, 'TAXI', @p0, 0, '95021009', 33, 3, 1000.50, '1', 'admin'), (95024, 'TAXI', @p0, 0, '95021009', 33, 4, 1000.50, '1', 'admin')", DateTime.Today);
            SentBaseDatos.Ejecutar("UPDATE conParametros SET permitirDecimales = 'True'");
            try
            {
                EnVentana(menu =>
                {
                    Clic(Campo<object>(menu, "BtnGrillaGastos"));
                    Campo<TextBox>(menu, "TxtRutGasto").Text = "95021009";
                    // ButtonX17 is clicked after the rut is typed; the expected total covers only
                    // the two rows of rut 95021009.
                    Clic(Campo<object>(menu, "ButtonX17"));
                    // 1000.50 + 1000.50 = 2001.00, shown with a dot for thousands and a comma for
                    // decimals while permitirDecimales is 'True'.
                    Assert.Equal("2.001,00", Campo<TextBox>(menu, "TxtTotalGastos").Text);
                });
            }
            finally { SentBaseDatos.Ejecutar("UPDATE conParametros SET permitirDecimales = @p0", decimales); }
        }

        [Fact]
        public void FondosEmitidosListaElFondoDeHoyConSusRendiciones()
        {
            // The rendition that references the fund is deleted before the fund row itself.
            SentBaseDatos.Ejecutar("DELETE FROM rendEncabezado WHERE fondo = 'F95021'; DELETE FROM rendFondos WHERE codigoFondo = 'F95021'");
            SentBaseDatos.Ejecutar("INSERT INTO rendFondos (codigoFondo, fecha, descripcionFondo, colaborador, codigoTipoFondo, monto, estado, saldo) VALUES ('F95021', @p0, 'VIAJE', '95021006', '1', 50000, '0', 30000)", DateTime.Today);
            SentBaseDatos.Ejecutar("INSERT INTO rendEncabezado (codigo, fecha, fondo, rutcolaborador, totalrendicion, estado) VALUES (95021, @p0, 'F95021', '95021006', 20000, 0)", DateTime.Today);
            EnVentana(menu =>
            {
                Clic(Campo<object>(menu, "btnFondoEmitidos"));
                var fila = Campo<DataGridView>(menu, "dgvFondos").Rows.Cast<DataGridViewRow>().Single(r => Convert.ToString(r.Cells["codigoFondo"].Value) == "F95021");
                // The single rendition of 20000 against fund F95021 must appear as its total and
                // count.
                Assert.Equal(20000m, Convert.ToDecimal(fila.Cells["totalRendiciones"].Value));
                Assert.Equal(1, Convert.ToInt32(fila.Cells["cantidadRendiciones"].Value));
            });
        }

        [Fact]
        public void FondosEmitidosSumaMontosYSaldosConSusDecimales()
        {
            object decimales = SentBaseDatos.Ejecutar("SELECT permitirDecimales FROM conParametros");
            SentBaseDatos.Ejecutar("DELETE FROM rendFondos WHERE codigoFondo IN ('F95024', 'F95025')");
            SentBaseDatos.Ejecutar("INSERT INTO rendFondos (codigoFondo, fecha, descripcionFondo, colaborador, codigoTipoFondo, monto, estado, saldo) VALUES " +
                                   "('F95024', @p0, 'VIAJE', '95021009', '1', 1000.50, '0', 250.25), ('F95025', @p0, 'VIAJE', '95021009', '1', 1000.50, '0', 250.25)", DateTime.Today);
            SentBaseDatos.Ejecutar("UPDATE conParametros SET permitirDecimales = 'True'");
            try
            {
                EnVentana(menu =>
                {
                    Clic(Campo<object>(menu, "btnFondoEmitidos"));
                    Campo<TextBox>(menu, "txtColaboradorFondo").Text = "95021009";
                    Clic(Campo<object>(menu, "btnFiltrarFondos"));
                    // Montos: 1000.50 × 2 = 2001.00. Saldos: 250.25 × 2 = 500.50, shown as
                    // "500,50".
                    Assert.Equal("2.001,00", Campo<TextBox>(menu, "txtTotMontos").Text);
                    Assert.Equal("500,50", Campo<TextBox>(menu, "txtTotSaldos").Text);
                });
            }
            finally { SentBaseDatos.Ejecutar("UPDATE conParametros SET permitirDecimales = @p0", decimales); }
        }

        [Fact]
        public void RendDetalladaMuestraLasLineasDeLaRendicion()
        {
            // Detail lines are deleted before their header.
            SentBaseDatos.Ejecutar("DELETE FROM rendDetalle WHERE codigorendicion = 95022; DELETE FROM rendEncabezado WHERE codigo = 95022");
            SentBaseDatos.Ejecutar("INSERT INTO rendEncabezado (codigo, fecha, fondo, rutcolaborador, totalrendicion, estado) VALUES (95022, @p0, 'F95022', '95021006', 20000, 0)", DateTime.Today);
            SentBaseDatos.Ejecutar("INSERT INTO rendDetalle (codigorendicion, linea, tipodoc, numdoc, monto, cuenta) VALUES (95022, 1, 33, 101, 12000, '4101095'), (95022, 2, 33, 102, 8000, '4101095')");
            EnVentana(menu =>
            {
                Clic(Campo<object>(menu, "BtnRendDetallada"));
                // The grid's blank new row is skipped, since it has no codigo to convert.
                var montos = Campo<DataGridView>(menu, "dgvRendiciones").Rows.Cast<DataGridViewRow>().Where(r => !r.IsNewRow && Convert.ToInt32(r.Cells["codigo"].Value) == 95022)
                    .Select(r => Convert.ToInt32(r.Cells["linea"].Value) + ":" + Convert.ToDecimal(r.Cells["monto"].Value).ToString("0")).ToArray();
                Assert.Equal(new[] { "1:12000", "2:8000" }, montos);
            });
        }

        [Fact]
        public void ReembolsarEstaConLaGrillaDeRendicionesYReembolsaLaMarcadaConMensajes()
        {
            SentBaseDatos.Ejecutar("DELETE FROM rendDetalle WHERE codigorendicion = 95023; DELETE FROM rendEncabezado WHERE codigo = 95023");
            SentBaseDatos.Ejecutar("INSERT INTO rendEncabezado (codigo, fecha, fondo, rutcolaborador, totalrendicion, estado) VALUES (95023, @p0, 'F95023', '95021006', 5000, 0)", DateTime.Today);
            EnVentana(menu =>
            {
                Clic(Campo<object>(menu, "btnRendPendientes"));
                var grilla = Campo<DataGridView>(menu, "dgvRendiciones");
                // The Reembolsar button must sit on the same container as the pending renditions
                // grid.
                Assert.Same(grilla.Parent, Campo<Control>(menu, "BtnReembolsar").Parent);
                grilla.Rows.Cast<DataGridViewRow>().Single(r => !r.IsNewRow && Convert.ToInt32(r.Cells["codigo"].Value) == 95023).Cells["check"].Value = true;
                // The list passed below starts the timer, so any confirmation or result message is
                // answered with its first button.
                Clic(Campo<object>(menu, "BtnReembolsar"));
            }, new List<string>());
            // After the reimbursement, the marked rendition's estado must go from the seeded 0 to
            // 1.
            Assert.Equal(1, Convert.ToInt32(SentBaseDatos.Ejecutar("SELECT estado FROM rendEncabezado WHERE codigo = 95023")));
        }

        [Fact]
        public void ListarBienesMuestraLosBienesDelAñoConLosMotivosDeBaja()
        {
            SentBaseDatos.Ejecutar("DELETE FROM afiBienes WHERE id = 95021");
            SentBaseDatos.Ejecutar("INSERT INTO afiBienes (id, nombre, descripcion, codigoInterno, fechaIngreso, deBaja, loging) VALUES (95021, 'NOTEBOOK', 'NOTEBOOK', 'N-95', @p0, 0, 'admin')", DateTime.Today);
            EnVentana(menu =>
            {
                Clic(Campo<object>(menu, "BtnListarBienes"));
                Assert.Contains(95021, Campo<DataGridView>(menu, "DgvBienes").Rows.Cast<DataGridViewRow>().Select(r => Convert.ToInt32(r.Cells["id"].Value)));
                // Once the list loads, the bajas reason combo is expected to show "Venta".
                Assert.Equal("Venta", Campo<ComboBox>(menu, "CmbMotivo").Text);
            });
        }

        [Fact]
        public void DepreciacionesPorMesEmpiezanEnTodosYEneroEsElMesUno()
        {
            int periodo = Periodo();
            // Depreciation rows are deleted before the asset they belong to.
            SentBaseDatos.Ejecutar("DELETE FROM acfDepreciacion WHERE idBien = 95021; DELETE FROM acfBienes WHERE id = 95021");
            SentBaseDatos.Ejecutar("INSERT INTO acfBienes (id, descripcion, vidaUtil, valorBien) VALUES (95021, 'LOCAL', 5, 6000000)");
            SentBaseDatos.Ejecutar("INSERT INTO acfDepreciacion (idBien, periodo, mes, depreciacion) VALUES (95021, @p0, 1, 100000), (95021, @p0, 12, 100000)", periodo);
            EnVentana(menu =>
            {
                Clic(Campo<object>(menu, "btnVerDepreciaciones"));
                Campo<TextBox>(menu, "txtIdBienDepreciacion").Text = "95021";
                var grilla = Campo<DataGridView>(menu, "DgvDepreciaciones");
                // The grid is read again on each call, so the result reflects the most recent
                // filter.
                Func<int[]> meses = () => grilla.Rows.Cast<DataGridViewRow>().Where(r => !r.IsNewRow).Select(r => Convert.ToInt32(r.Cells["mes"].Value)).ToArray();
                Clic(Campo<object>(menu, "btnFiltrarDepreciacion"));
                // The first filter, with no month chosen, must list both months, 1 and 12.
                Assert.Equal(new[] { 1, 12 }, meses());
                Campo<ComboBox>(menu, "cmbMesDepreciacion").SelectedItem = "Enero";
                Clic(Campo<object>(menu, "btnFiltrarDepreciacion"));
                // Selecting "Enero" must keep only mes 1, so January is month 1 and not 0.
                Assert.Equal(new[] { 1 }, meses());
            });
        }

        [Fact]
        public void CompraGrabadaDesdeLaGrillaSeVeAlFiltrarYAlGrabarConMensaje()
        {
            // All 2095 purchases are deleted so the seeded document is row 0 after filtering.
            SentBaseDatos.Ejecutar("DELETE FROM cyvEncabezado WHERE periodo = 2095");
            SentBaseDatos.Ejecutar("INSERT INTO cyvEncabezado (tipo_ingreso, mes, periodo, tipo_documento, correlativo, num_documento, rut, fecha_ing, fecha_vto, monto_afecto, monto_exento, monto_iva, monto_total) " +
                                   "VALUES (1, 4, 2095, 33, 1, 501, 95021006, '2095-04-10', '2095-04-10', 1000, 0, 190, 1190)");
            EnVentana(menu =>
            {
                Clic(Campo<object>(menu, "BtnGrillaCompras"));
                Campo<NumericUpDown>(menu, "TxtAño").Value = 2095;
                // Index 3 must select the seeded row's month, mes 4, for it to appear as row 0.
                Campo<ComboBox>(menu, "CmbMes").SelectedIndex = 3;
                Clic(Campo<object>(menu, "BtnFiltrarCompraVenta"));
                var grilla = Campo<DataGridView>(menu, "DgvListadoCompraVentas");
                Llamar(menu, "DgvListadoCompraVentas_CellDoubleClick", grilla, new DataGridViewCellEventArgs(1, 0));
                var documento = Application.OpenForms.OfType<FrmDocumentoscyv>().Single();
                documento.TxtAfecto.Value = 2000;
                Llamar(documento, "BtnGrabar_Click", null, EventArgs.Empty);
                // 2380 is 2000 plus 380, the same 19% ratio as the seeded 190 on 1000; the grid
                // must show it after saving, without filtering again.
                Assert.Equal(2380m, Convert.ToDecimal(grilla.Rows[0].Cells["monto_total"].Value));
            }, new List<string>());
        }

        [Fact]
        public void ListadoHonorariosDejaLaGrillaDeComprasConSusDocumentos()
        {
            SentBaseDatos.Ejecutar("DELETE FROM cyvEncabezado WHERE periodo = 2095");
            SentBaseDatos.Ejecutar("INSERT INTO cyvEncabezado (tipo_ingreso, mes, periodo, tipo_documento, correlativo, num_documento, rut, fecha_ing, fecha_vto, monto_afecto, monto_exento, monto_iva, monto_total) " +
                                   "VALUES (1, 4, 2095, 33, 1, 502, 95021006, '2095-04-10', '2095-04-10', 1000, 0, 190, 1190)");
            EnVentana(menu =>
            {
                Clic(Campo<object>(menu, "BtnGrillaCompras"));
                Campo<NumericUpDown>(menu, "TxtAño").Value = 2095;
                Campo<ComboBox>(menu, "CmbMes").SelectedIndex = 3;
                Clic(Campo<object>(menu, "BtnFiltrarCompraVenta"));
                var grilla = Campo<DataGridView>(menu, "DgvListadoCompraVentas");
                Clic(Campo<object>(menu, "BtnListadoHonorarios"));
                // After the honorarios listing runs, the purchases grid must still hold the seeded
                // document with its total of 1190.
                Assert.Equal(1190m, Convert.ToDecimal(grilla.Rows[0].Cells["monto_total"].Value));
            }, new List<string>());
        }

        /// <summary>La ventana se muestra como al iniciar el programa (su Shown llama a Inicio), sin sesion leida.</summary>
        private static void Abrir(FrmMenuPrincipal menu)
        {
            // With an empty login no session is read, and the assertion requires the window to
            // have disposed itself.
            MdlVariables.login_id = "";
            menu.Show();
            // DoEvents processes the pending messages from Show, so Shown and its startup code run
            // before the check.
            Application.DoEvents();
            Assert.True(menu.IsDisposed);
        }

        [Fact]
        public void SinConfigIniElInicioAvisaUnaVezYTerminaConMensaje()
        {
            var mensajes = new List<string>();
            // The file is removed from the output folder; startup must show exactly one message.
            File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CONFIG.INI"));
            EnVentana(Abrir, mensajes);
            Assert.Single(mensajes);
        }

        [Fact]
        public void SinServidorElInicioAvisaLaConexionConMensaje()
        {
            var mensajes = new List<string>();
            string ini = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CONFIG.INI");
            // Un puerto donde no escucha nadie; la clave va cifrada como la guarda el sistema.
            File.WriteAllText(ini, "[CONEXION]\r\nSERVIDOR=127.0.0.1\r\nUSER=sa\r\nPASS=" + new Cls_Utiles().GenerateHashMD5("peldarex") + "\r\nPUERTO=1\r\n");
            // The finally block removes this file even if startup throws, so it doesn't affect
            // later tests.
            try { EnVentana(Abrir, mensajes); }
            finally { File.Delete(ini); }
            // Exactly one message must appear, and its title must be "Conexión".
            Assert.Equal(new[] { "Conexión" }, mensajes);
        }
    }
}
