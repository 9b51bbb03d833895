/*
 * Tests program start-up on the main form and InicioMDI. A temporary INI and the test session fill
 * MdlVariables, InicioMDI loads company, user and currencies, and Confirma_Menu enables or hides
 * menu options by permission. Two tests build the form without its constructor, and only call
 * members that work that way. The tests that build a real form run it on an STA thread through
 * EnHiloSta. The shared collection keeps these tests from running alongside others that use the
 * database and MdlVariables.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.Serialization;
using System.Windows.Forms;
using Contabilidad;
using Xunit;
using static CSharpTests.SentBaseDatos;

namespace CSharpTests
{
    /// <summary>
    /// El inicio del programa (FrmMenuPrincipal): CONFIG.INI y la sesion llenan MdlVariables, y
    /// Confirma_Menu habilita u oculta las opciones del menu segun los permisos del usuario.
    /// </summary>
    [Collection("SentBaseDatos")]
    public class InicioTests
    {
        /// <summary>
        /// The same rule as InformesContables.DesdeElVisor: SQLSERVER_PORT if it is set, otherwise
        /// 14330.
        /// </summary>
        private static string Puerto()
        {
            string puerto = Environment.GetEnvironmentVariable("SQLSERVER_PORT");
            return string.IsNullOrEmpty(puerto) ? "14330" : puerto;
        }

        /// <summary>
        /// The INI file name carries a new Guid, so runs never share a file. PASS is written
        /// through Cls_Utiles.GenerateHashMD5 and must read back as the plain key.
        /// </summary>
        [Fact]
        public void ConfigIniYSesionLlenanLasVariables()
        {
            // La clave va cifrada como la guarda el sistema (TripleDES de Cls_Utiles).
            string ini = Path.Combine(Path.GetTempPath(), "CONFIG_" + Guid.NewGuid().ToString("N") + ".INI");
            File.WriteAllText(ini, "[CONEXION]\r\nSERVIDOR=127.0.0.1\r\nUSER=sa\r\nPASS=" + new Cls_Utiles().GenerateHashMD5("peldarex") + "\r\nPUERTO=" + Puerto() + "\r\n");
            MdlVariables.dirini = ini;
            // Company and login are blanked so the assertions below prove the session read filled
            // them.
            MdlVariables.rutempresa = "";
            MdlVariables.login_id = "";
            // GetUninitializedObject runs no constructor, so no controls or window exist. Only
            // members that do not need them can be called.
            var menu = (FrmMenuPrincipal)FormatterServices.GetUninitializedObject(typeof(FrmMenuPrincipal));

            Llamar(menu, "carga_variables_config");
            // mi_Servidor is the INI server, a comma, then the port.
            Assert.Equal("127.0.0.1," + Puerto(), MdlVariables.mi_Servidor);
            Assert.Equal("peldarex", MdlVariables.pass);

            // Llamar comes from SentBaseDatos through the using static. It runs the private
            // session reader by name and returns its result.
            Assert.True((bool)Llamar(menu, "leer_tablatemp2", "SESION-PRUEBA"));
            Assert.Equal("760000000", MdlVariables.rutempresa);
            Assert.Equal("admin", MdlVariables.login_id);
            File.Delete(ini);
        }

        [Fact]
        public void InicioMdiLlenaLaEmpresaElUsuarioYLasMonedasDeLaSesion()
        {
            string ini = Path.Combine(Path.GetTempPath(), "CONFIG_" + Guid.NewGuid().ToString("N") + ".INI");
            File.WriteAllText(ini, "[CONEXION]\r\nSERVIDOR=127.0.0.1\r\nUSER=sa\r\nPASS=" + new Cls_Utiles().GenerateHashMD5("peldarex") + "\r\nPUERTO=" + Puerto() + "\r\n");
            MdlVariables.dirini = ini;
            // Both readers are private static methods of InicioMDI, so they are invoked by
            // reflection with a null target. Configuration must be read before the session.
            typeof(InicioMDI).GetMethod("LeerConfiguracion", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, null);
            Assert.True((bool)typeof(InicioMDI).GetMethod("LeerSesion", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, new object[] { "SESION-PRUEBA" }));
            File.Delete(ini);

            SentBaseDatos.Preparar();
            // CargarPrincipal uses the connection from BD.ABD, so SentBaseDatos.Preparar runs
            // first, then the rut and login the session just set.
            InicioMDI.CargarPrincipal(BD.ABD.CadenaConexion, MdlVariables.rutempresa, MdlVariables.login_id);
            Assert.Equal(1L, Principal.EmpCodigo);
            Assert.Equal("EMPRESA DE PRUEBA", Principal.EmpDescripcion);
            Assert.Equal(1L, Principal.UsuCodigo);
            Assert.Equal("CASA MATRIZ", Principal.SucDescripcion);
            Assert.Equal(new[] { "GS", "US" }, new[] { Principal.MONEDA1, Principal.MONEDA2 });
        }

        /// <summary>El formulario pide un hilo STA, como el del programa.</summary>
        private static void EnHiloSta(Action prueba)
        {
            MdlVariables.StrCon = Conexion;
            Exception error = null;
            var hilo = new System.Threading.Thread(() =>
            {
                try
                {
                    prueba();
                }
                catch (Exception ex)
                {
                    error = ex;
                }
            });
            hilo.SetApartmentState(System.Threading.ApartmentState.STA);
            hilo.Start();
            hilo.Join();
            if (error != null)
                throw new Exception(error.Message, error);
        }

        [Fact]
        public void ConfirmaMenuHabilitaYOcultaPorPermiso()
        {
            EnHiloSta(() =>
            {
                // The form is disposed at the end of the block, also when an assertion fails.
                using (var menu = new FrmMenuPrincipal())
                {
                    MdlVariables.login_id = "admin";
                    // Confirma_Menu is called twice on the same form, so each call must both
                    // enable and disable options, not only one of them.
                    menu.Confirma_Menu();
                    Assert.True(Campo<DevComponents.DotNetBar.ButtonItem>(menu, "BtnOpciones").Enabled);
                    Assert.True(Campo<DevComponents.DotNetBar.RibbonTabItem>(menu, "RtiActivoFijo").Visible);

                    // Un usuario sin filas de permiso no tiene ninguna opcion.
                    MdlVariables.login_id = "sinpermisos";
                    menu.Confirma_Menu();
                    Assert.False(Campo<DevComponents.DotNetBar.ButtonItem>(menu, "BtnOpciones").Enabled);
                    Assert.False(Campo<DevComponents.DotNetBar.RibbonTabItem>(menu, "RtiActivoFijo").Visible);
                }
            });
        }

        [Fact]
        public void NotasIfrsSeAbrenDesdeLaCintaEnLaVentanaDeSuDisenador()
        {
            EnHiloSta(() =>
            {
                using (var menu = new FrmMenuPrincipal())
                {
                    // La barra IFRS es mas ancha que la ventana (1024): su ultimo boton queda igual al alcance.
                    Campo<DevComponents.DotNetBar.RibbonTabItem>(menu, "RibbonTabItem2").Checked = true;
                    menu.PerformLayout();
                    var barra = Campo<DevComponents.DotNetBar.RibbonBar>(menu, "RibbonBar19");
                    var tira = barra.Controls.OfType<ToolStrip>().Single();
                    var boton = tira.Items.Cast<ToolStripItem>().Single(i => i.Text == "Notas IFRS");
                    // A button sent to overflow is reached through the overflow button, so that
                    // button's bounds are checked instead.
                    var alcance = boton.Placement == ToolStripItemPlacement.Main ? boton.Bounds : tira.OverflowButton.Bounds;
                    Assert.True(barra.Left + alcance.Right <= menu.ClientSize.Width);

                    // PerformClick raises the item's Click. Single then requires exactly one open
                    // FrmNotasIfrs.
                    boton.PerformClick();
                    var notas = Application.OpenForms.OfType<FrmNotasIfrs>().Single();
                    Assert.True(notas.Visible);
                    notas.Close();
                }
            });
        }

        [Fact]
        public void DigitoVerificadorDelRut()
        {
            var menu = (FrmMenuPrincipal)FormatterServices.GetUninitializedObject(typeof(FrmMenuPrincipal));
            // The expected digits match the modulo 11 rule. For 12345678 the weights 2 to 7 from
            // the right give 138, and 11 - 138 mod 11 = 5. 10000013 gives 12, so 11 - 1 = 10,
            // written K. Dots in the input are accepted, and "0" gives an empty string.
            Assert.Equal("5", menu.dv("12.345.678"));
            Assert.Equal("K", menu.dv("10000013"));
            Assert.Equal("", menu.dv("0"));
        }
    }
}
