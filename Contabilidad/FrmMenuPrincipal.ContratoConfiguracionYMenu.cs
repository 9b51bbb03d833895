/*
 * Sets up the main accounting form's connection settings, company identity and menu permissions,
 * and handles several ribbon button clicks. carga_variables_config reads the server, user and
 * decrypted password from the INI file into MdlVariables. Every lookup method builds its own
 * connection string from those fields, so the INI must be read first. leer_tablatemp and
 * leer_tablatemp2 fill MdlVariables.rutempresa and login_id, which the Cargar* methods then use to
 * find the company row in PELDAREX.DBO.Empresas. Confirma_Menu turns the module permission flags
 * into enabled or visible states on ribbon items.
 */
using Core.ComprasVentas;
using Core.FactoringExport;
using DotLiquid.Util;
using EncDec;
using Peldarex.BandejaEntrada;
using Peldarex.Contabilidad.Informes.Excel.Excel;
using PeldarexContabilidadConexionLib;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Contabilidad.My;
using Contabilidad.Properties;
using LannoRia.SAU;
using System.Net.Http;
using System.Net.Http.Headers;
using Microsoft.Win32;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace Contabilidad
{
    public partial class FrmMenuPrincipal : DevComponents.DotNetBar.Office2007RibbonForm
    {
        #region Metodos Propios 20/ABR/2021
        /// <summary>
        /// Copies id_contrato and id_empresa of the Empresas row whose rut equals
        /// MdlVariables.rutempresa into MdlVariables.idContrato and idEmpresa. It returns true
        /// whenever no exception occurs, including when no row matches; in that case both ids keep
        /// their previous values. Any failure to connect, query or convert is caught and turns into
        /// false. The connect timeout here is 500 seconds, while the other lookups use 5.
        /// </summary>
        private Boolean CargarIdContrato_IdEmpresa()
        {
            try
            {
                // mi_Servidor may already end in ",port", because carga_variables_config appends
                // the INI port to a server name that has no instance part.
                string ConexionRemota = "Data Source=" + MdlVariables.mi_Servidor + ";Initial Catalog=Master;Persist Security Info=False;User ID=" + MdlVariables.usuario + ";Password=" + MdlVariables.pass + ";Connect Timeout=500";
                // The three-part name lets the query reach PELDAREX while the connection's catalog
                // is Master.
                string getrut = "SELECT id_contrato, id_empresa  FROM PELDAREX.DBO.Empresas where rut = @rut";

                SqlConnection SQConceccion = new SqlConnection(ConexionRemota);
                SQConceccion.Open();

                SqlDataReader VSQLActualiza;
                SqlCommand Comando = new SqlCommand(getrut, SQConceccion);
                // A null rutempresa is sent as DBNull, and under SQL's default null comparison
                // "rut = NULL" matches no row, so the method still returns true and leaves the ids
                // unchanged.
                Comando.Parameters.AddWithValue("@rut", (object)MdlVariables.rutempresa ?? DBNull.Value);

                VSQLActualiza = Comando.ExecuteReader();
                Comando.Dispose();
                // Only the first matching row is read; if several companies share the same rut,
                // the row the server returns first decides both ids.
                if (VSQLActualiza.Read())
                {
                    // The two assignments are not atomic: if converting id_empresa throws,
                    // idContrato has already been overwritten, idEmpresa keeps its old value, and
                    // the method returns false.
                    MdlVariables.idContrato = Conversions.ToInteger(VSQLActualiza["id_contrato"]);
                    MdlVariables.idEmpresa = Conversions.ToInteger(VSQLActualiza["id_empresa"]);
                }
                SQConceccion.Close();

                return true;
            }
            catch (Exception Ex)
            {
                return false;
            }
        }
        /// <summary>
        /// Looks up the token stored in ObusToken for a contract number and a user login. The
        /// catalog is PELDAREX here, so the table needs no three-part name. A found token is
        /// written to MdlVariables.token and also returned. When no row matches, the method returns
        /// whatever MdlVariables.token already held, for example a token from an earlier call. On
        /// an exception it returns string.Empty but leaves MdlVariables.token as it was.
        /// </summary>
        private string obtenerToken(int idContrato, string login)
        {
            try
            {
                string ConexionRemota = "Data Source=" + MdlVariables.mi_Servidor + ";Initial Catalog=PELDAREX;Persist Security Info=False;User ID=" + MdlVariables.usuario + ";Password=" + MdlVariables.pass + ";Connect Timeout=5";
                string getrut = "SELECT token FROM ObusToken WHERE contrato = @idcontrato AND usuario = @idusuario";
                SqlConnection SQConceccion = new SqlConnection(ConexionRemota);
                SQConceccion.Open();

                SqlCommand vsqlquery = new SqlCommand(getrut, SQConceccion);
                vsqlquery.Parameters.AddWithValue("@idcontrato", idContrato);
                vsqlquery.Parameters.AddWithValue("@idusuario", login);

                SqlDataReader reader = vsqlquery.ExecuteReader();
                if (reader.Read())
                    MdlVariables.token = reader["token"].ToString();
                reader.Close();
                vsqlquery.Dispose();
                SQConceccion.Close();
                return MdlVariables.token;
            }
            catch (Exception Ex)
            {
                return string.Empty;
            }
        }
        /// <summary>
        /// Uses the same rut lookup as CargarIdContrato_IdEmpresa, but keeps only the pais column
        /// in MdlVariables.pais. It returns true even when no row matches, and false on any
        /// exception, including a pais value that cannot be converted to an integer.
        /// </summary>
        private Boolean CargarPais()
        {
            try
            {
                string ConexionRemota = "Data Source=" + MdlVariables.mi_Servidor + ";Initial Catalog=Master;Persist Security Info=False;User ID=" + MdlVariables.usuario + ";Password=" + MdlVariables.pass + ";Connect Timeout=5";
                string getrut = "SELECT * FROM PELDAREX.DBO.Empresas where rut = @rut";

                SqlConnection SQConceccion = new SqlConnection(ConexionRemota);
                SQConceccion.Open();

                SqlDataReader VSQLActualiza;
                SqlCommand Comando = new SqlCommand(getrut, SQConceccion);
                Comando.Parameters.AddWithValue("@rut", (object)MdlVariables.rutempresa ?? DBNull.Value);

                VSQLActualiza = Comando.ExecuteReader();
                Comando.Dispose();
                if (VSQLActualiza.Read())
                    MdlVariables.pais = Conversions.ToInteger(VSQLActualiza["pais"]);

                SQConceccion.Close();
                return true;
            }
            catch (Exception Ex)
            {
                return false;
            }

        }
        /// <summary>
        /// Reads the same id_contrato column as CargarIdContrato_IdEmpresa, but stores it in
        /// MdlVariables.contrato, a different field from MdlVariables.idContrato. Code reading one
        /// of these two fields does not see updates made through the other method. The return rules
        /// match those of the other rut lookups.
        /// </summary>
        private Boolean CargarContrato()
        {
            try
            {
                string ConexionRemota = "Data Source=" + MdlVariables.mi_Servidor + ";Initial Catalog=Master;Persist Security Info=False;User ID=" + MdlVariables.usuario + ";Password=" + MdlVariables.pass + ";Connect Timeout=5";
                string getrut = "SELECT id_contrato FROM PELDAREX.DBO.Empresas where rut = @rut";

                SqlConnection SQConceccion = new SqlConnection(ConexionRemota);
                SQConceccion.Open();

                SqlDataReader VSQLActualiza;
                SqlCommand Comando = new SqlCommand(getrut, SQConceccion);
                Comando.Parameters.AddWithValue("@rut", (object)MdlVariables.rutempresa ?? DBNull.Value);

                VSQLActualiza = Comando.ExecuteReader();
                Comando.Dispose();
                if (VSQLActualiza.Read())
                    MdlVariables.contrato = Conversions.ToInteger(VSQLActualiza["id_contrato"]);

                SQConceccion.Close();
                return true;
            }
            catch (Exception Ex)
            {
                return false;
            }

        }
        /// <summary>
        /// Opens a connection from MdlVariables.StrCon with asynchronous processing turned on,
        /// registers a query notification on the dbo.employee query, and reads the first column of
        /// each row into a local list. Any exception is caught and its message is held only in a
        /// local variable, so failures never reach the caller.
        /// </summary>
        public void button1_Click()
        {
            string connectionString = "Data Source=SQLServer2005;Initial Catalog=TestDB;Persist Security Info=True;User ID=username;Password=password;Pooling=True;Min Pool Size=5;Max Pool Size=100;Asynchronous Processing=True;MultipleActiveResultSets=True;Connect Timeout=15";
            // Create a SqlConnectionStringBuilder.
            SqlConnectionStringBuilder builder = new SqlConnectionStringBuilder();

            // Assign the original ConnectionString property to initialize the 
            // SqlConnectionStringBuilder.

            builder.ConnectionString = MdlVariables.StrCon;

            // The builder keeps every key already present in StrCon and only adds or overrides
            // Asynchronous Processing, so the server, catalog and credentials come from StrCon.
            builder.AsynchronousProcessing = true;

            // Build the SqlConnection connection string.
            connectionString = builder.ConnectionString;

            List<string> EmployeeIDs = new List<string>();

            SqlConnection Connection = new SqlConnection(connectionString);
            SqlCommand Command = new SqlCommand("SELECT ID, Name, Address FROM dbo.employee", Connection);
            try
            {
                // The SqlDependency is bound to the command before ExecuteReader runs, which ties
                // the notification subscription to that execution. SqlDependency.Start must have
                // run for this connection string before change notifications can be delivered to
                // the OnChange handler.
                SqlDependency dependency = new SqlDependency(Command);
                SqlDependency.Start(connectionString);
                dependency.OnChange += new OnChangeEventHandler(MyOnChanged);
                Connection.Open();
                SqlDataReader reader = Command.ExecuteReader();
                // Code to fill the array.
                while (reader.Read())
                    EmployeeIDs.Add(reader[0].ToString());
                reader.Close();

            }
            catch (Exception unhandledException)
            {
                string message = unhandledException.Message;
            }
        }

        /// <summary>
        /// SqlDependency raises OnChange on a background thread, not the UI thread, so any form
        /// access in this handler would have to be marshalled to the form's thread.
        /// </summary>
        private static void MyOnChanged(object caller, SqlNotificationEventArgs e)
        {
            string test = "Notified";
        }

        /// <summary>
        /// Loads the connection settings from the CONEXION section of the INI file at
        /// MdlVariables.dirini. When the file is missing, it shows a message, sets modoexit to "1"
        /// and closes the form, so no settings are loaded. Each value is trimmed and stripped of
        /// NUL characters, and PASS is stored encrypted and decrypted with Clase_EncDec before use.
        /// </summary>
        private void carga_variables_config()
        {
            Clase_EncDec desCifrar = new Clase_EncDec();
            string[] test;
            CIniClass ini = new CIniClass();
            if (System.IO.File.Exists(MdlVariables.dirini) == false)
            {
                Interaction.MsgBox("Falta Archivo CONFIG.INI", MsgBoxStyle.OkOnly, null);
                MdlVariables.modoexit = Conversions.ToString(1);
                this.Close();
            }
            else
            {
                ini.Archivo = MdlVariables.dirini;
                MdlVariables.mi_Servidor = ini.LeeIni("CONEXION", "SERVIDOR", "").Trim().Replace("\0", "");
                MdlVariables.usuario = ini.LeeIni("CONEXION", "USER", "").Trim().Replace("\0", "");
                MdlVariables.pass = ini.LeeIni("CONEXION", "PASS", "").Trim().Replace("\0", "");
                MdlVariables.pass = desCifrar.DecryptText(MdlVariables.pass);
                MdlVariables.puerto = ini.LeeIni("CONEXION", "PUERTO", "0");
                // Splitting on the backslash finds whether SERVIDOR names an instance: "db01"
                // gives one part, while "db01\SQLEXPRESS" gives two.
                test = MdlVariables.mi_Servidor.Split('\\');
                // The non-short-circuit & evaluates both operands, so PUERTO is converted even
                // when the server has an instance part. Example: with SERVIDOR=db01 and
                // PUERTO=1433 the server becomes "db01,1433"; with db01\SQLEXPRESS or with
                // PUERTO=0 it stays as read.
                if (test.Count() == 1 & !(Conversions.ToDouble(MdlVariables.puerto) == 0))
                {
                    MdlVariables.mi_Servidor = MdlVariables.mi_Servidor + "," + MdlVariables.puerto;
                }
            }
        }

        /// <summary>
        /// Creates a new ClsIngModulos on MdlVariables.StrCon on each call and loads its permission
        /// flags with LeerPermisos. Each nodo flag is converted with Conversions.ToBoolean, so the
        /// flags must hold values that convert to a boolean. One flag often drives several items:
        /// nodo080 alone controls the income, expense and transfer grids, the MiPyme purchase book
        /// and three voucher buttons.
        /// </summary>
        public void Confirma_Menu()
        {
            this.IngModulos = new ClsIngModulos(MdlVariables.StrCon, null);
            this.IngModulos.LeerPermisos();

            this.BtnIngresoComprobantes.Enabled = Conversions.ToBoolean(this.IngModulos.nodo007);
            this.BtnGrillaIngresos.Enabled = Conversions.ToBoolean(this.IngModulos.nodo080);
            this.BtnGrillaEgres.Enabled = Conversions.ToBoolean(IngModulos.nodo080);
            this.BtnGrillaTraspasos.Enabled = Conversions.ToBoolean(this.IngModulos.nodo080);
            // BtnAnalisisCtasCorritentes is assigned twice in a row, so its final state comes from
            // nodo013; the value taken from nodo011 is replaced immediately.
            this.BtnAnalisisCtasCorritentes.Enabled = Conversions.ToBoolean(this.IngModulos.nodo011);
            this.BtnAnalisisCtasCorritentes.Enabled = Conversions.ToBoolean(this.IngModulos.nodo013);
            this.BtnInformeUniNeg.Enabled = Conversions.ToBoolean(this.IngModulos.nodo014);
            this.BtnInformeItem.Enabled = Conversions.ToBoolean(this.IngModulos.nodo015);
            this.BtnInformeUniNegItem.Enabled = Conversions.ToBoolean(this.IngModulos.nodo016);
            this.BtnFlujoVencimiento.Enabled = Conversions.ToBoolean(this.IngModulos.nodo017);
            this.BtnLibroDiario.Enabled = Conversions.ToBoolean(this.IngModulos.nodo019);
            this.BtnLibroMayor.Enabled = Conversions.ToBoolean(this.IngModulos.nodo020);
            this.BtnResultadoAnual.Enabled = Conversions.ToBoolean(this.IngModulos.nodo021);
            this.ButtonItem4.Enabled = Conversions.ToBoolean(this.IngModulos.nodo021);
            this.BtnBalanceGeneral.Enabled = Conversions.ToBoolean(this.IngModulos.nodo022);
            this.BtnEstadoSituacion.Enabled = Conversions.ToBoolean(this.IngModulos.nodo024);
            this.BtnEstadoIntegral.Enabled = Conversions.ToBoolean(this.IngModulos.nodo025);
            this.BtnIngresoComprasVentas.Enabled = Conversions.ToBoolean(this.IngModulos.nodo028);
            this.BtnGrillaCompras.Enabled = Conversions.ToBoolean(this.IngModulos.nodo028);
            this.BtnGrillaVentas.Enabled = Conversions.ToBoolean(this.IngModulos.nodo028);
            this.BtnCyV_DetallesCuentas.Enabled = Conversions.ToBoolean(this.IngModulos.nodo028);
            this.BtnLibroCompras.Enabled = Conversions.ToBoolean(this.IngModulos.nodo033);
            this.BtnLibroVentas.Enabled = Conversions.ToBoolean(this.IngModulos.nodo034);
            this.BtnLibroCaja.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo119);

            this.BtnGeneraInfoElectronica.Enabled = Conversions.ToBoolean(this.IngModulos.nodo035);
            this.BtnGeneraComprobante.Enabled = Conversions.ToBoolean(this.IngModulos.nodo036);
            this.BtnIngresoPresupuesto.Enabled = Conversions.ToBoolean(this.IngModulos.nodo037);
            this.BtnCuentasPresupuestarias.Enabled = Conversions.ToBoolean(this.IngModulos.nodo041);
            this.BtnIngresoFactores.Enabled = Conversions.ToBoolean(this.IngModulos.nodo042);
            this.BtnInportarPresupuesto.Enabled = Conversions.ToBoolean(this.IngModulos.nodo043);
            this.BtnInformePresupuestoAnual.Enabled = Conversions.ToBoolean(this.IngModulos.nodo045);
            this.BtneGraficoAnual.Enabled = Conversions.ToBoolean(this.IngModulos.nodo046);
            this.BtnInformeAnalisisComparativo.Enabled = Conversions.ToBoolean(this.IngModulos.nodo047);
            this.BtnGraficoComparativo.Enabled = Conversions.ToBoolean(this.IngModulos.nodo048);

            this.btnIngresarBienes.Enabled = Conversions.ToBoolean(this.IngModulos.nodo049);
            this.btnVerBienes.Enabled = Conversions.ToBoolean(this.IngModulos.nodo051);
            this.btnVerDepreciaciones.Enabled = Conversions.ToBoolean(this.IngModulos.nodo052);
            this.btnGenerarDepreciacion.Enabled = Conversions.ToBoolean(this.IngModulos.nodo053);

            this.BtnPlandeCuentas.Enabled = Conversions.ToBoolean(this.IngModulos.nodo054);
            this.BtnTablaUniNeg.Enabled = Conversions.ToBoolean(this.IngModulos.nodo055);
            this.BtnTablaItem.Enabled = Conversions.ToBoolean(this.IngModulos.nodo056);
            this.BtnTablaAnalisis.Enabled = Conversions.ToBoolean(this.IngModulos.nodo057);
            this.BtnTablaCtasCorrientes.Enabled = Conversions.ToBoolean(this.IngModulos.nodo058);
            this.BtnTablaFormasPago.Enabled = Conversions.ToBoolean(this.IngModulos.nodo059);
            this.BtnTablaVendedores.Enabled = Conversions.ToBoolean(this.IngModulos.nodo060);
            this.BtnTablaCobradores.Enabled = Conversions.ToBoolean(this.IngModulos.nodo061);
            this.BtnTablaTipoComprobantes.Enabled = Conversions.ToBoolean(this.IngModulos.nodo062);
            this.BtnTablaFlujoEfectivo.Enabled = Conversions.ToBoolean(this.IngModulos.nodo063);
            this.BtnTablaMonedas.Enabled = Conversions.ToBoolean(this.IngModulos.nodo064);

            this.BtnOpciones.Enabled = Conversions.ToBoolean(this.IngModulos.nodo065);
            this.BtnCambioAño.Enabled = Conversions.ToBoolean(this.IngModulos.nodo066);
            this.BtnAbreCierraMes.Enabled = Conversions.ToBoolean(this.IngModulos.nodo067);
            this.BtnPerfiles.Enabled = Conversions.ToBoolean(this.IngModulos.nodo068);

            this.BtnFoliador.Enabled = Conversions.ToBoolean(this.IngModulos.nodo069);

            // From here on, several lines set Visible rather than Enabled, which hides whole
            // ribbon tabs or bars instead of greying out a button. nodo049 both enables
            // btnIngresarBienes and shows RbActivos and RbMineduc.
            this.RtiActivoFijo.Visible = Conversions.ToBoolean(this.IngModulos.nodo004);
            this.RbActivos.Visible = Conversions.ToBoolean(this.IngModulos.nodo049);
            this.RbMineduc.Visible = Conversions.ToBoolean(this.IngModulos.nodo049);
            this.RbMaestros.Visible = Conversions.ToBoolean(this.IngModulos.nodo053);
            this.RbDisenos.Visible = Conversions.ToBoolean(this.IngModulos.nodo050);

            this.RibbonTabItemHonorarios.Visible = Conversions.ToBoolean(this.IngModulos.nodo070);
            this.BtnIngresoHonorarios.Enabled = Conversions.ToBoolean(this.IngModulos.nodo071);
            this.BtnLibroHonorarios.Enabled = Conversions.ToBoolean(this.IngModulos.nodo077);
            this.BtnContabilizacionHonorarios.Enabled = Conversions.ToBoolean(this.IngModulos.nodo078);
            this.BtnListadoHonorarios.Enabled = Conversions.ToBoolean(this.IngModulos.nodo079);
            this.BtnLibroCompraMiPyme.Enabled = Conversions.ToBoolean(this.IngModulos.nodo080);
            this.ButtonItemImportadorComprobantes.Enabled = Conversions.ToBoolean(this.IngModulos.nodo081);

            // Nodo102 shows or hides the entire Rendicion tab, while Nodo103 to Nodo111 and
            // Nodo118 enable the individual buttons on it.
            this.RibbonTabItemRendicion.Visible = Conversions.ToBoolean(this.IngModulos.Nodo102);
            this.btnFondos.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo103);
            this.btnFondoEmitidos.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo104);
            this.bntFondosPendientes.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo105);
            this.btnFondosCerrados.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo106);
            this.btnRendicion.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo107);
            this.btnRendEmitidas.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo108);
            this.BtnRendDetallada.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo109);
            this.BtnGrillaGastos.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo118);
            this.btnConceptoRendicio.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo110);
            this.btnTipoFondo.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo111);
            this.btnImportarComprobantes.Enabled = Conversions.ToBoolean(this.IngModulos.nodo080);
            this.btnDetallesComprobantes.Enabled = Conversions.ToBoolean(this.IngModulos.nodo080);
            this.btnFoliosDisponibles.Enabled = Conversions.ToBoolean(this.IngModulos.nodo080);

            this.BtnBalanceClasificado.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo112);
            this.BtnEstadoResultado.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo113);
            this.RibbonTabItem2.Visible = Conversions.ToBoolean(this.IngModulos.nodo003);

            this.ButtonItem5.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo114);
            this.ButtonItem7.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo115);
            this.ButtonItem8.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo117);
            this.btnImportarComprasBD_Global.Enabled = Conversions.ToBoolean(this.IngModulos.Nodo116);
        }

        private bool leer_tablatemp(string tabla)
        {
            try
            {
                string ConexionRemota = "Data Source=" + MdlVariables.mi_Servidor + ";Initial Catalog=Master;Persist Security Info=True;User ID=" + MdlVariables.usuario + ";Password=" + MdlVariables.pass + ";Connect Timeout=5";
                string getrut = "peldarex.dbo.sp_AutSistemasLeer @tabla";

                SqlConnection SQConceccion = new SqlConnection(ConexionRemota);
                SQConceccion.Open();

                SqlDataReader VSQLActualiza;
                SqlCommand Comando = new SqlCommand(getrut, SQConceccion);
                Comando.Parameters.AddWithValue("@tabla", (object)tabla ?? DBNull.Value);

                VSQLActualiza = Comando.ExecuteReader();
                Comando.Dispose();
                if (VSQLActualiza.Read())
                {
                    MdlVariables.rutempresa = Conversions.ToString(VSQLActualiza["rutempresa"]);
                    MdlVariables.login_id = Conversions.ToString(VSQLActualiza["login"]);
                }
                SQConceccion.Close();

                return true;
            }
            catch (Exception Ex)
            {
                return false;
            }
        }
        /// <summary>
        /// Reads the UsrSesion row whose ID equals the argument and copies rutempresa, login and
        /// valor, the last one into the form's valor field. A null argument is sent as an empty
        /// string rather than DBNull, so it is compared as an ID value. No matching row still
        /// returns true and leaves all three values unchanged.
        /// </summary>
        private bool leer_tablatemp2(string tabla)
        {
            try
            {
                string ConexionRemota = "Data Source=" + MdlVariables.mi_Servidor + ";Initial Catalog=Master;Persist Security Info=False;User ID=" + MdlVariables.usuario + ";Password=" + MdlVariables.pass + ";Connect Timeout=5";
                string getrut = "SELECT * FROM PELDAREX.DBO.UsrSesion where ID=@id";

                SqlConnection SQConceccion = new SqlConnection(ConexionRemota);
                SQConceccion.Open();

                SqlDataReader VSQLActualiza;
                SqlCommand Comando = new SqlCommand(getrut, SQConceccion);
                Comando.Parameters.AddWithValue("@id", (object)tabla ?? string.Empty);

                VSQLActualiza = Comando.ExecuteReader();
                Comando.Dispose();
                if (VSQLActualiza.Read())
                {
                    MdlVariables.rutempresa = Conversions.ToString(VSQLActualiza["rutempresa"]);
                    MdlVariables.login_id = Conversions.ToString(VSQLActualiza["login"]);
                    valor = Conversions.ToString(VSQLActualiza["valor"]);
                }
                SQConceccion.Close();

                return true;
            }
            catch (Exception Ex)
            {
                return false;
            }
        }
        #endregion
        private void ButtonItem19_Click(object sender, EventArgs e)
        {
        }
        private void ButtonItem29_Click(object sender, EventArgs e)
        {
            // validar_coneccion receives the form name and the clicked item's text from
            // sender.ToString(); when it returns false the handler exits without doing anything
            // else.
            if (!MdlVariables.validar_coneccion(this.Name, sender.ToString()))
                return;
        }
        /// <summary>
        /// Opens the voucher form only after validar_coneccion passes.
        /// </summary>
        private void ButtonItem7_Click(object sender, System.EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(this.Name, sender.ToString()))
                return;
            // Show, then Activate, then setting WindowState to Normal brings the form to the front
            // even if it is already open behind other windows or minimized.
            MyProject.Forms.frmComprobante.Show();
            MyProject.Forms.frmComprobante.Activate();
            MyProject.Forms.frmComprobante.WindowState = FormWindowState.Normal;
        }
        /// <summary>
        /// Unlike ButtonItem7_Click, this handler opens the chart of accounts form without calling
        /// validar_coneccion first.
        /// </summary>
        private void ButtonItem8_Click(object sender, EventArgs e)
        {
            MyProject.Forms.FrmPlandeCuentas.Show();
        }
        /// <summary>
        /// Opens the banks form directly, without the validar_coneccion check.
        /// </summary>
        private void ButtonItem9_Click(object sender, EventArgs e)
        {
            MyProject.Forms.FrmBancos.Show();
        }

        private void ButtonItem10_Click(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Opens the purchase and sales documents form directly, without the validar_coneccion
        /// check.
        /// </summary>
        private void ButtonItem31_Click(object sender, EventArgs e)
        {
            MyProject.Forms.FrmDocumentoscyv.Show();
        }
        private void ButtonItem32_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(this.Name, sender.ToString()))
                return;

        }
        private void ButtonItem33_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(this.Name, sender.ToString()))
                return;

        }
        private void ButtonItem67_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(this.Name, sender.ToString()))
                return;

        }

        private void ButtonItem68_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(this.Name, sender.ToString()))
                return;
        }

        private void ButtonItem69_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(this.Name, sender.ToString()))
                return;
        }

        private void ButtonItem4_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(this.Name, sender.ToString()))
                return;
        }

        private void ButtonItem17_Click(object sender, EventArgs e)
        {
            if (!MdlVariables.validar_coneccion(this.Name, sender.ToString()))
                return;
        }
    }
}
