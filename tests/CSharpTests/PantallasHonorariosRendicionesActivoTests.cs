/*
 * Drives the accounting program's Windows Forms screens and their data classes against a real SQL
 * Server database: honoraria receipts and their centralization, fund and settlement lines, the
 * RINDEONLINE sync, fixed-asset masters, lookups, stock movements, the MINEDUC inventory sheet,
 * depreciation and certificate factors. Every test runs its body through EnPantalla, which sets
 * the shared connection string and login in MdlVariables and runs the body on an STA thread. Forms
 * are mostly built through Abrir, which runs their Load handler without showing them. Private
 * controls and methods are reached through the Campo and Llamar helpers, and each test clears and
 * seeds its own rows with Ejecutar before acting and asserting on the tables.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Contabilidad;
using Xunit;
using static CSharpTests.SentBaseDatos;

namespace CSharpTests
{
    /// <summary>
    /// Pantallas de honorarios, fondos y rendiciones y maestros de activo fijo: boletas
    /// (FrmHonorarios) listadas y centralizadas (FrmCentralizacionHonorarios), fondo y rendicion de
    /// dos lineas (FrmFondos, FrmRendicion) y los maestros de activo (FrmAfi*). Usan el año 2032.
    /// </summary>
    [Collection("SentBaseDatos")]
    public class PantallasHonorariosRendicionesActivoTests
    {
        /// <summary>
        /// Builds the form with the given Tag and invokes its handler named after the type plus
        /// "_Load", so the form gets the state its Load would set up without being shown.
        /// FrmRendicion reads the Tag to open an existing record, as the settlement test does with
        /// a one-element array holding the code. Any form whose handler is not named this way
        /// cannot use this helper.
        /// </summary>
        private static T Abrir<T>(object tag = null) where T : Form, new()
        {
            var frm = new T { Tag = tag };
            Llamar(frm, typeof(T).Name + "_Load", null, EventArgs.Empty);
            return frm;
        }

        /// <summary>
        /// Forms and their controls need a single-threaded apartment, so the test body runs on a
        /// new thread set to STA. The caller blocks in Join until that thread ends.
        /// </summary>
        private static void EnPantalla(Action prueba)
        {
            // These are shared static values that every screen and data class in the run reads, so
            // each test sets them again before touching any form.
            MdlVariables.StrCon = Conexion;
            MdlVariables.login_id = "admin";
            // An exception thrown on the worker thread would not reach xUnit by itself, so it is
            // captured here and rethrown on the test thread once Join returns.
            Exception error = null;
            var hilo = new System.Threading.Thread(() =>
            {
                try { prueba(); }
                catch (Exception ex) { error = ex; }
            });
            hilo.SetApartmentState(System.Threading.ApartmentState.STA);
            hilo.Start();
            hilo.Join();
            // The rethrow wraps the original as the inner exception, which keeps its stack trace
            // visible in the failure.
            if (error != null)
                throw new Exception(error.Message, error);
        }

        /// <summary>
        /// Two receipts are entered through FrmHonorarios, listed in the main menu grid, opened by
        /// double-click and then centralized into one voucher. The test checks the voucher totals
        /// and that both receipts are marked as posted.
        /// </summary>
        [Fact]
        public void BoletaSeIngresaListaYCentralizaEnUnComprobante()
        {
            EnPantalla(() =>
            {
                // Clears the test period's receipts, vouchers and chart of accounts plus both
                // provider accounts, so the counts and sums asserted below see only this test's
                // rows.
                Ejecutar("DELETE FROM honEncabezado WHERE periodo = 2032; DELETE FROM conComprobantes WHERE periodo = 2032; DELETE FROM conPlanCuentas WHERE periodo = 2032;" +
                         " DELETE FROM conCtacte WHERE rutcte IN (77100100, 77100200)");
                Ejecutar("INSERT INTO conCtacte (rutcte, digcte, nomcte) VALUES (77100100, '1', 'PRESTADOR UNO'), (77100200, '2', 'PRESTADOR DOS')");
                foreach (string cta in new[] { "4201001", "2105001", "2105002" })
                    Ejecutar("INSERT INTO conPlanCuentas (periodo, cuenta, descripcion, Naturaleza, Clase, Subclase, Imputacion) VALUES (2032, @p0, @p0, 1, 1, 1, 1)", cta);
                // Keeps the current gross, withholding and net accounts from conParametros so the
                // finally block can put them back after the test replaces them.
                object[] cuentas = { Ejecutar("SELECT honctabruto FROM conParametros"), Ejecutar("SELECT honctaretencion FROM conParametros"), Ejecutar("SELECT honctaliquido FROM conParametros") };
                Ejecutar("UPDATE conParametros SET honctabruto = '4201001', honctaretencion = '2105001', honctaliquido = '2105002'");
                try
                {
                    // Each array holds the provider RUT, document number, gross amount and
                    // withholding. Their nets are 100000 - 13750 = 86250 and 200000 - 27500 =
                    // 172500.
                    foreach (var boleta in new[] { new[] { "77100100", "15", "100000", "13750" }, new[] { "77100200", "16", "200000", "27500" } })
                    {
                        var frm = Abrir<FrmHonorarios>();
                        Campo<TextBox>(frm, "txtRutcte").Text = boleta[0];
                        Campo<TextBox>(frm, "txtNuminv").Text = boleta[1];
                        Campo<DevComponents.Editors.IntegerInput>(frm, "TxtPeriodo").Value = 2032;
                        // Index 2 is the month the later filter passes as "3", the March the
                        // listing comment refers to.
                        Campo<ComboBox>(frm, "CmbMes").SelectedIndex = 2;
                        Campo<DateTimePicker>(frm, "DtpFechaIng").Value = new DateTime(2032, 3, 10);
                        Campo<TextBox>(frm, "TxtBruto").Text = boleta[2];
                        Campo<TextBox>(frm, "TxtRetencion").Text = boleta[3];
                        Assert.True(frm.Grabar());
                    }

                    // La grilla de honorarios del menu (Listado Honorarios, marzo sin contabilizar, Filtrar) las lista con el liquido
                    var menu = new FrmMenuPrincipal();
                    // The menu's grid, combo and filter controls are private properties, so this
                    // lambda reads them by name through reflection.
                    Func<string, object> control = n => typeof(FrmMenuPrincipal).GetProperty(n, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(menu);
                    // Parametros and EncabezadoHon are private fields that the filter handler
                    // reads. They are filled here with new instances built on the test connection.
                    typeof(FrmMenuPrincipal).GetField("Parametros", BindingFlags.Instance | BindingFlags.NonPublic).SetValue(menu, new ClsParametrosCon(MdlVariables.StrCon));
                    typeof(FrmMenuPrincipal).GetField("EncabezadoHon", BindingFlags.Instance | BindingFlags.NonPublic).SetValue(menu, new ClsHonEncabezado(MdlVariables.StrCon));
                    // Clicking the "Listado Honorarios" item comes before setting the period,
                    // month and not-posted filters, so the filters are set on the panel it
                    // prepares. ButtonX6_Click then runs the filter.
                    Llamar(menu, "ButtonItem7_Click_1", null, EventArgs.Empty);
                    ((DevComponents.Editors.IntegerInput)control("TxtPeriodoHon")).Value = 2032;
                    ((ComboBox)control("CmbMesHon")).SelectedIndex = 2;
                    ((CheckBox)control("CheckNoConHon")).Checked = true;
                    Llamar(menu, "ButtonX6_Click", null, EventArgs.Empty);
                    var lista = (DataGridView)control("DgvListadoHonorarios");
                    Assert.Equal(2, lista.Rows.Count);
                    // Row 0 holds the first receipt's net, 86250, not its gross of 100000.
                    Assert.Equal(86250m, Convert.ToDecimal(lista.Rows[0].Cells["monto_total"].Value));

                    // y la abre con un doble clic
                    Llamar(menu, "DgvListadoHonorarios_CellDoubleClick", lista, new DataGridViewCellEventArgs(0, 1));
                    var abierta = (FrmHonorarios)Application.OpenForms["FrmHonorarios"];
                    Assert.Equal("172500", Campo<TextBox>(abierta, "TxtLiquido").Text);
                    abierta.Close();
                    var filtro = new Dictionary<string, string> { { "tipo", "1" }, { "periodo", "2032" }, { "mes", "3" }, { "FecIni", "01-03-2032" },
                        { "FecFin", "31-03-2032" }, { "Estado", "1" }, { "Contabilizado", "2" }, { "porfecdoc", "0" }, { "unineg", "0" }, { "origen", "0" } };

                    // Centralizar receives the period, month, voucher date, voucher description
                    // and a final flag, and returns the voucher number. The asserts rely on it
                    // being positive when a voucher was written.
                    var cen = Abrir<FrmCentralizacionHonorarios>();
                    int numero = cen.Centralizar(2032, 3, new DateTime(2032, 3, 31), "HONORARIOS MARZO", true);
                    Assert.True(numero > 0);
                    // The gross account is debited with 100000 + 200000 = 300000 and the
                    // withholding account is credited with 13750 + 27500 = 41250.
                    Assert.Equal(300000m, Convert.ToDecimal(Ejecutar("SELECT SUM(debe) FROM conComprobantes WHERE periodo = 2032 AND numero = @p0 AND cuenta = '4201001'", numero)));
                    Assert.Equal(41250m, Convert.ToDecimal(Ejecutar("SELECT SUM(haber) FROM conComprobantes WHERE periodo = 2032 AND numero = @p0 AND cuenta = '2105001'", numero)));
                    // The net account gets one line per receipt, so there are two lines in the
                    // voucher. Both receipts must then carry Contabilizado = 1 and this voucher
                    // number.
                    Assert.Equal(2, Convert.ToInt32(Ejecutar("SELECT COUNT(*) FROM conComprobantes WHERE periodo = 2032 AND numero = @p0 AND cuenta = '2105002'", numero)));
                    Assert.Equal(2, Convert.ToInt32(Ejecutar("SELECT COUNT(*) FROM honEncabezado WHERE periodo = 2032 AND Contabilizado = 1 AND num_compro = @p0", numero)));
                    // Once both receipts are posted, this month's filter through
                    // ClsHonEncabezado.Honorarios returns no rows.
                    Assert.Empty(new ClsHonEncabezado(MdlVariables.StrCon).Honorarios(filtro).Tables[0].Rows);
                }
                finally
                {
                    // Runs even when an assert fails, so the original account parameters go back
                    // to conParametros for later tests.
                    Ejecutar("UPDATE conParametros SET honctabruto = @p0, honctaretencion = @p1, honctaliquido = @p2", cuentas);
                }
            });
        }

        /// <summary>
        /// A fund type, a concept, a fund of 50000 and a two-line settlement are created through
        /// their forms. The test checks that the fund balance drops by the settled amount and comes
        /// back when the settlement is deleted.
        /// </summary>
        [Fact]
        public void FondoYRendicionDeDosLineasRebajanElSaldo()
        {
            EnPantalla(() =>
            {
                // Settlement tables are emptied in full, detail before header and header before
                // funds, because the later assert expects exactly one settlement in the grid.
                Ejecutar("DELETE FROM rendDetalle; DELETE FROM rendEncabezado; DELETE FROM rendFondos; DELETE FROM rendConceptos; DELETE FROM rendTipoFondo;" +
                         " DELETE FROM conPlanCuentas WHERE periodo = 2032 AND cuenta IN ('1102001', '4202001')");
                foreach (string cta in new[] { "1102001", "4202001" })
                    Ejecutar("INSERT INTO conPlanCuentas (periodo, cuenta, descripcion, Naturaleza, Clase, Subclase, Imputacion) VALUES (2032, @p0, @p0, 1, 1, 1, 1)", cta);
                var tipo = Abrir<FrmTipoFondos>();
                Campo<TextBox>(tipo, "TxtDescripcion").Text = "FONDO FIJO";
                Campo<TextBox>(tipo, "TxtCuenta").Text = "1102001";
                Assert.True(tipo.Grabar());
                var concepto = Abrir<FrmConceptosRendicion>();
                Campo<TextBox>(concepto, "TxtDescripcion").Text = "MOVILIZACION";
                Campo<TextBox>(concepto, "TxtCuenta").Text = "4202001";
                Assert.True(concepto.Grabar());

                var fondo = Abrir<FrmFondos>();
                // The fund's code is read from the form after Load, before Grabar, and the
                // settlement then points at it through that value.
                string codigoFondo = Campo<TextBox>(fondo, "TxtCodigo").Text;
                Campo<TextBox>(fondo, "TxtColaborador").Text = "77100100";
                // The fund type is linked by the code that FrmTipoFondos holds in TxtCodigo after
                // its Grabar.
                Campo<TextBox>(fondo, "TxtTipoFondo").Text = Campo<TextBox>(tipo, "TxtCodigo").Text;
                Campo<TextBox>(fondo, "TxtMonto").Text = "50000";
                Assert.True(fondo.Grabar());

                var rend = Abrir<FrmRendicion>();
                string codigo = Campo<TextBox>(rend, "txtCodigoRendicion").Text;
                Campo<TextBox>(rend, "TxtFondo").Text = codigoFondo;
                var lineas = Campo<DataGridView>(rend, "DgvDetalle");
                string cod = Campo<TextBox>(concepto, "TxtCodigo").Text;
                // Each added row carries the concept code, a blank cell, document type 33, the
                // document number, the RUT, a description and the amount. The two lines add up to
                // 12000 + 8000 = 20000.
                lineas.Rows.Add(cod, "", "33", "101", "77100200", "TAXI", "12000");
                lineas.Rows.Add(cod, "", "33", "102", "77100200", "BUS", "8000");
                // Bajo Mono el Leave del codigo llega dentro del EndEdit de la grilla: con el codigo sin cambiar no relee
                Llamar(rend, "txtCodigoRendicion_Leave", rend, EventArgs.Empty);
                Assert.True(rend.Grabar());
                // The fund balance is 50000 - 20000 = 30000 after the settlement is saved.
                Assert.Equal(30000m, Convert.ToDecimal(Ejecutar("SELECT saldo FROM rendFondos WHERE codigoFondo = @p0", codigoFondo)));

                // Abierta desde la grilla de rendiciones (Tag {codigo}) trae sus dos lineas y la diferencia
                var abierta = Abrir<FrmRendicion>(new[] { codigo });
                // The grid keeps a blank row for new entries, so one is taken off the row count to
                // get the two saved lines.
                Assert.Equal(2, Campo<DataGridView>(abierta, "DgvDetalle").Rows.Count - 1);
                Assert.Equal("30000", Campo<TextBox>(abierta, "TxtDiferencia").Text);
                // This filter dictionary passes zero or placeholder values for every criterion,
                // and with the settlement tables cleared above, exactly one header must come back.
                var filtro = new Dictionary<string, string> { { "fecIni", "01-01-0001" }, { "FecFin", "01-01-0001" }, { "rut", "0" }, { "fondo", "0" },
                    { "tipofondo", "0" }, { "estadoConta", "0" }, { "estado", "0" }, { "cuenta", "0" }, { "uninegocio", "0" }, { "item", "0" } };
                Assert.Single(new ClsRendEncabezado(MdlVariables.StrCon).grilla_Encabezado(filtro).Tables[0].Rows);

                // Eliminada, el fondo recupera su saldo
                Assert.True(abierta.Eliminar());
                // Eliminar on the reopened settlement gives the 20000 back, so the fund balance
                // returns to 50000.
                Assert.Equal(50000m, Convert.ToDecimal(Ejecutar("SELECT saldo FROM rendFondos WHERE codigoFondo = @p0", codigoFondo)));
            });
        }

        /// <summary>
        /// Calls ClsFondos.guardarFondo directly with a fractional amount and reads it back, to
        /// check that 1500.5 is stored in rendFondos.monto without being rounded or truncated.
        /// </summary>
        [Fact]
        public void FondoConMontoConDecimalesSeGraba()
        {
            EnPantalla(() =>
            {
                // The fund row with code 9032 is removed both before and after, so the insert does
                // not collide and no row is left behind.
                Ejecutar("DELETE FROM rendFondos WHERE codigoFondo = '9032'");
                // Como FrmFondos.Grabar con el monto 1500,5
                var fondo = new ClsFondos(MdlVariables.StrCon) { codigoFondo = "9032", fecha = new DateTime(2032, 3, 1), descripcionFondo = "CAJA CHICA",
                    colaborador = "77100100", codigoTipoFondo = "1", monto = 1500.5m, saldo = 1500.5m, estado = "0", nuevo = 1,
                    fecing = new DateTime(2032, 3, 1), fecmod = new DateTime(2032, 3, 1) };
                Assert.True(fondo.guardarFondo());
                Assert.Equal(1500.5m, Convert.ToDecimal(Ejecutar("SELECT monto FROM rendFondos WHERE codigoFondo = '9032'")));
                Ejecutar("DELETE FROM rendFondos WHERE codigoFondo = '9032'");
            });
        }

        /// <summary>
        /// Types a concept code into the new row of the settlement grid the way a keyboard user
        /// would, and checks that the concept description is filled in.
        /// </summary>
        [Fact]
        public void LineaDigitadaDeLaRendicionMuestraLaDescripcionDeSuConcepto()
        {
            EnPantalla(() =>
            {
                // Seeds concept 9032 directly, because the lookup done on leaving the cell reads
                // its description from rendConceptos.
                Ejecutar("DELETE FROM rendConceptos WHERE codigo = 9032; INSERT INTO rendConceptos (codigo, descripcion, cuenta) VALUES (9032, 'PEAJES', '4202001')");
                var rend = Abrir<FrmRendicion>();
                // The form is shown so the grid can host a real editing control, which BeginEdit
                // needs before EditingControl.Text can be set.
                rend.Show();
                var lineas = Campo<DataGridView>(rend, "DgvDetalle");
                // Como con el teclado: el concepto en la linea nueva y Tab
                lineas.CurrentCell = lineas.Rows[0].Cells["concepto"];
                lineas.BeginEdit(true);
                lineas.EditingControl.Text = "9032";
                // ProcessDialogKey with Tab commits the edit and leaves the cell, as the key
                // would. That is the point where nomConcepto is expected to read PEAJES.
                Llamar(lineas, "ProcessDialogKey", Keys.Tab);
                Assert.Equal("PEAJES", lineas.Rows[0].Cells["nomConcepto"].Value);
                rend.Close();
            });
        }

        /// <summary>
        /// Seeds a fund linked to RINDEONLINE fund 901 and an open RINDEONLINE settlement with one
        /// expense, then runs the menu's sync button. The test checks that a local settlement is
        /// created, its line is imported, and the remote settlement is closed and pointed at the
        /// local code.
        /// </summary>
        [Fact]
        public void SincronizaRindeTraeLaRendicionAlFondoYLaCierraConMensaje()
        {
            EnPantalla(() =>
            {
                Ejecutar("DELETE FROM rendDetalle; DELETE FROM rendEncabezado; DELETE FROM rendFondos; DELETE FROM rendConceptos;" +
                         " DELETE FROM conCtacte WHERE rutcte = 77100300");
                // The RINDEONLINE rows are deleted in child-to-parent order (expense, surrender,
                // business, user), matched by the same values inserted below.
                Ejecutar("DELETE FROM RINDEONLINE.dbo.expense WHERE description = 'PEAJE LO PRADO'; DELETE FROM RINDEONLINE.dbo.surrender WHERE title = 'PEAJES RUTA 68';" +
                         " DELETE FROM RINDEONLINE.dbo.business WHERE legalNumber = '779990000-1'; DELETE FROM RINDEONLINE.dbo.[user] WHERE email = 'rendidor@prueba.cl'");
                Ejecutar("INSERT INTO conCtacte (rutcte, digcte, nomcte, emacte) VALUES (77100300, '3', 'RENDIDOR', 'rendidor@prueba.cl')");
                Ejecutar("INSERT INTO rendConceptos (codigo, descripcion, cuenta, concepto_rindeonline) VALUES (7, 'PEAJES', '4202001', 'PEAJE')");
                // The fund's rindeOnline value of 901 is the fundId given to the remote surrender,
                // which is how the sync finds that this settlement belongs to local fund '9'.
                Ejecutar("INSERT INTO rendFondos (codigoFondo, monto, colaborador, codigoTipoFondo, rindeOnline) VALUES ('9', 50000, '77100300', '1', 901)");
                // En Rinde Online: la empresa, su usuario y una rendicion abierta del fondo 901 con un gasto
                Ejecutar("INSERT INTO RINDEONLINE.dbo.business (legalNumber) VALUES ('779990000-1')");
                Ejecutar("INSERT INTO RINDEONLINE.dbo.[user] (email) VALUES ('rendidor@prueba.cl')");
                Ejecutar("INSERT INTO RINDEONLINE.dbo.surrender (businessId, userId, fundId, surrenderDate, title, amount)" +
                         " SELECT b.id, u.id, 901, '05/03/2032', 'PEAJES RUTA 68', 4200 FROM RINDEONLINE.dbo.business b, RINDEONLINE.dbo.[user] u" +
                         " WHERE b.legalNumber = '779990000-1' AND u.email = 'rendidor@prueba.cl'");
                // The new surrender id is taken as MAX(id), and is then used both as the expense's
                // surrenderId and to find the imported local header.
                object rendicion = Ejecutar("SELECT MAX(id) FROM RINDEONLINE.dbo.surrender");
                Ejecutar("INSERT INTO RINDEONLINE.dbo.expense (surrenderId, documentType, documentNumber, documentRut, conceptId, amount, description)" +
                         " VALUES (@p0, 33, 5501, '76.100.100-1', 'PEAJE', 4200, 'PEAJE LO PRADO')", rendicion);

                // A fresh INI file with a unique name in the temp folder holds the RINDEONLINE
                // section, so the test never reads or overwrites a real configuration file.
                string ini = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "CONFIG_" + Guid.NewGuid().ToString("N") + ".INI");
                // The password is written as the hash from Cls_Utiles.GenerateHashMD5. The port is
                // the part after the comma in the test connection's DataSource, so that DataSource
                // must have the form "server,port".
                System.IO.File.WriteAllText(ini, "[RINDEONLINE]\r\nSERVIDOR=127.0.0.1\r\nUSER=sa\r\nPASS=" + new Cls_Utiles().GenerateHashMD5("peldarex") +
                    "\r\nPUERTO=" + new SqlConnectionStringBuilder(Conexion).DataSource.Split(',')[1] + "\r\nBASE=RINDEONLINE\r\n");
                MdlVariables.dirini = ini;
                // The company RUT matches the legalNumber of the seeded business, which is how the
                // remote rows are tied to this company.
                MdlVariables.rutCompletoEmpresa = "779990000-1";
                using (var menu = new FrmMenuPrincipal())
                {
                    // Lo que el inicio del programa deja en la ventana principal.
                    Llamar(menu, "carga_servicios_config");
                    // For each data object, the first private field of the same type whose name
                    // starts with "un" is set on the menu. Array.Find returns null when no field
                    // matches, and SetValue would then throw.
                    foreach (var campo in new object[] { new Clientes(MdlVariables.StrCon), new ClsFondos(MdlVariables.StrCon), new ClsRendEncabezado(MdlVariables.StrCon),
                        new ClsRendDetalle(MdlVariables.StrCon), new ClsConceptosRendicion(MdlVariables.StrCon), new ClsRindeOnline(MdlVariables.cnxRindeOnline) })
                        Array.Find(typeof(FrmMenuPrincipal).GetFields(BindingFlags.Instance | BindingFlags.NonPublic), f => f.FieldType == campo.GetType() && f.Name.StartsWith("un")).SetValue(menu, campo);
                    Llamar(menu, "btnSincronizaRindeOnline_Click", null, EventArgs.Empty);
                }
                System.IO.File.Delete(ini);
                // The local header is found by its idrindeonline, which holds the remote surrender
                // id converted to text.
                object codigo = Ejecutar("SELECT codigo FROM rendEncabezado WHERE idrindeonline = CONVERT(VARCHAR(50), @p0)", rendicion);
                Assert.Equal("9", Ejecutar("SELECT fondo FROM rendEncabezado WHERE codigo = @p0", codigo));
                // Concept 7 is the local concept whose concepto_rindeonline equals the expense's
                // conceptId 'PEAJE'. The remote document RUT '76.100.100-1' is stored as rutdoc
                // 76100100, without the dots or the check digit.
                Assert.Equal(4200m, Convert.ToDecimal(Ejecutar("SELECT SUM(monto) FROM rendDetalle WHERE codigorendicion = @p0 AND concepto = 7 AND rutdoc = 76100100", codigo)));
                // After the sync, the remote surrender has status "Cerrado" and prixusId equal to
                // the local settlement code.
                Assert.Equal("Cerrado", Ejecutar("SELECT status FROM RINDEONLINE.dbo.surrender WHERE id = @p0", rendicion));
                Assert.Equal(Convert.ToInt32(codigo), Convert.ToInt32(Ejecutar("SELECT prixusId FROM RINDEONLINE.dbo.surrender WHERE id = @p0", rendicion)));
            });
        }

        /// <summary>
        /// Saves one group, subgroup, state, person in charge and location through their FrmAfi
        /// forms, calling the private Grabar and Leer by name, and reads two of them back by code.
        /// </summary>
        [Fact]
        public void MaestrosDeActivoSeGrabanYLeen()
        {
            EnPantalla(() =>
            {
                // Subgroups are deleted before groups. Every master table starts empty, so each
                // first record gets id 1, which the later reads depend on.
                Ejecutar("DELETE FROM afiSubGrupo; DELETE FROM afiGrupo; DELETE FROM afiEstados; DELETE FROM afiResponsables; DELETE FROM afiUbicaciones; DELETE FROM afiTipoUbicacion");
                Ejecutar("INSERT INTO afiTipoUbicacion (id, nombre) VALUES (1, 'OFICINA')");
                var grupo = Abrir<FrmAfiGrupos>();
                // After Load on an empty afiGrupo, the form already proposes 1 as the next id.
                Assert.Equal("1", Campo<TextBox>(grupo, "TxtId").Text);
                Campo<TextBox>(grupo, "TxtNombre").Text = "MUEBLES";
                Assert.True((bool)Llamar(grupo, "Grabar"));

                var sub = Abrir<FrmAfiSubGrupos>();
                Campo<TextBox>(sub, "TxtGrupo").Text = "1";
                // Nuevo is called after TxtGrupo is set, so the new subgroup is numbered within
                // group 1. After Grabar, LblGrupo shows that group's name.
                Llamar(sub, "Nuevo");
                Campo<TextBox>(sub, "TxtNombre").Text = "ESCRITORIOS";
                Assert.True((bool)Llamar(sub, "Grabar"));
                Assert.Equal("MUEBLES", Campo<Label>(sub, "LblGrupo").Text);

                var estado = Abrir<FrmAfiEstados>();
                Campo<TextBox>(estado, "TxtNombre").Text = "NUEVO";
                Assert.True((bool)Llamar(estado, "Grabar"));

                var resp = Abrir<FrmAfiResponsables>();
                Campo<TextBox>(resp, "TxtNombre").Text = "JUAN PEREZ";
                Campo<TextBox>(resp, "TxtRut").Text = "11111111";
                Campo<TextBox>(resp, "TxtDv").Text = "1";
                Assert.True((bool)Llamar(resp, "Grabar"));

                var ubi = Abrir<FrmAfiUbicaciones>();
                Campo<TextBox>(ubi, "TxtNombre").Text = "BODEGA";
                Campo<TextBox>(ubi, "TxtTipoUbicacion").Text = "1";
                Assert.True((bool)Llamar(ubi, "Grabar"));

                // Releidos por su codigo
                var otra = Abrir<FrmAfiSubGrupos>();
                Campo<TextBox>(otra, "TxtGrupo").Text = "1";
                Campo<TextBox>(otra, "TxtId").Text = "1";
                Assert.True((bool)Llamar(otra, "Leer"));
                Assert.Equal("ESCRITORIOS", Campo<TextBox>(otra, "TxtNombre").Text);
                var r2 = Abrir<FrmAfiResponsables>();
                Campo<TextBox>(r2, "TxtId").Text = "1";
                Assert.True((bool)Llamar(r2, "Leer"));
                Assert.Equal("11111111", Campo<TextBox>(r2, "TxtRut").Text);
                // Location 1 must be stored with tipoUbicacion 1, the type seeded at the start,
                // because the form only received its code as text.
                Assert.Equal(1, Convert.ToInt32(Ejecutar("SELECT tipoUbicacion FROM afiUbicaciones WHERE id = 1")));
            });
        }

        /// <summary>Busca en la ayuda por la columna dada (como al escribir sobre ella y dar Enter) y devuelve su grilla.</summary>
        private static DataGridView Buscar(Form ayuda, string columna, string texto)
        {
            // Sets the private field colum, which FILTRAR reads, to the column index given as
            // text. Typing the text and calling FILTRAR then does the same search as Enter over
            // that column, and the lookup grid is returned.
            ayuda.GetType().GetField("colum", BindingFlags.Instance | BindingFlags.NonPublic).SetValue(ayuda, columna);
            Campo<TextBox>(ayuda, "txtBuscar").Text = texto;
            Llamar(ayuda, "FILTRAR");
            return Campo<DataGridView>(ayuda, "dgvAyuda");
        }

        /// <summary>
        /// Each fixed-asset lookup, shown with no matching rows, must accept a typed key without
        /// failing and then close on Escape while leaving retornoInteger at 0.
        /// </summary>
        [Fact]
        public void AyudasDeActivoSinFilasAceptanUnaTeclaYSeCierranConEscapeSinElegir()
        {
            EnPantalla(() =>
            {
                foreach (Form ayuda in new Form[] { new ayuAfiDepartamentos(), new ayuAfiEstados(), new ayuAfiGrupos(), new ayuAfiSubGrupos(), new ayuAfiResponsables(),
                                                    new ayuAfiTipoUbicacion(), new ayuAfiUbicaciones(), new ayuAfiMovimientos(), new ayuAnalisis() })
                {
                    // retornoInteger is shared across all lookups, so it is reset before each one.
                    // The assert below compares it with 0L.
                    MdlVariables.retornoInteger = 0;
                    ayuda.Show();
                    // Una busqueda por codigo sin coincidencias deja la grilla sin filas
                    var grilla = Buscar(ayuda, "0", "987654321");
                    Assert.Equal(0, grilla.Rows.Count);
                    Llamar(ayuda, "dgvAyuda_KeyPress", grilla, new KeyPressEventArgs('9'));
                    Llamar(ayuda, "dgvAyuda_KeyDown", grilla, new KeyEventArgs(Keys.Escape));
                    // Escape must dispose the lookup, not just hide it. The form name is passed as
                    // the message, so a failure shows which lookup stayed open.
                    Assert.True(ayuda.IsDisposed, ayuda.Name);
                    Assert.Equal(0L, MdlVariables.retornoInteger);
                }
            });
        }

        /// <summary>
        /// Shows three lookups that get rows from the seeded records with id 83, and checks that
        /// Escape closes each one without returning a selection, even with a current row.
        /// </summary>
        [Fact]
        public void AyudasConFilasSeCierranConEscapeSinElegir()
        {
            EnPantalla(() =>
            {
                // ayuBancos y ayuBienes arman su conexion con el servidor y la base de la empresa
                string puerto = Environment.GetEnvironmentVariable("SQLSERVER_PORT");
                // The server uses port 14330 unless the SQLSERVER_PORT environment variable gives
                // another.
                MdlVariables.mi_Servidor = "127.0.0.1," + (string.IsNullOrEmpty(puerto) ? "14330" : puerto);
                MdlVariables.bdempresa = "PELDAREX_760000000";
                MdlVariables.usuario = "sa";
                MdlVariables.pass = "peldarex";
                // Rows with id 83 are removed first, so the inserts below do not fail if a
                // previous run stopped before its cleanup.
                Ejecutar("DELETE FROM afiUbicaciones WHERE id = 83; DELETE FROM priSucursales WHERE codsuc = 83; DELETE FROM conBancos WHERE idbanco = 83; DELETE FROM acfBienes WHERE id = 83");
                Ejecutar("INSERT INTO priSucursales (codsuc, nomsuc) VALUES (83, 'CENTRAL')");
                Ejecutar("INSERT INTO afiUbicaciones (id, nombre, sucursal, tipoUbicacion) VALUES (83, 'PATIO NORTE', 83, 0)");
                Ejecutar("INSERT INTO conBancos (idbanco, nombre) VALUES (83, 'BANCO NORTE')");
                Ejecutar("INSERT INTO acfBienes (id, descripcion, vidaUtil, valorBien) VALUES (83, 'LOCAL', 5, 6000000)");
                foreach (Form ayuda in new Form[] { new ayuAfiUbicaciones(), new ayuBancos(), new ayuBienes() })
                {
                    // Como sus llamadores: el retorno en 0, y 0 al volver si no se eligio
                    MdlVariables.retornoInteger = 0;
                    ayuda.Show();
                    var grilla = Campo<DataGridView>(ayuda, "dgvAyuda");
                    // A current row must exist, otherwise Escape would not be tested against a
                    // lookup that has something it could return.
                    Assert.NotNull(grilla.CurrentRow);
                    Llamar(ayuda, "dgvAyuda_KeyDown", grilla, new KeyEventArgs(Keys.Escape));
                    Assert.True(ayuda.IsDisposed, ayuda.Name);
                    Assert.Equal(0L, MdlVariables.retornoInteger);
                }
                Ejecutar("DELETE FROM afiUbicaciones WHERE id = 83; DELETE FROM priSucursales WHERE codsuc = 83; DELETE FROM conBancos WHERE idbanco = 83; DELETE FROM acfBienes WHERE id = 83");
            });
        }

        /// <summary>
        /// For each lookup, the visible column titles after a search by the second column must
        /// match those shown on opening. For ayuAfiUbicaciones they must be its three named
        /// columns.
        /// </summary>
        [Fact]
        public void AyudasDeActivoMantienenSusColumnasTrasBuscar()
        {
            EnPantalla(() =>
            {
                Ejecutar("DELETE FROM afiUbicaciones WHERE id IN (83, 84); DELETE FROM priSucursales WHERE codsuc = 83");
                Ejecutar("INSERT INTO priSucursales (codsuc, nomsuc) VALUES (83, 'CENTRAL')");
                // Two locations whose names contain "PATIO" let the search on column "1" return
                // rows and not an empty grid.
                Ejecutar("INSERT INTO afiUbicaciones (id, nombre, sucursal, tipoUbicacion) VALUES (83, 'PATIO NORTE', 83, 0), (84, 'PATIO SUR', 83, 0)");
                foreach (Form ayuda in new Form[] { new ayuAfiUbicaciones(), new ayuAfiDepartamentos(), new ayuAfiEstados(), new ayuAfiGrupos(), new ayuAfiSubGrupos(),
                                                    new ayuAfiResponsables(), new ayuAfiTipoUbicacion(), new ayuAfiMovimientos(), new ayuAnalisis() })
                    using (ayuda)
                    {
                        ayuda.Show();
                        var grilla = Campo<DataGridView>(ayuda, "dgvAyuda");
                        // Compares visible header texts, not column counts, so a renamed or
                        // swapped column also fails the test.
                        Func<string[]> visibles = () => grilla.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).Select(c => c.HeaderText).ToArray();
                        string[] antes = visibles();
                        Assert.NotEmpty(antes);
                        // Buscar por la segunda columna deja las mismas columnas a la vista, con sus titulos
                        Buscar(ayuda, "1", "PATIO");
                        Assert.Equal(antes, visibles());
                        if (ayuda is ayuAfiUbicaciones)
                            Assert.Equal(new[] { "ID Ubicacion", "Nombre", "Sucursal" }, antes);
                    }
                Ejecutar("DELETE FROM afiUbicaciones WHERE id IN (83, 84); DELETE FROM priSucursales WHERE codsuc = 83");
            });
        }
        /// <summary>
        /// Repeats in code what the intake and movement screens save: an asset with 2 units in
        /// location 81, one unit moved to 82, then the MINEDUC sheet with one row per location.
        /// </summary>
        [Fact]
        public void ActivoSeIngresaSeMueveYSaleEnLaPlanillaMineduc()
        {
            EnPantalla(() =>
            {
                // Movements and stock are deleted before assets, and locations 81 and 82 are
                // recreated, so the sheet has exactly these two locations.
                Ejecutar("DELETE FROM afiMovimientos; DELETE FROM afiStock; DELETE FROM afiBienes; DELETE FROM afiUbicaciones WHERE id IN (81, 82)");
                Ejecutar("INSERT INTO afiUbicaciones (id, nombre, sucursal, tipoUbicacion) VALUES (81, 'SALA 1', 0, 0), (82, 'SALA 2', 0, 0)");
                // Como FrmAfiIngresoActivo.Grabar: el bien, su stock en la ubicacion y el movimiento de entrada
                var bien = new ClsAfiBienes { Nombre = "PIZARRA", Descripcion = "PIZARRA BLANCA", NumeroSerie = "", CodigoBarra = "B1",
                    CodigoInterno = "P-1", FechaCompra = new DateTime(2032, 2, 1), CostoCompra = 90000m, VidaUtil = 36, Grupo = 1, Subgrupo = 1,
                    Ubicacion = 81, Responsable = 1, Estado = 1, FechaUltimaDepreciacion = new DateTime(2032, 2, 1), PermiteMovimiento = true,
                    CuentaContable = "", Codbus = "", FechaIngreso = new DateTime(2032, 2, 1), Loging = "admin" };
                // The id comes from ObtenerUltimoId before Grabar, and stock and movements use the
                // same approach for their own ids.
                bien.Id = bien.ObtenerUltimoId();
                Assert.True(bien.Grabar());
                var stock = new ClsAfiStock { IdActivo = bien.Id, Ubicacion = 81, CantidadDisponible = 2, FechaUltimaActualizacion = DateTime.Now };
                stock.Id = stock.ObtenerUltimoId();
                Assert.True(stock.Grabar());
                // Como FrmAfiMovimientos: el movimiento y el stock de origen y de destino
                var mov = new ClsAfiMovimientos { IdActivo = bien.Id, UbicacionOrigen = 81, UbicacionDestino = 82, FechaMovimiento = new DateTime(2032, 3, 1),
                    Cantidad = 1, Responsable = 1, Notas = "TRASLADO", Motivo = 0 };
                mov.Id = mov.ObtenerUltimoId();
                Assert.True(mov.Grabar());
                // With Id 0, Leer locates the stock row by asset and location. The origin stock is
                // then reduced from 2 to 1.
                var origen = new ClsAfiStock { Id = 0, IdActivo = bien.Id, Ubicacion = 81 };
                Assert.True(origen.Leer());
                origen.CantidadDisponible -= 1;
                Assert.True(origen.Grabar());
                var destino = new ClsAfiStock { Id = 0, IdActivo = bien.Id, Ubicacion = 82, CantidadDisponible = 1, FechaUltimaActualizacion = DateTime.Now };
                // Location 82 has no stock row yet, so Leer returns false and the destination is
                // saved as a new row holding 1 unit.
                Assert.False(destino.Leer());
                destino.Id = destino.ObtenerUltimoId();
                Assert.True(destino.Grabar());

                MdlVariables.grupoInforme = 1;
                MdlVariables.rutempresa = "760000000";
                // DS_PlanillaInventarioMINEDUC reads grupoInforme and rutempresa from
                // MdlVariables, which are set just above. The "Bien" table must list location 81
                // before 82.
                DataTable planilla = bien.DS_PlanillaInventarioMINEDUC(2032, 0).Tables["Bien"];
                Assert.Equal(new[] { 81, 82 }, new[] { Convert.ToInt32(planilla.Rows[0]["ubicacion"]), Convert.ToInt32(planilla.Rows[1]["ubicacion"]) });
                Assert.Equal(1, Convert.ToInt32(Ejecutar("SELECT COUNT(*) FROM afiMovimientos WHERE idActivo = @p0 AND ubicacionDestino = 82", bien.Id)));
            });
        }
        /// <summary>
        /// Edits a saved move of 2 chairs from room 81 to room 82 so that it leaves room 83
        /// instead. The 2 chairs must go back to 81 and be taken from 83.
        /// </summary>
        [Fact]
        public void MovimientoEditadoAOtroOrigenDevuelveLaCantidadAlOrigenAnteriorConMensaje()
        {
            EnPantalla(() =>
            {
                Ejecutar("DELETE FROM afiMovimientos; DELETE FROM afiStock; DELETE FROM afiBienes; DELETE FROM afiUbicaciones WHERE id IN (81, 82, 83)");
                Ejecutar("INSERT INTO afiUbicaciones (id, nombre, sucursal, tipoUbicacion) VALUES (81, 'SALA 1', 0, 0), (82, 'SALA 2', 0, 0), (83, 'SALA 3', 0, 0)");
                Ejecutar("INSERT INTO afiBienes (id, nombre, fechaCompra, costoCompra, grupo, ubicacion) VALUES (1, 'SILLA', '20320201', 30000, 1, 82)");
                // cantidadMovida starts at 3, 2 and 4 for rooms 81, 82 and 83.
                Ejecutar("INSERT INTO afiStock (id, idActivo, ubicacion, cantidadDisponible, cantidadMovida, fechaUltimaActualizacion) VALUES (1, 1, 81, 3, 3, GETDATE()), (2, 1, 82, 2, 2, GETDATE()), (3, 1, 83, 4, 4, GETDATE())");
                // El traslado de 2 sillas de la sala 1 a la 2, ya grabado
                Ejecutar("INSERT INTO afiMovimientos (id, idActivo, ubicacionOrigen, ubicacionDestino, fechaMovimiento, cantidadMovida, responsable, notas, stock, motivo)" +
                         " VALUES (1, 1, 81, 82, '20320301', 2, 1, 'TRASLADO', 5, -1)");
                // Se abre, se le cambia el origen a la sala 3 (la misma cantidad) y se graba
                var frm = new FrmAfiMovimientos();
                // The form is filled by typing the movement id and calling Consulta, with no Load.
                // TxbOrigenStock is then set to room 83's 4 units.
                Campo<TextBox>(frm, "TxbID").Text = "1";
                Llamar(frm, "Consulta");
                Campo<TextBox>(frm, "TxbUbiOrigen").Text = "83";
                Campo<TextBox>(frm, "TxbOrigenStock").Text = "4";
                Llamar(frm, "Grabar");
                Func<int, int> stock = ubicacion => Convert.ToInt32(Ejecutar("SELECT cantidadMovida FROM afiStock WHERE idActivo = 1 AND ubicacion = @p0", ubicacion));
                // The expected values are 81: 3 + 2 = 5, 82 unchanged at 2, and 83: 4 - 2 = 2.
                Assert.Equal(new[] { 5, 2, 2 }, new[] { stock(81), stock(82), stock(83) });
            });
        }
        /// <summary>
        /// Raising a saved move from 2 to 3 units only needs the one extra unit to be available at
        /// the origin. Room 81 has 1 unit, so the change is saved.
        /// </summary>
        [Fact]
        public void MovimientoQueSubeLaCantidadDentroDelStockDelOrigenSeGrabaConMensaje()
        {
            EnPantalla(() =>
            {
                Ejecutar("DELETE FROM afiMovimientos; DELETE FROM afiStock; DELETE FROM afiBienes; DELETE FROM afiUbicaciones WHERE id IN (81, 82)");
                Ejecutar("INSERT INTO afiUbicaciones (id, nombre, sucursal, tipoUbicacion) VALUES (81, 'SALA 1', 0, 0), (82, 'SALA 2', 0, 0)");
                Ejecutar("INSERT INTO afiBienes (id, nombre, fechaCompra, costoCompra, grupo, ubicacion) VALUES (1, 'SILLA', '20320201', 30000, 1, 82)");
                Ejecutar("INSERT INTO afiStock (id, idActivo, ubicacion, cantidadDisponible, cantidadMovida, fechaUltimaActualizacion) VALUES (1, 1, 81, 1, 1, GETDATE()), (2, 1, 82, 2, 2, GETDATE())");
                Ejecutar("INSERT INTO afiMovimientos (id, idActivo, ubicacionOrigen, ubicacionDestino, fechaMovimiento, cantidadMovida, responsable, notas, stock, motivo)" +
                         " VALUES (1, 1, 81, 82, '20320301', 2, 1, 'TRASLADO', 3, -1)");
                // De 2 a 3 sillas: la sala 1 tiene la que falta, aunque no las 3
                var frm = new FrmAfiMovimientos();
                Campo<TextBox>(frm, "TxbID").Text = "1";
                Llamar(frm, "Consulta");
                // After Consulta, TxbOrigenStock shows the origin's current stock of 1, not the 2
                // already moved.
                Assert.Equal("1", Campo<TextBox>(frm, "TxbOrigenStock").Text);
                Campo<TextBox>(frm, "TxbCantidad").Text = "3";
                Llamar(frm, "Grabar");
                Assert.Equal(3, Convert.ToInt32(Ejecutar("SELECT cantidadMovida FROM afiMovimientos WHERE id = 1")));
            });
        }
        /// <summary>
        /// A new move, marked by "*" in TxbID, from a room that has no stock row for the asset.
        /// Saving must create both the origin and destination rows.
        /// </summary>
        [Fact]
        public void MovimientoNuevoSinFilaDeStockEnElOrigenGrabaElOrigenYElDestinoConMensaje()
        {
            EnPantalla(() =>
            {
                Ejecutar("DELETE FROM afiMovimientos; DELETE FROM afiStock; DELETE FROM afiBienes; DELETE FROM afiUbicaciones WHERE id IN (81, 82)");
                Ejecutar("INSERT INTO afiUbicaciones (id, nombre, sucursal, tipoUbicacion) VALUES (81, 'SALA 1', 0, 0), (82, 'SALA 2', 0, 0)");
                Ejecutar("INSERT INTO afiBienes (id, nombre, fechaCompra, costoCompra, grupo, ubicacion) VALUES (1, 'SILLA', '20320201', 30000, 1, 81)");
                // 1 de las 3 sillas que muestra la sala 1, que aun no tiene fila de stock del bien
                var frm = new FrmAfiMovimientos();
                Campo<TextBox>(frm, "TxbID").Text = "*";
                Campo<TextBox>(frm, "TxbIDActivo").Text = "1";
                Campo<TextBox>(frm, "TxbUbiOrigen").Text = "81";
                Campo<TextBox>(frm, "TxbOrigenStock").Text = "3";
                Campo<TextBox>(frm, "TxbUbiDestino").Text = "82";
                Campo<TextBox>(frm, "TxbDestinoStock").Text = "0";
                Campo<TextBox>(frm, "TxbCantidad").Text = "1";
                Campo<TextBox>(frm, "TxbResponsable").Text = "1";
                Llamar(frm, "Grabar");
                Func<int, int> stock = ubicacion => Convert.ToInt32(Ejecutar("SELECT cantidadDisponible FROM afiStock WHERE idActivo = 1 AND ubicacion = @p0", ubicacion));
                // The origin shows 3 units and 1 is moved, so the expected values are 81: 3 - 1 =
                // 2 and 82: 0 + 1 = 1.
                Assert.Equal(new[] { 2, 1 }, new[] { stock(81), stock(82) });
            });
        }
        /// <summary>
        /// Opens the MINEDUC designer from the menu and answers the "create file" prompt once. It
        /// builds a data band with two columns and saves, then prints the sheet and checks the
        /// rendered texts.
        /// </summary>
        [Fact]
        public void PlanillaMineducPreguntaUnaVezCreaSuFormatoYLoImprimeConLosBienes()
        {
            EnPantalla(() =>
            {
                string puerto = Environment.GetEnvironmentVariable("SQLSERVER_PORT");
                MdlVariables.mi_Servidor = "127.0.0.1," + (string.IsNullOrEmpty(puerto) ? "14330" : puerto);
                MdlVariables.bdempresa = "PELDAREX_760000000";
                MdlVariables.usuario = "sa";
                MdlVariables.pass = "peldarex";
                MdlVariables.rutempresa = "760000000";
                // The saved format named planillaInventarioMineduc is deleted, so the designer has
                // to ask for a new one.
                Ejecutar("DELETE FROM afiMovimientos; DELETE FROM afiStock; DELETE FROM afiBienes; DELETE FROM conFormatos WHERE nombre_archivo = 'planillaInventarioMineduc'");
                Ejecutar("INSERT INTO afiBienes (id, nombre, fechaCompra, costoCompra, grupo) VALUES (1, 'MESA', '20320201', 120000, 1), (2, 'NOTEBOOK', '20320301', 450000, 2)");
                // La pregunta "¿No Archivo desea Crear Uno?" se contesta Si la primera vez (No si se repite), y se cuenta
                var vistas = new HashSet<Form>();
                // Modal prompts block the test thread, so a WinForms Timer answers them from
                // inside their own message loop. The HashSet makes sure each modal form is counted
                // and answered once.
                var respuesta = new Timer { Interval = 200 };
                respuesta.Tick += (s, e) =>
                {
                    // The first prompt seen gets Yes and any later one gets No.
                    // Assert.Single(vistas) then checks that only one prompt was shown.
                    foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal && vistas.Add(f)).ToList())
                        f.DialogResult = vistas.Count == 1 ? DialogResult.Yes : DialogResult.No;
                };
                respuesta.Start();
                using (var menu = new FrmMenuPrincipal())
                {
                    // Activo Fijo, Inv MINEDUC: el diseñador; en el una banda de datos con nombre y costo, y Guardar
                    Llamar(menu, "BtnInvMINEDUC_Click", null, EventArgs.Empty);
                    // The designer opened by the menu is found among the open forms by its tipo of
                    // 5, the same number passed to ImprimirDocumento below.
                    var frm = Application.OpenForms.OfType<FrmDiseñadorDocumentos>().Single(f => f.tipo == 5);
                    var diseñador = Campo<Stimulsoft.Report.Design.StiDesignerControl>(frm, "_designerControl1");
                    // The data list is taken to be the designer's only multi-select ListBox. Items
                    // are matched after trimming, because their text may carry leading spaces.
                    var datos = diseñador.Controls.OfType<ListBox>().First(l => l.SelectionMode == SelectionMode.MultiExtended);
                    foreach (string columna in new[] { "Bien.nombre", "Bien.costoCompra" })
                        datos.SetSelected(datos.Items.Cast<string>().ToList().FindIndex(i => i.Trim() == columna), true);
                    var botones = diseñador.Controls.Cast<Control>().SelectMany(c => c.Controls.OfType<Button>()).ToList();
                    botones.First(b => b.Text == "Banda de datos").PerformClick();
                    botones.First(b => b.Text == "Guardar").PerformClick();
                    frm.Close();
                    respuesta.Stop();
                    Assert.Single(vistas);

                    // Informe MINEDUC, Imprimir: la planilla con los bienes del periodo
                    MdlVariables.periodoInforme = 2032;
                    MdlVariables.grupoInforme = 0;
                    Assert.True(menu.ImprimirDocumento(5));
                    var hoja = Application.OpenForms.Cast<Form>().Last(f => f.Text == "Informe MINEDUC");
                    var textos = hoja.Controls.OfType<Stimulsoft.Report.Viewer.StiViewerControl>().Single().Report.RenderedPages[0]
                        .Components.OfType<Stimulsoft.Report.Components.StiText>().Select(t => t.Text);
                    // The first page has the two headers, one row per asset, and a total of 120000
                    // + 450000 = 570000, with "." as the thousands separator.
                    Assert.Equal(new[] { "nombre", "costoCompra", "MESA", "120.000", "NOTEBOOK", "450.000", "Totales", "570.000" }, textos);
                    hoja.Close();
                }
            });
        }
        /// <summary>
        /// Saves a property through FrmIngresarBienes, reads it back by id, and runs the monthly
        /// depreciation for one month through ClsBienes.
        /// </summary>
        [Fact]
        public void BienSeIngresaYSeDepreciaPorMes()
        {
            EnPantalla(() =>
            {
                // Depreciation rows are deleted before properties, and the empty table makes the
                // form propose id 1.
                Ejecutar("DELETE FROM acfDepreciacion; DELETE FROM acfBienes");
                var frm = Abrir<FrmIngresarBienes>();
                Assert.Equal("1", Campo<TextBox>(frm, "TxtId").Text);
                Campo<TextBox>(frm, "TxtDescripcion").Text = "LOCAL COMERCIAL";
                Campo<TextBox>(frm, "TxtVidaUtil").Text = "5";
                Campo<TextBox>(frm, "TxtValorBien").Text = "6000000";
                Campo<TextBox>(frm, "TxtValorArriendo").Text = "350000";
                Assert.True(frm.Grabar());
                var leido = Abrir<FrmIngresarBienes>();
                Campo<TextBox>(leido, "TxtId").Text = "1";
                Assert.True(leido.Leer());
                Assert.Equal("6000000", Campo<TextBox>(leido, "TxtValorBien").Text);

                // Como FrmGeneraDepreciacion.procesar: periodo, mes y rango de bienes
                var bien = new ClsBienes(MdlVariables.StrCon) { Periodo = 2032, Mes = 4, BienDesde = 1, BienHasta = 99999, UniNegocio = 0 };
                Assert.True(bien.GeneraDepreciacion());
                var filtro = new Dictionary<string, string> { { "uninegocio", "0" }, { "idbien", "1" }, { "periodo", "2032" }, { "mes", "4" } };
                DataTable dep = new ClsFondos(MdlVariables.StrCon).grilla_Depreciaciones(filtro).Tables[0];
                // 6000000 over a life of 5 gives 6000000 / (5 × 12) = 100000 per month. The result
                // is read through ClsFondos.grilla_Depreciaciones.
                Assert.Equal(100000m, Convert.ToDecimal(dep.Rows[0]["depreciacion"]));
            });
        }
        /// <summary>
        /// Saves one factor for period 2032, then switches the period to check that each year loads
        /// its own values into the form.
        /// </summary>
        [Fact]
        public void FactoresDelCertificadoSeGrabanPorPeriodo()
        {
            EnPantalla(() =>
            {
                Ejecutar("DELETE FROM conFactores WHERE periodo IN (2032, 2033)");
                var frm = Abrir<FrmFactores1879>();
                Campo<DevComponents.Editors.IntegerInput>(frm, "TxtPeriodo").Value = 2032;
                Campo<DevComponents.Editors.DoubleInput>(frm, "TxtMes03").Value = 1.023;
                Assert.True(frm.Grabar());
                Campo<DevComponents.Editors.IntegerInput>(frm, "TxtPeriodo").Value = 2033;
                // Changing TxtPeriodo reloads the factors. 2033 has no row, so TxtMes03 shows 1,
                // and going back to 2032 brings back the 1.023 that was saved.
                Assert.Equal(1d, Campo<DevComponents.Editors.DoubleInput>(frm, "TxtMes03").Value);
                Campo<DevComponents.Editors.IntegerInput>(frm, "TxtPeriodo").Value = 2032;
                Assert.Equal(1.023d, Campo<DevComponents.Editors.DoubleInput>(frm, "TxtMes03").Value);
                // Exactly one row must exist for tipo 1 and period 2032, so the save neither
                // duplicates the year nor writes it under a different tipo.
                Assert.Equal(1, Convert.ToInt32(Ejecutar("SELECT COUNT(*) FROM conFactores WHERE tipo = 1 AND periodo = 2032")));
            });
        }
    }
}
