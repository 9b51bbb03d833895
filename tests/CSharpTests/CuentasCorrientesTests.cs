/*
 * Drives the accounting program's options window and current-accounts form against the SQL Server
 * database at Conexion, and checks the resulting rows. The forms are never shown: reflection
 * reaches their private controls and invokes their Load and click handlers directly. Each UI test
 * runs on its own STA thread through EnPantalla. Modal dialogs the forms open are answered by
 * AlAbrir hooks that fire on Application.Idle and are disposed on that same thread. The helpers
 * set the shared MdlVariables globals and the main window's company before a form loads. Tests
 * that write either snapshot and restore whole tables with Reponer, or first clear the rows they
 * are about to use.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Contabilidad;
using Microsoft.VisualBasic.CompilerServices;
using Xunit;
using static CSharpTests.SentBaseDatos;

namespace CSharpTests
{
    /// <summary>
    /// Las opciones del sistema (FrmParametros: ClsParametrosCon y ClsParametrosRend) y las cuentas
    /// corrientes (FrmCuentasCorrientes: Clientes), por las clases que los formularios llaman, como
    /// btn_Grabar_Click y Grabar las llenan. La fila de conParametros se deja como estaba.
    /// </summary>
    [Collection("SentBaseDatos")]
    public class CuentasCorrientesTests
    {
        /// <summary>
        /// The tests expect the form to compute check digit "5" for this rut, so changing it means
        /// changing those expectations too. Every row with this rut is deleted before use.
        /// </summary>
        private const int Rut = 77200300;

        /// <summary>Vuelve a escribir las filas guardadas de la tabla.</summary>
        private static void Reponer(string tabla, DataTable filas)
        {
            using (var cnn = new SqlConnection(Conexion))
            {
                cnn.Open();
                new SqlCommand("DELETE FROM " + tabla, cnn).ExecuteNonQuery();
                string[] cols = filas.Columns.Cast<DataColumn>().Select(c => c.ColumnName).ToArray();
                foreach (DataRow fila in filas.Rows)
                {
                    var cmd = new SqlCommand("INSERT INTO " + tabla + " (" + string.Join(", ", cols) + ") VALUES (" +
                                             string.Join(", ", cols.Select((c, i) => "@p" + i)) + ")", cnn);
                    for (int i = 0; i < cols.Length; i++) cmd.Parameters.AddWithValue("@p" + i, fila[i]);
                    cmd.ExecuteNonQuery();
                }
            }
        }

        /// <summary>
        /// Covers public and non-public instance members, so private control fields and event
        /// handlers are reachable; static members are not.
        /// </summary>
        private const BindingFlags Miembros = BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public;

        /// <summary>El control del formulario, sea propiedad o campo.</summary>
        private static T Control<T>(object frm, string nombre)
        {
            // A property of that name is preferred. Otherwise the field is read. A name that is
            // neither makes GetField return null and the call throw NullReferenceException.
            PropertyInfo propiedad = frm.GetType().GetProperty(nombre, Miembros);
            return (T)(propiedad != null ? propiedad.GetValue(frm) : frm.GetType().GetField(nombre, Miembros).GetValue(frm));
        }

        private static void Llamar(object frm, string metodo, params object[] argumentos)
        {
            // The lookup is by name only, so an overloaded method throws AmbiguousMatchException
            // and a missing one throws NullReferenceException. Exceptions raised inside the
            // handler arrive wrapped in TargetInvocationException.
            frm.GetType().GetMethod(metodo, Miembros).Invoke(frm, argumentos);
        }

        /// <summary>La ventana principal (instancia por defecto de My.Forms) con la empresa de la sesion.</summary>
        private static FrmMenuPrincipal MenuPrincipal()
        {
            // Reads the non-public static My.MyProject.Forms so that the main window returned is
            // the default instance the VB My.Forms object hands out.
            object formularios = typeof(FrmParametros).Assembly.GetType("Contabilidad.My.MyProject").GetProperty("Forms", BindingFlags.Static | BindingFlags.NonPublic).GetValue(null);
            var menu = (FrmMenuPrincipal)formularios.GetType().GetProperty("FrmMenuPrincipal").GetValue(formularios);
            // A new Registro is built on every call from the current StrCon, so StrCon must
            // already be set. AbrirFicha sets it itself; callers of AbrirOpciones must set it
            // first.
            menu.unRegistro = new Registro(MdlVariables.StrCon) { nombrefantasia = "Empresa de prueba" };
            return menu;
        }

        /// <summary>Mientras un dialogo modal de tipo T esta abierto, hace con el lo que haria el usuario.</summary>
        private static readonly List<Form> dialogos = new List<Form>();

        /// <summary>
        /// Must be called before the code that opens the dialog, because ShowDialog blocks until
        /// the dialog closes. Its message loop raises Idle; on the first Idle where a visible T is
        /// open, the handler unhooks itself, runs the user's actions and records the dialog in
        /// dialogos for EnPantalla to dispose. If no such dialog ever opens, the handler stays
        /// hooked.
        /// </summary>
        private static void AlAbrir<T>(Action<T> usuario) where T : Form
        {
            EventHandler revisar = null;
            revisar = (s, e) =>
            {
                // Only a visible T counts, so the hook waits until ShowDialog has actually shown
                // the dialog.
                T dialogo = Application.OpenForms.OfType<T>().FirstOrDefault(f => f.Visible);
                if (dialogo == null) return;
                // Unhooked before acting, so the actions run once even though Idle keeps firing
                // while the dialog stays open.
                Application.Idle -= revisar;
                usuario(dialogo);
                dialogos.Add(dialogo);
            };
            Application.Idle += revisar;
        }

        /// <summary>Ejecuta la prueba en un hilo STA, como el del programa.</summary>
        private static void EnPantalla(Action prueba)
        {
            // An unhandled exception on a plain thread would end the process instead of failing
            // the test. It is therefore kept here and rethrown after Join, with the original as
            // InnerException.
            Exception error = null;
            var hilo = new System.Threading.Thread(() =>
            {
                try { prueba(); }
                catch (Exception ex) { error = ex; }
                // Los dialogos que la pantalla abrio y no libero se liberan en su hilo, no en el del recolector.
                dialogos.ForEach(d => d.Dispose());
                // dialogos is static and shared by all tests, so it is emptied so that the next
                // test does not dispose these dialogs again.
                dialogos.Clear();
            });
            // WinForms needs a single-threaded apartment, and the apartment state can only be set
            // before Start.
            hilo.SetApartmentState(System.Threading.ApartmentState.STA);
            hilo.Start();
            hilo.Join();
            if (error != null) throw new Exception(error.Message, error);
        }

        /// <summary>
        /// Herramientas > Opciones: FrmParametros con su Load, en una maquina con una impresora (la que Carga_Imp_Loc
        /// pondria en las listas). La ventana principal ya tiene la empresa (unRegistro).
        /// </summary>
        private static FrmParametros AbrirOpciones()
        {
            // Called only for its side effect of giving the main window the company before
            // FrmParametros_Load runs.
            MenuPrincipal();
            var frm = new FrmParametros();
            Control<ComboBox>(frm, "Cmb_Imp_Def").Items.Add("PDF");
            Control<ComboBox>(frm, "CmbImpEtiqueta").Items.Add("PDF");
            // The Load handler is invoked directly with a null sender, since the form is never
            // shown.
            Llamar(frm, "FrmParametros_Load", null, EventArgs.Empty);
            return frm;
        }

        [Fact]
        public void OpcionesDeDosPestañasSeGrabanConElBotonDeLaBarraConMensajeYSeVenAlReabrir()
        {
            // GetTempFileName creates a new empty file on each run and returns its path.
            MdlVariables.StrCon = Conexion;
            MdlVariables.dirini = System.IO.Path.GetTempFileName();
            // Both tables are snapshotted before any change so the finally block can restore them
            // even when an assertion fails.
            DataTable parametros = Leer("SELECT * FROM conParametros"), rendicion = Leer("SELECT * FROM rendParametros");
            try
            {
                EnPantalla(() =>
                {
                    using (var frm = AbrirOpciones())
                    {
                        // Pestaña "Mes y Documentos": el mes; pestaña "Centralización": IVA consolidado; la fecha fija.
                        Control<ComboBox>(frm, "CmbMes").SelectedIndex = 6;
                        Control<RadioButton>(frm, "RbtncyvIvaConsolidado").Checked = true;
                        Control<DateTimePicker>(frm, "DTPFecha").Value = new DateTime(2026, 3, 15);
                        Control<DateTimePicker>(frm, "DTPFecha").Checked = true;
                        var grabar = Control<DevComponents.DotNetBar.ButtonItem>(frm, "ButtonItem4");
                        // Checking the caption first makes a renamed or reordered toolbar item
                        // fail here instead of silently clicking the wrong button.
                        Assert.Equal("Grabar", grabar.Text);
                        // Raises the toolbar item's click through the non-public
                        // BaseItem.RaiseClick, so the form's handler for that item runs.
                        typeof(DevComponents.DotNetBar.BaseItem).GetMethod("RaiseClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(grabar, null);
                    }
                    // A fresh form reloads from the database, so these checks prove the values
                    // were stored and not merely kept in the controls.
                    using (var frm = AbrirOpciones())
                    {
                        Assert.Equal("Julio", Control<ComboBox>(frm, "CmbMes").Text);
                        Assert.True(Control<RadioButton>(frm, "RbtncyvIvaConsolidado").Checked);
                        Assert.Equal(new DateTime(2026, 3, 15), Control<DateTimePicker>(frm, "DTPFecha").Value.Date);
                    }
                });
                // Convert.ToInt32 turns each column, bit columns included, into a number. For
                // example, month 7 with consolidated VAT and the fixed date checked gives {7, 1,
                // 1}. Only the first row is read.
                Assert.Equal(new[] { 7, 1, 1 }, Leer("SELECT mes, cyvconiva, fechaFija FROM conParametros").Rows[0].ItemArray.Select(Convert.ToInt32).ToArray());
            }
            finally
            {
                Reponer("conParametros", parametros);
                Reponer("rendParametros", rendicion);
            }
        }

        [Fact]
        public void OpcionesDeUnaEmpresaSinFilaSeGrabanComoFilaNueva()
        {
            MdlVariables.StrCon = Conexion;
            DataTable parametros = Leer("SELECT * FROM conParametros");
            try
            {
                // With conParametros empty, ClsParametrosCon.Leer finds nothing and returns false,
                // so Grabar must insert a new row rather than update one.
                Leer("DELETE FROM conParametros");
                var nuevos = new ClsParametrosCon(MdlVariables.StrCon);
                Assert.False(nuevos.Leer());
                nuevos.Periodo = 2026;
                nuevos.Mes = 7;
                Assert.True(nuevos.Grabar());
                Assert.Equal(new[] { 2026, 7 }, Leer("SELECT periodo, mes FROM conParametros").Rows[0].ItemArray.Select(Convert.ToInt32).ToArray());
            }
            finally
            {
                Reponer("conParametros", parametros);
            }
        }

        /// <summary>
        /// Tablas > Tabla Ctas Corrientes (FrmCuentasCorrientes con su Load); con un rut, la cuenta de prueba (cliente,
        /// comuna 1) queda en conCtacte y la ficha la muestra como despues de la ayuda (Consulta).
        /// </summary>
        private static FrmCuentasCorrientes AbrirFicha(string rut = null)
        {
            // The globals are set on every call because the forms read them; "admin" is also the
            // postResponsable of the inserted row.
            MdlVariables.StrCon = Conexion;
            MdlVariables.login_id = "admin";
            // A single batch of four DELETEs clears anything left for the test rut from earlier
            // runs in every table these tests write to.
            Leer("DELETE FROM conCtacte WHERE rutcte = " + Rut + "; DELETE FROM ConSucursales WHERE rutcte = " + Rut +
                 "; DELETE FROM condirecciones WHERE rutcte = " + Rut + "; DELETE FROM cyvEncabezado WHERE rut = " + Rut);
            if (rut != null)
                Leer("INSERT INTO conCtacte (rutcte, codcte, digcte, nomcte, tipo, comcte, ciudad, plapag, plapagProv, postResponsable, codcen, pais, tipoPersona) VALUES (" + rut + ", '" + rut + "', '5', 'CLIENTE DE PRUEBA', 1, 1, 'SANTIAGO', 0, 0, 'admin', 0, 56, 0)");
            MenuPrincipal();
            var frm = new FrmCuentasCorrientes();
            Llamar(frm, "FrmProveedores_Load", null, EventArgs.Empty);
            if (rut != null)
            {
                // Typing the rut and then calling Consulta loads the stored account the way
                // picking it in the lookup does.
                Control<TextBox>(frm, "txtNumLegalCte").Text = rut;
                Llamar(frm, "Consulta");
            }
            return frm;
        }

        [Fact]
        public void CuentaNuevaSeGrabaConElDigitoCalculadoConMensaje()
        {
            EnPantalla(() =>
            {
                using (var frm = AbrirFicha())
                {
                    Control<TextBox>(frm, "txtNumLegalCte").Text = Rut.ToString();
                    // Setting only the rut text is enough for the form to fill in the check digit,
                    // before any other field is set.
                    Assert.Equal("5", Control<TextBox>(frm, "txtDigcte").Text);
                    Control<TextBox>(frm, "txtCodigoCte").Text = Rut.ToString();
                    Control<TextBox>(frm, "txtNomcte").Text = "COMERCIAL UNO";
                    Control<TextBox>(frm, "TxtGircte").Text = "COMERCIO";
                    Control<TextBox>(frm, "txtDircte").Text = "CALLE UNO 123";
                    Control<TextBox>(frm, "TxtCiudad").Text = "SANTIAGO";
                    Llamar(frm, "btn_Grabar_Click", null, EventArgs.Empty);
                }
            });
            // Read after the STA thread has ended; the stored digit comes back as the string "5".
            Assert.Equal("5", Leer("SELECT digcte FROM conCtacte WHERE rutcte = " + Rut).Rows[0][0]);
        }

        [Fact]
        public void ProveedorNuevoConCodigoDeLetrasGrabaSuDireccionDeDespachoConMensaje()
        {
            EnPantalla(() =>
            {
                using (var frm = AbrirFicha())
                {
                    // Un proveedor se graba sin validar; su codigo interno lleva letras.
                    Control<ComboBox>(frm, "cmbTipoCuenta").SelectedValue = 2;
                    Control<TextBox>(frm, "txtNumLegalCte").Text = Rut.ToString();
                    Control<TextBox>(frm, "txtCodigoCte").Text = "PRV-1";
                    Control<TextBox>(frm, "txtNomcte").Text = "PROVEEDOR UNO";
                    Control<TextBox>(frm, "txtDircte").Text = "CALLE DOS 456";
                    Control<TextBox>(frm, "TxtCiudad").Text = "SANTIAGO";
                    Llamar(frm, "btn_Grabar_Click", null, EventArgs.Empty);
                }
            });
            // Saving a new supplier also writes txtDircte into condirecciones as its dispatch
            // address.
            Assert.Equal("CALLE DOS 456", Leer("SELECT dirdes FROM condirecciones WHERE rutcte = " + Rut).Rows[0][0]);
        }

        [Fact]
        public void SucursalDelBotonDeLaFichaSeGrabaConElRutDelClienteConMensaje()
        {
            EnPantalla(() =>
            {
                using (var frm = AbrirFicha(Rut.ToString()))
                {
                    // Hooked before the button because BtnSucursales_Click blocks in ShowDialog.
                    // Closing the dialog in the hook is what lets that call return.
                    AlAbrir<FrmSucursalesCliente>(sucursales =>
                    {
                        Control<TextBox>(sucursales, "TxtNomsuc").Text = "BODEGA SUR";
                        Llamar(sucursales, "BtnGrabar_Click", null, EventArgs.Empty);
                        sucursales.Close();
                    });
                    Llamar(frm, "BtnSucursales_Click", null, EventArgs.Empty);
                }
            });
            // AbrirFicha cleared ConSucursales for this rut, so the first branch saved gets codsuc
            // = 1.
            Assert.Equal("BODEGA SUR", Leer("SELECT nomsuc FROM ConSucursales WHERE rutcte = " + Rut + " AND codsuc = 1").Rows[0][0]);
        }

        [Fact]
        public void SucursalDeLaPestañaSeGrabaConLaRegionDeSuComunaConMensaje()
        {
            EnPantalla(() =>
            {
                using (var frm = AbrirFicha(Rut.ToString()))
                {
                    // Calls the tab's click handler, which a user would trigger by selecting the
                    // tab.
                    Llamar(frm, "TabItem2_Click", null, EventArgs.Empty);
                    Control<DevComponents.Editors.IntegerInput>(frm, "TxtCodsuc").Value = 2;
                    Control<TextBox>(frm, "TxtNomsuc").Text = "SUCURSAL NORTE";
                    Control<ComboBox>(frm, "CmbComsuc").SelectedValue = 1;
                    Llamar(frm, "btnGuardaSuc_Click", null, EventArgs.Empty);
                }
            });
            // Compared as strings so the column types of Id_region and regsuc need not match.
            Assert.Equal(Leer("SELECT Id_region FROM Comuna WHERE Id = 1").Rows[0][0].ToString(),
                         Leer("SELECT regsuc FROM ConSucursales WHERE rutcte = " + Rut + " AND codsuc = 2").Rows[0][0].ToString());
        }

        [Fact]
        public void DireccionDeDespachoNuevaSeGraba()
        {
            EnPantalla(() =>
            {
                using (var frm = AbrirFicha(Rut.ToString()))
                {
                    Llamar(frm, "TabItem3_Click", null, EventArgs.Empty);
                    Llamar(frm, "btnNuevaDirDesp_Click", null, EventArgs.Empty);
                    Control<TextBox>(frm, "TxtDirDespacho").Text = "PASAJE LOS ALAMOS 77";
                    Llamar(frm, "btnGuardaDirDesp_Click", null, EventArgs.Empty);
                    // The grid has exactly one row because condirecciones was emptied for this rut
                    // before the address was added.
                    Assert.Equal(1, Control<DataGridView>(frm, "DGVDespachos").Rows.Count);
                }
            });
            Assert.Equal("PASAJE LOS ALAMOS 77", Leer("SELECT dirdes FROM condirecciones WHERE rutcte = " + Rut).Rows[0][0]);
        }

        [Fact]
        public void CuentaSinUsoSeEliminaConPreguntaYMensaje()
        {
            EnPantalla(() =>
            {
                // The account is unused here: AbrirFicha also deleted this rut's cyvEncabezado
                // rows, so it has no documents.
                using (var frm = AbrirFicha(Rut.ToString()))
                    Llamar(frm, "btn_Elimina_Click", null, EventArgs.Empty);
            });
            Assert.Equal(0, Leer("SELECT rutcte FROM conCtacte WHERE rutcte = " + Rut).Rows.Count);
        }

        [Fact]
        public void CuentaContableSeEligeEnLaAyudaDelPlan()
        {
            EnPantalla(() =>
            {
                using (var frm = AbrirFicha())
                {
                    // Reads the current period so the test account is placed in that period of
                    // conPlanCuentas.
                    var parametros = new ClsParametrosCon(MdlVariables.StrCon);
                    parametros.Leer();
                    // Deleted first in case an earlier run left the row behind.
                    Leer("DELETE FROM conPlanCuentas WHERE periodo = " + parametros.Periodo + " AND cuenta = '99010005'");
                    Leer("INSERT INTO conPlanCuentas (periodo, cuenta, descripcion, Naturaleza, Clase, Subclase, Imputacion) VALUES (" + parametros.Periodo + ", '99010005', 'CLIENTES NACIONALES', 9, 9, 1, 5)");
                    // Hooked before TxtCtaContable_ButtonCustomClick, which opens the account
                    // lookup modally.
                    AlAbrir<ayuPlandeCuenta>(ayuda =>
                    {
                        var grilla = Control<DataGridView>(ayuda, "dgvAyuda");
                        // Selects the row whose first cell is the test account; Elegir then takes
                        // that current row.
                        grilla.CurrentCell = grilla.Rows.Cast<DataGridViewRow>().First(f => Convert.ToString(f.Cells[0].Value) == "99010005").Cells[0];
                        Llamar(ayuda, "Elegir");
                    });
                    Llamar(frm, "TxtCtaContable_ButtonCustomClick", null, EventArgs.Empty);
                    Assert.Equal("99010005", Control<DevComponents.DotNetBar.Controls.TextBoxX>(frm, "TxtCtaContable").Text);
                    Assert.Equal("CLIENTES NACIONALES", Control<DevComponents.DotNetBar.LabelX>(frm, "LblDescCuenta").Text);
                    Leer("DELETE FROM conPlanCuentas WHERE periodo = " + parametros.Periodo + " AND cuenta = '99010005'");
                }
            });
        }

        [Fact]
        public void ProveedoresAbreLaFichaComoProveedor()
        {
            EnPantalla(() =>
            {
                // Opened and disposed only for the setup AbrirFicha performs: the globals and
                // clearing the test rut's rows.
                AbrirFicha().Dispose();
                FrmMenuPrincipal menu = MenuPrincipal();
                Llamar(menu, "BtnProveedores_Click", null, EventArgs.Empty);
                // The form is found open and visible after the call returns, so the Proveedores
                // button shows it non-modally.
                Form ficha = Application.OpenForms.OfType<FrmCuentasCorrientes>().First(f => f.Visible);
                Assert.Equal(2, Control<ComboBox>(ficha, "cmbTipoCuenta").SelectedValue);
                // Closing a form shown non-modally also disposes it.
                ficha.Close();
            });
        }

        [Fact]
        public void CuentaCorrienteSeCreaLeeYModifica()
        {
            MdlVariables.StrCon = Conexion;
            MdlVariables.login_id = "admin";
            Leer("DELETE FROM conCtacte WHERE rutcte = " + Rut);
            // Como FrmCuentasCorrientes.Grabar: la cuenta nueva (Leer no la encuentra) se inserta.
            var nueva = new Clientes(MdlVariables.StrCon) { rutcte = Rut.ToString() };
            Assert.False(nueva.Leer());
            nueva.tipo = "2";
            nueva.nomcte = "PROVEEDOR DE PRUEBA";
            nueva.fantasia = "";
            nueva.codcte = Rut.ToString();
            nueva.digcte = "5";
            nueva.dircte = "CALLE UNO 123";
            nueva.gircte = "COMERCIO";
            nueva.ingcte = new DateTime(2026, 3, 15);
            nueva.ciudad = "SANTIAGO";
            nueva.comcte = 1;
            nueva.pais = 56;
            nueva.plapag = "30";
            nueva.plapagProv = "0";
            nueva.responsablepostventa = "";
            // Grabar returns true after inserting the new account.
            Assert.True(nueva.Grabar());

            var leida = new Clientes(MdlVariables.StrCon) { rutcte = Rut.ToString() };
            Assert.True(leida.Leer());
            // Compared element by element as objects, so types must match exactly as well as
            // values: comcte and pais must be int and ingcte a DateTime.
            Assert.Equal(new object[] { "2", "PROVEEDOR DE PRUEBA", "COMERCIO", 1, 56, "30", new DateTime(2026, 3, 15) },
                         new object[] { leida.tipo, leida.nomcte, leida.gircte, leida.comcte, leida.pais, leida.plapag, leida.ingcte });

            // Leida, la siguiente grabacion la modifica.
            leida.gircte = "SERVICIOS";
            // The account is now known to exist, so this Grabar updates it, and the row count
            // below stays at 1.
            Assert.True(leida.Grabar());
            Assert.Equal("SERVICIOS", Leer("SELECT gircte FROM conCtacte WHERE rutcte = " + Rut).Rows[0][0]);
            Assert.Equal(1, Leer("SELECT rutcte FROM conCtacte WHERE rutcte = " + Rut).Rows.Count);
        }

        [Fact]
        public void CuentaCorrienteSinMarcaDeAprobacionSeLeeConSuNombreDeFantasia()
        {
            MdlVariables.StrCon = Conexion;
            Leer("DELETE FROM conCtacte WHERE rutcte = " + Rut);
            // Una cuenta con nombre de fantasia y sin la marca norequiereaprobacion (NULL).
            Leer("INSERT INTO conCtacte (rutcte, digcte, nomcte, fantasia) VALUES (" + Rut + ", '5', 'PROVEEDOR DE PRUEBA', 'FERRETERIA CENTRAL')");
            var leida = new Clientes(MdlVariables.StrCon) { rutcte = Rut.ToString() };
            // Leer must succeed even with the NULL approval flag and still fill in fantasia.
            Assert.True(leida.Leer());
            Assert.Equal("FERRETERIA CENTRAL", leida.fantasia);
        }
    }
}
