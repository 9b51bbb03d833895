/*
 * Tests the master tables against the test database, both through their classes and through their
 * screens. Each test clears the rows it uses before it starts and again at the end, so a rerun
 * starts from the same data. The rows use fixed codes: 991, type 99 and periods 2089 and 2091.
 * Screens are driven by reflection: Pantalla runs a form's Load handler, Escribir sets the text of
 * one of its control fields, and Pulsar runs a Click handler. Dialogo and the help tests show real
 * forms. Ejecutar, Campo and Llamar are called unqualified through the static import of
 * SentBaseDatos.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Reflection;
using Contabilidad;
using Xunit;
using static CSharpTests.SentBaseDatos;

namespace CSharpTests
{
    /// <summary>
    /// Las pantallas de las tablas maestras: cada una crea, cambia y elimina una fila por la clase que
    /// llama, con el control de uso donde la clase lo tiene; las reglas del plan de cuentas y una ayuda.
    /// </summary>
    [Collection("SentBaseDatos")]
    public class PantallasMaestrosTests
    {
        /// <summary>
        /// xUnit builds a new instance for each test, so this runs before every test.
        /// MdlVariables.StrCon is static, so every class built with MdlVariables.StrCon below uses
        /// the test connection.
        /// </summary>
        public PantallasMaestrosTests()
        {
            MdlVariables.StrCon = SentBaseDatos.Conexion;
        }

        /// <summary>
        /// Checks the whole life of one account: insert, read, update and the in-use check that
        /// blocks deleting its naturaleza.
        /// </summary>
        [Fact]
        public void PlanDeCuentasCreaCambiaYNoEliminaUnaCuentaConComprobantes()
        {
            // Clears period 2091 first so that Leer below cannot find a leftover row. The test
            // clears it again at the end.
            InformesContables.Limpiar(2091);
            // The account 1010001 sits at levels 1-1-1-1 (Naturaleza, Clase, Subclase,
            // Imputacion). Leer returning false proves it is new, so the following Grabar inserts
            // it.
            var cuenta = new ClsPlandeCuentas(MdlVariables.StrCon) { Periodo = 2091, Cuenta = "1010001", Descripcion = "CAJA", Naturaleza = 1, Clase = 1, Subclase = 1, Imputacion = 1 };
            Assert.False(cuenta.Leer());
            Assert.True(cuenta.Grabar());
            // A second object with only the key fields set. Leer fills in the rest, so the later
            // Grabar must update the existing row.
            var leida = new ClsPlandeCuentas(MdlVariables.StrCon) { Periodo = 2091, Cuenta = "1010001" };
            Assert.True(leida.Leer());
            leida.Descripcion = "CAJA CHICA";
            leida.Ifrs = "1010000";
            Assert.True(leida.Grabar());
            // Reads the row straight from the table to confirm that the update reached the
            // database.
            Assert.Equal("CAJA CHICA", Ejecutar("SELECT descripcion FROM conPlanCuentas WHERE periodo = 2091 AND cuenta = '1010001'"));

            // An in-memory plan with one naturaleza row (1000000 at 1-0-0-0) and the account under
            // it. CuentaEnUso is given this table and does not read the plan from the database.
            var plan = new DataTable();
            foreach (string c in new[] { "cuenta", "Naturaleza", "Clase", "Subclase", "Imputacion" }) plan.Columns.Add(c, c == "cuenta" ? typeof(string) : typeof(int));
            plan.Rows.Add("1000000", 1, 0, 0, 0);
            plan.Rows.Add("1010001", 1, 1, 1, 1);
            // With no vouchers yet, CuentaEnUso returns null for the naturaleza.
            Assert.Null(FrmPlandeCuentas.CuentaEnUso(plan, 2091, 1, 1, 0, 0, "1000000"));
            // Adds a voucher for 1010001 with amount 10. After this, CuentaEnUso returns the code
            // of the account that holds the voucher rather than null.
            InformesContables.Comprobante(2091, 1, 1, "1010001", "1010001", 10m);
            // La naturaleza no se elimina si una cuenta de ella tiene comprobantes.
            Assert.Equal("1010001", FrmPlandeCuentas.CuentaEnUso(plan, 2091, 1, 1, 0, 0, "1000000"));
            // Removes the period's rows, including the voucher added above.
            InformesContables.Limpiar(2091);
        }

        /// <summary>
        /// Eliminar_Clase must filter by period: the same class code exists in two years and only
        /// one may go.
        /// </summary>
        [Fact]
        public void EliminarUnaClaseDelPlanDejaLaMismaClaseDeOtroAño()
        {
            InformesContables.Limpiar(2089);
            InformesContables.Limpiar(2091);
            // Inserts the class 1010000 (level 1-1-0) with the same description in both 2089 and
            // 2091.
            foreach (int año in new[] { 2089, 2091 })
                InformesContables.Clasificacion("conPlanCuentas", año, "1010000", "ACTIVO CIRCULANTE", 1, 1, 0);
            // Como FrmPlandeCuentas.BtnEliminar_Click con una clase (nivel 2) del periodo 2091.
            var clase = new ClsPlandeCuentas(MdlVariables.StrCon) { Periodo = 2091, Cuenta = "1010000", Naturaleza = 1, Clase = 1 };
            // Deletes class 1 of naturaleza 1 in period 2091 only.
            Assert.True(clase.Eliminar_Clase(2091, 1));
            // Ejecutar returns null when the query finds no row, so null here means the 2091 row
            // is gone.
            Assert.Null(Ejecutar("SELECT descripcion FROM conPlanCuentas WHERE periodo = 2091 AND cuenta = '1010000'"));
            // The 2089 copy must still be there.
            Assert.Equal("ACTIVO CIRCULANTE", Ejecutar("SELECT descripcion FROM conPlanCuentas WHERE periodo = 2089 AND cuenta = '1010000'"));
            InformesContables.Limpiar(2089);
            InformesContables.Limpiar(2091);
        }

        /// <summary>Muestra el dialogo, comprueba que su boton Aceptar esta a la vista, escribe la descripcion y acepta.</summary>
        private static string Dialogo(System.Windows.Forms.Form frm, string descripcion)
        {
            // The using disposes the form even when an assertion fails inside it.
            using (frm)
            {
                // Show creates the window and its controls, so the checks on position and the
                // click below run against a visible form.
                frm.Show();
                var aceptar = frm.Controls["BtnAceptar"];
                Assert.Equal("Aceptar", aceptar.Text);
                // GetChildAtPoint at the button's center returns the control drawn there. If
                // another control covered the button, it would come back instead and the assertion
                // would fail.
                Assert.Same(aceptar, frm.GetChildAtPoint(new System.Drawing.Point(aceptar.Left + aceptar.Width / 2, aceptar.Top + aceptar.Height / 2)));
                // The description goes into TextBox2 before the click, so Aceptar saves what was
                // typed.
                frm.Controls["TextBox2"].Text = descripcion;
                ((System.Windows.Forms.Button)aceptar).PerformClick();
                // The dialog leaves its result in Tag as a string. It is read before the using
                // disposes the form. If Tag is not a string, the result is null.
                return frm.Tag as string;
            }
        }

        /// <summary>
        /// Each dialog receives its context as a string array in Tag and returns the new code in
        /// Tag.
        /// </summary>
        [Fact]
        public void NuevoNivelYNuevaCuentaSeIngresanEnSusDialogos()
        {
            InformesContables.Limpiar(2091);
            // Como FrmPlandeCuentas.BtnNuevoNivel_Click (una naturaleza) y BtnNuevaCuenta_Click (una cuenta de la subclase 1-1-1).
            Assert.Equal("1", Dialogo(new FrmNuevaCuentaNivel { Tag = new[] { "1", "1", "2091", "0", "0", "0", "0" } }, "ACTIVO"));
            // The new account code is taken from the dialog's result rather than known in advance,
            // so it is passed to the query as @p0.
            string cuenta = Dialogo(new FrmNuevaCuenta { Tag = new[] { "1", "2091", "1", "1", "1", "0", "" } }, "CAJA");
            // The naturaleza row is found by its levels, Naturaleza 1 and Clase 0, not by an
            // account code.
            Assert.Equal("ACTIVO", Ejecutar("SELECT descripcion FROM conPlanCuentas WHERE periodo = 2091 AND Naturaleza = 1 AND Clase = 0"));
            Assert.Equal("CAJA", Ejecutar("SELECT descripcion FROM conPlanCuentas WHERE periodo = 2091 AND cuenta = @p0", cuenta));
            InformesContables.Limpiar(2091);
        }

        /// <summary>
        /// UltimoCodigo(plan, level, naturaleza, clase, subclase) gives the highest code already
        /// used at that level under the given parent. NivelCuenta gives the level of an account
        /// from its lower codes.
        /// </summary>
        [Fact]
        public void PlanDeCuentasProponeElCodigoSiguienteDeCadaNivel()
        {
            // Only the four level columns are needed; no account column is added.
            var plan = new DataTable();
            foreach (string c in new[] { "Naturaleza", "Clase", "Subclase", "Imputacion" }) plan.Columns.Add(c, typeof(int));
            plan.Rows.Add(1, 0, 0, 0);
            plan.Rows.Add(1, 2, 0, 0);
            plan.Rows.Add(1, 2, 3, 0);
            plan.Rows.Add(1, 2, 3, 7);
            plan.Rows.Add(2, 5, 3, 9);
            // Level 1 looks at Naturaleza in every row, and the values are 1 and 2, so the result
            // is 2.
            Assert.Equal(2, FrmPlandeCuentas.UltimoCodigo(plan, 1, 0, 0, 0));
            // Level 2 under naturaleza 1 looks at the Clase values 0, 2, 2 and 2. The row 2-5-3-9
            // belongs to naturaleza 2 and is skipped, so the result is 2, not 5.
            Assert.Equal(2, FrmPlandeCuentas.UltimoCodigo(plan, 2, 1, 0, 0));
            // Level 4 under 1-2-3 looks at the Imputacion values 0 and 7, so the result is 7. The
            // 9 belongs to parent 2-5-3 and does not count.
            Assert.Equal(7, FrmPlandeCuentas.UltimoCodigo(plan, 4, 1, 2, 3));
            // Clase 2, subclase 3 and imputacion 0 give level 3. With imputacion 7 the level is 4.
            Assert.Equal(3, FrmPlandeCuentas.NivelCuenta(2, 3, 0));
            Assert.Equal(4, FrmPlandeCuentas.NivelCuenta(2, 3, 7));
        }

        /// <summary>Abre la pantalla T con su Load, como el menu.</summary>
        private static T Pantalla<T>() where T : System.Windows.Forms.Form, new()
        {
            // The Load handler is looked up by name, "<type name>_Load", as a non-public instance
            // method and called with a null sender. It runs without Show, so no window is shown.
            var frm = new T();
            frm.GetType().GetMethod(typeof(T).Name + "_Load", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(frm, new object[] { null, EventArgs.Empty });
            return frm;
        }

        /// <summary>
        /// Finds the control through the form's field of that name, public or not, and sets its
        /// Text. No key or validation events run.
        /// </summary>
        private static void Escribir(System.Windows.Forms.Form frm, string control, string texto)
        {
            ((System.Windows.Forms.Control)frm.GetType().GetField(control, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).GetValue(frm)).Text = texto;
        }

        /// <summary>
        /// Runs the handler "&lt;button&gt;_Click" directly, with a null sender and empty
        /// arguments, as if the button had been clicked.
        /// </summary>
        private static void Pulsar(System.Windows.Forms.Form frm, string boton)
        {
            frm.GetType().GetMethod(boton + "_Click", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(frm, new object[] { null, EventArgs.Empty });
        }

        /// <summary>
        /// The code is only written into the box: no Enter key and no Leave handler run. Grabar
        /// must still find the existing row and update it rather than insert a second one.
        /// </summary>
        [Fact]
        public void TipoDeComprobanteExistenteEscritoSinEnterSeActualizaConMensaje()
        {
            // Removes any leftover 991 row, then inserts it with description AJUSTE.
            SentBaseDatos.Ejecutar("DELETE FROM conTipoComprobante WHERE codigo = 991");
            SentBaseDatos.Ejecutar("INSERT INTO conTipoComprobante (codigo, descripcion) VALUES (991, 'AJUSTE')");
            using (var frm = Pantalla<FrmTipoComprobante>())
            {
                Escribir(frm, "TxtCodigo", "991");
                Escribir(frm, "TxtDescripcion", "AJUSTE ANUAL");
                Pulsar(frm, "BtnGrabar");
            }
            // One row for code 991 shows that Grabar updated the row rather than inserting a copy.
            Assert.Equal(1L, Convert.ToInt64(Ejecutar("SELECT COUNT(*) FROM conTipoComprobante WHERE codigo = 991")));
            Assert.Equal("AJUSTE ANUAL", Ejecutar("SELECT descripcion FROM conTipoComprobante WHERE codigo = 991"));
            SentBaseDatos.Ejecutar("DELETE FROM conTipoComprobante WHERE codigo = 991");
        }

        /// <summary>
        /// Escape closes the help form, and the value returned to the calling screen stays at 0.
        /// </summary>
        [Fact]
        public void AyudaDeTiposDeComprobanteCerradaConEscapeNoEligeNinguno()
        {
            string puerto = Environment.GetEnvironmentVariable("SQLSERVER_PORT");
            MdlVariables.mi_Servidor = "127.0.0.1," + (string.IsNullOrEmpty(puerto) ? "14330" : puerto);
            MdlVariables.bdempresa = "PELDAREX_760000000";
            MdlVariables.usuario = "sa";
            MdlVariables.pass = "peldarex";
            SentBaseDatos.Ejecutar("DELETE FROM conTipoComprobante WHERE codigo = 991");
            SentBaseDatos.Ejecutar("INSERT INTO conTipoComprobante (codigo, descripcion) VALUES (991, 'AJUSTE')");
            // Como FrmTipoComprobante.TxtCodigo_ButtonCustomClick: el retorno en 0, y 0 al volver si no se eligio.
            MdlVariables.retornoInteger = 0;
            // Show loads the grid from conTipoComprobante, which holds at least row 991.
            using (var ayuda = new ayuTipoComprobante())
            {
                ayuda.Show();
                var grilla = Campo<System.Windows.Forms.DataGridView>(ayuda, "dgvAyuda");
                // A current row exists, so Escape is pressed with an item selected. Even so, it
                // must not return that item.
                Assert.NotNull(grilla.CurrentRow);
                // Sends Escape to the grid's KeyDown handler as if pressed there.
                Llamar(ayuda, "dgvAyuda_KeyDown", grilla, new System.Windows.Forms.KeyEventArgs(System.Windows.Forms.Keys.Escape));
                // A form shown with Show is disposed when it closes, so IsDisposed shows that
                // Escape closed it.
                Assert.True(ayuda.IsDisposed);
            }
            // The value set to 0 before the help opened is still 0.
            Assert.Equal(0L, MdlVariables.retornoInteger);
            SentBaseDatos.Ejecutar("DELETE FROM conTipoComprobante WHERE codigo = 991");
        }

        /// <summary>
        /// A bank row is keyed by codban together with ctacorriente. Every lookup below sets both.
        /// </summary>
        [Fact]
        public void BancoSeCreaCambiaYElimina()
        {
            // Deletes any leftover 991 so that the first Leer returns false.
            SentBaseDatos.Ejecutar("DELETE FROM cobMisBancos WHERE codban = 991");
            var banco = new Bancos(MdlVariables.StrCon) { codban = "991", ctacorriente = "00-123" };
            Assert.False(banco.Leer());
            // Most fields are set as strings, including numeric ones such as month and year. Only
            // SaldoInicial is a decimal.
            banco.nomban = "BANCO PRUEBA"; banco.cuenta = "1010002"; banco.cuentaafecha = "0"; banco.mes = "1"; banco.agno = "2026";
            banco.itemgasto = "0"; banco.tipodocto = "0"; banco.SaldoInicial = 1500.5m;
            Assert.True(banco.Grabar());
            var leido = new Bancos(MdlVariables.StrCon) { codban = "991", ctacorriente = "00-123" };
            Assert.True(leido.Leer());
            // The opening balance comes back as exactly 1500.5.
            Assert.Equal(1500.5m, leido.SaldoInicial);
            leido.nomban = "BANCO CAMBIADO";
            Assert.True(leido.Grabar());
            // Counts rows that have both the code and the new name, so a second insert instead of
            // an update would give 2.
            Assert.Equal(1L, Convert.ToInt64(Ejecutar("SELECT COUNT(*) FROM cobMisBancos WHERE codban = 991 AND nomban = 'BANCO CAMBIADO'")));
            Assert.True(leido.Borrar());
            // A fresh object shows the row is gone from the database, not only from the deleted
            // object.
            Assert.False(new Bancos(MdlVariables.StrCon) { codban = "991", ctacorriente = "00-123" }.Leer());
        }

        /// <summary>
        /// FormaPago sets the code as a string. ClsDatosPago reads the same row with an integer
        /// code.
        /// </summary>
        [Fact]
        public void FormaDePagoSinUsoSeElimina()
        {
            SentBaseDatos.Ejecutar("DELETE FROM VenCondicionPago WHERE codpag = 991");
            var pago = new FormaPago(MdlVariables.StrCon) { codpag = "991" };
            Assert.False(pago.Leer());
            pago.nompag = "30 DIAS"; pago.candia = "30"; pago.tippag = "2";
            Assert.True(pago.Grabar());
            // The tippag stored as "2" through FormaPago comes back as the integer 2 through
            // ClsDatosPago.
            var datos = new ClsDatosPago(MdlVariables.StrCon) { codpag = 991 };
            Assert.True(datos.Leer());
            Assert.Equal(2, datos.tippag);
            var leido = new FormaPago(MdlVariables.StrCon) { codpag = "991" };
            Assert.True(leido.Leer());
            leido.nompag = "30 DIAS FECHA FACTURA";
            // The result of this update is not checked. Only Uso and Borrar are checked
            // afterwards.
            leido.Grabar();
            // Uso returns an empty string when nothing refers to the payment term.
            Assert.Equal("", leido.Uso());
            Assert.True(leido.Borrar());
            Assert.False(new FormaPago(MdlVariables.StrCon) { codpag = "991" }.Leer());
        }

        /// <summary>
        /// Checks an item's update through the isondatabase flag, and its in-use check through
        /// conComprobantes.
        /// </summary>
        [Fact]
        public void ItemSeCambiaPorLaMarcaYNoSeEliminaSiLoUsaUnComprobante()
        {
            SentBaseDatos.Ejecutar("DELETE FROM conItem WHERE codigo = 991");
            // Clears voucher lines that use item 991 so that Uso starts out false.
            SentBaseDatos.Ejecutar("DELETE FROM conComprobantes WHERE item = 991");
            // Without the flag, Grabar inserts the new item 991.
            var item = new ClsPresupuesto(MdlVariables.StrCon) { coditem = "991", nomgrupo = "ARRIENDOS", ctaitem = "", activo = "1" };
            Assert.True(item.Grabar());
            // FrmItem elige el item de su lista: la marca hace que Grabar actualice.
            var elegido = new ClsPresupuesto(MdlVariables.StrCon) { coditem = "991", nomgrupo = "ARRIENDOS OFICINA", ctaitem = "", activo = "1", isondatabase = true };
            // The same code with a new description and isondatabase true. The SELECT shows that
            // the row was changed.
            Assert.True(elegido.Grabar());
            Assert.Equal("ARRIENDOS OFICINA", Ejecutar("SELECT descripcion FROM conItem WHERE codigo = 991"));
            Assert.False(elegido.Uso());
            // A voucher line that points at item 991 is enough to make Uso true, even for a new
            // object that has only coditem set.
            SentBaseDatos.Ejecutar("INSERT INTO conComprobantes (periodo, tipo, numero, linea, item) VALUES (2091, 1, 991, 1, 991)");
            Assert.True(new ClsPresupuesto(MdlVariables.StrCon) { coditem = "991" }.Uso());
            // The voucher line is removed before Borrar, so the item is no longer in use when it
            // is deleted.
            SentBaseDatos.Ejecutar("DELETE FROM conComprobantes WHERE item = 991");
            Assert.True(elegido.Borrar());
            Assert.Null(Ejecutar("SELECT descripcion FROM conItem WHERE codigo = 991"));
        }

        /// <summary>
        /// An analysis type and one analysis under it. Deleting the analysis leaves its type in
        /// place.
        /// </summary>
        [Fact]
        public void AnalisisYSuTipoSeCreanCambianYEliminan()
        {
            SentBaseDatos.Ejecutar("DELETE FROM conAnalisis WHERE codigoAnalisis = 991");
            SentBaseDatos.Ejecutar("DELETE FROM conTipoAnalisis WHERE tipoAnalisis = 99");
            // LeerTipo and GrabarTipo work on the type row alone, keyed by tipo.
            var tipo = new Analisis(MdlVariables.StrCon) { tipo = "99" };
            Assert.False(tipo.LeerTipo());
            tipo.nomana = "PROYECTOS";
            // The result of GrabarTipo is not checked. The later LeerTipo proves that the type
            // exists.
            tipo.GrabarTipo();
            var analisis = new Analisis(MdlVariables.StrCon) { tipo = "99", codana = "991" };
            Assert.False(analisis.Leer());
            analisis.nomana = "PROYECTO A"; analisis.ctacontable = "1010001";
            analisis.Grabar();
            var leido = new Analisis(MdlVariables.StrCon) { tipo = "99", codana = "991" };
            Assert.True(leido.Leer());
            leido.nomana = "PROYECTO B";
            leido.Grabar();
            Assert.Equal("PROYECTO B", Ejecutar("SELECT descripcion FROM conAnalisis WHERE codigoAnalisis = 991"));
            // Uso returns an empty string when nothing refers to the analysis.
            Assert.Equal("", leido.Uso());
            Assert.True(leido.Borrar());
            Assert.False(new Analisis(MdlVariables.StrCon) { tipo = "99", codana = "991" }.Leer());
            // The type 99 still reads after its only analysis has been deleted.
            Assert.True(new Analisis(MdlVariables.StrCon) { tipo = "99" }.LeerTipo());
        }

        /// <summary>
        /// The same code under two types: Borrar must use both tipo and codana as the key.
        /// </summary>
        [Fact]
        public void AnalisisSeEliminaSoloEnSuTipo()
        {
            SentBaseDatos.Ejecutar("DELETE FROM conAnalisis WHERE codigoAnalisis = 991");
            // El mismo codigo 991 en dos tipos de analisis: se elimina el del tipo leido.
            SentBaseDatos.Ejecutar("INSERT INTO conAnalisis (tipoAnalisis, codigoAnalisis, descripcion) VALUES (98, 991, 'CENTRO A'), (99, 991, 'PROYECTO A')");
            var leido = new Analisis(MdlVariables.StrCon) { tipo = "99", codana = "991" };
            Assert.True(leido.Leer());
            // Deletes the row read for type 99 only.
            Assert.True(leido.Borrar());
            Assert.Null(Ejecutar("SELECT descripcion FROM conAnalisis WHERE tipoAnalisis = 99 AND codigoAnalisis = 991"));
            // The row for type 98 with the same code 991 must survive.
            Assert.Equal("CENTRO A", Ejecutar("SELECT descripcion FROM conAnalisis WHERE tipoAnalisis = 98 AND codigoAnalisis = 991"));
            SentBaseDatos.Ejecutar("DELETE FROM conAnalisis WHERE codigoAnalisis = 991");
        }

        /// <summary>
        /// Pressing Eliminar on the screens must leave rows that are in use in place.
        /// </summary>
        [Fact]
        public void AnalisisYFormaDePagoEnUsoNoSeEliminanConMensaje()
        {
            // One script clears all four tables. It runs both before and after the test.
            const string borrar = "DELETE FROM conAnalisis WHERE codigoAnalisis = 991; DELETE FROM conComprobantes WHERE analisis = 991;" +
                                  " DELETE FROM VenCondicionPago WHERE codpag = 991; DELETE FROM conCtacte WHERE rutcte = 99100100";
            SentBaseDatos.Ejecutar(borrar);
            // El analisis 991 en un comprobante y la forma de pago 991 en una cuenta corriente.
            SentBaseDatos.Ejecutar("INSERT INTO conAnalisis (tipoAnalisis, codigoAnalisis, descripcion) VALUES (99, 991, 'PROYECTO A');" +
                                       " INSERT INTO conComprobantes (periodo, tipo, numero, linea, analisis) VALUES (2091, 1, 991, 1, 991);" +
                                       " INSERT INTO VenCondicionPago (codpag, nompag) VALUES (991, '30 DIAS');" +
                                       " INSERT INTO conCtacte (rutcte, nomcte, codpag) VALUES (99100100, 'CLIENTE', 991)");
            // The analysis 991 of type 99 is written into the screen's boxes, and then Eliminar is
            // pressed.
            using (var frm = Pantalla<FrmAnalisis>())
            {
                Escribir(frm, "TxtTipo", "99");
                Escribir(frm, "TxtCodigo", "991");
                Pulsar(frm, "BtnEliminar");
            }
            // The payment term 991 is used by the customer 99100100 in conCtacte.
            using (var frm = Pantalla<FrmFormaPago>())
            {
                Escribir(frm, "TxtCodpag", "991");
                Pulsar(frm, "BtnEliminar");
            }
            // Both rows are still there, so neither screen deleted a row that is in use.
            Assert.Equal("PROYECTO A", Ejecutar("SELECT descripcion FROM conAnalisis WHERE codigoAnalisis = 991"));
            Assert.Equal("30 DIAS", Ejecutar("SELECT nompag FROM VenCondicionPago WHERE codpag = 991"));
            SentBaseDatos.Ejecutar(borrar);
        }

        /// <summary>
        /// A business unit is in use once a sale or purchase header refers to it.
        /// </summary>
        [Fact]
        public void UnidadDeNegocioConDocumentosEstaEnUso()
        {
            // Clears the unit and any header rows that point at it.
            SentBaseDatos.Ejecutar("DELETE FROM conUnidadNegocio WHERE idunineg = 991");
            SentBaseDatos.Ejecutar("DELETE FROM cyvEncabezado WHERE unidad_negocio = 991");
            var unidad = new UniNeg(MdlVariables.StrCon) { codcen = "991" };
            Assert.False(unidad.Leer());
            unidad.nomcen = "SUCURSAL NORTE"; unidad.coment = ""; unidad.activo = "1"; unidad.tipoAnalisis = "0"; unidad.Analisis = "0";
            Assert.True(unidad.Grabar());
            var leida = new UniNeg(MdlVariables.StrCon) { codcen = "991" };
            Assert.True(leida.Leer());
            leida.nomcen = "SUCURSAL NORTE 2";
            Assert.True(leida.Grabar());
            // With no headers yet, Uso returns an empty string.
            Assert.Equal("", leida.Uso());
            // A header row with unidad_negocio 991 and tipo_ingreso 2. After it is inserted, the
            // text from Uso contains "Ventas".
            SentBaseDatos.Ejecutar("INSERT INTO cyvEncabezado (tipo_ingreso, mes, periodo, tipo_documento, correlativo, unidad_negocio) VALUES (2, 1, 2091, 33, 99101, 991)");
            Assert.Contains("Ventas", leida.Uso());
            // The header is removed again so that Borrar runs on a unit that is no longer in use.
            SentBaseDatos.Ejecutar("DELETE FROM cyvEncabezado WHERE unidad_negocio = 991");
            Assert.True(leida.Borrar());
            Assert.False(new UniNeg(MdlVariables.StrCon) { codcen = "991" }.Leer());
        }

        /// <summary>
        /// The document help filters by the values in Tag, and Elegir writes the chosen document
        /// back into that dictionary and into MdlVariables.retornoInteger.
        /// </summary>
        [Fact]
        public void AyudaDeDocumentosDevuelveElDocumentoElegido()
        {
            SentBaseDatos.Ejecutar("DELETE FROM cyvEncabezado WHERE rut = 99100100");
            // Two documents from the same customer, period, month and type. The first has
            // tipo_ingreso 1 and number 4455; the second has tipo_ingreso 2 and number 7788.
            SentBaseDatos.Ejecutar("INSERT INTO cyvEncabezado (tipo_ingreso, mes, periodo, tipo_documento, correlativo, num_documento, rut) VALUES (1, 3, 2091, 33, 99102, 4455, 99100100)");
            SentBaseDatos.Ejecutar("INSERT INTO cyvEncabezado (tipo_ingreso, mes, periodo, tipo_documento, correlativo, num_documento, rut) VALUES (2, 3, 2091, 33, 99103, 7788, 99100100)");
            // Tipo_Ingreso "1" in the filter should leave only the first document in the grid. The
            // dictionary is kept so that its result can be read after the form is disposed.
            var filtro = new Dictionary<string, string> { { "Tipo_Ingreso", "1" }, { "Periodo", "0" }, { "Mes", "0" }, { "TipoDocto", "33" }, { "Desde", "2" }, { "Tipo_Filtro", "4" } };
            MdlVariables.retornoInteger = 0;
            using (var ayuda = new ayuDocDoctos { Tag = filtro, rutCte = "99100100" })
            {
                ayuda.Show();
                var grilla = (System.Windows.Forms.DataGridView)ayuda.GetType().GetField("dgvAyuda", BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).GetValue(ayuda);
                // Exactly one row shows that the tipo_ingreso 2 document was filtered out.
                Assert.Equal(1, grilla.Rows.Count);
                // Makes row 0 current so that Elegir picks it.
                grilla.CurrentCell = grilla.Rows[0].Cells[0];
                ayuda.GetType().GetMethod("Elegir", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(ayuda, null);
            }
            // Elegir adds the key Numero_Docto to the same dictionary, holding the chosen number
            // 4455 as a string.
            Assert.Equal("4455", filtro["Numero_Docto"]);
            // The correlativo of the chosen document, 99102, is returned in retornoInteger.
            Assert.Equal(99102L, MdlVariables.retornoInteger);
            SentBaseDatos.Ejecutar("DELETE FROM cyvEncabezado WHERE rut = 99100100");
        }

        /// <summary>
        /// Both help forms take the period in Tag and search their own table by description.
        /// </summary>
        [Fact]
        public void AyudasDelBalanceYDelEstadoDeResultadosEncuentranLaSubclasePorDescripcion()
        {
            InformesContables.Limpiar(2091);
            // Three levels in each table: naturaleza, clase and subclase, with codes such as
            // 100000, 110000 and 110100.
            InformesContables.Clasificacion("ConPlanBalanceClasificado", 2091, "100000", "ACTIVOS", 1, 0, 0);
            InformesContables.Clasificacion("ConPlanBalanceClasificado", 2091, "110000", "ACTIVO CIRCULANTE", 1, 1, 0);
            InformesContables.Clasificacion("ConPlanBalanceClasificado", 2091, "110100", "DISPONIBLE", 1, 1, 1);
            InformesContables.Clasificacion("ConPlanEstadoResultados", 2091, "400000", "RESULTADO", 4, 0, 0);
            InformesContables.Clasificacion("ConPlanEstadoResultados", 2091, "410000", "INGRESOS DE EXPLOTACION", 4, 1, 0);
            InformesContables.Clasificacion("ConPlanEstadoResultados", 2091, "410100", "VENTAS", 4, 1, 1);
            // Buscar por descripcion marca la subclase y cuenta un resultado.
            string Buscar(System.Windows.Forms.Form ayuda, string texto)
            {
                // Disposes the help form when the search is done.
                using (ayuda)
                {
                    ayuda.Show();
                    // The search text is in lower case while the descriptions are in upper case,
                    // so "disponible" must still find DISPONIBLE.
                    Campo<System.Windows.Forms.TextBox>(ayuda, "TextBox1").Text = texto;
                    // Runs the search handler directly with a null sender.
                    Llamar(ayuda, "Button1_Click", null, EventArgs.Empty);
                    // LblInfo reports the match count, for example "1 Resultados".
                    return Campo<System.Windows.Forms.Control>(ayuda, "LblInfo").Text;
                }
            }
            // In ConPlanBalanceClasificado only DISPONIBLE contains "disponible".
            Assert.Equal("1 Resultados", Buscar(new ayuBalanceClasificado { Tag = 2091 }, "disponible"));
            // In ConPlanEstadoResultados only VENTAS contains "ventas".
            Assert.Equal("1 Resultados", Buscar(new ayuEstadoResultado { Tag = 2091 }, "ventas"));
            InformesContables.Limpiar(2091);
        }
    }
}
