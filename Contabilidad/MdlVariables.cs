/*
 * Keeps the program's shared state as public static fields: connection data, session and company
 * values, and the values that help forms hand back to their callers. It also offers the common
 * helpers used around the program: message boxes, a daily log file, corner balloons, a connection
 * check, bulk enabling of controls and lookups of the session user's data. Other modules read the
 * fields directly (for example, StrCon and dirdellog in MdlGestion), so they must be filled before
 * those modules run. The connection check and the user lookups each open a connection per call and
 * close it at once.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Variables globales del sistema (conexion, sesion, empresa, retornos de las ayudas) y los
    /// mensajes comunes. La llenan el inicio (FrmMenuPrincipal.Inicio) y las ayudas.
    /// </summary>
    public static class MdlVariables
    {
        #region Conexion
        /// <summary>
        /// Connection string of the company database, used by ConexionOK and by the other modules
        /// that open SqlConnection; while it is still "" no connection can open.
        /// </summary>
        public static string StrCon = "";
        public static string stringConnectionAdminMaster = "";
        public static string mi_Servidor = "";
        public static string usuario = "";
        public static string pass = "";
        public static string puerto = "0";
        public static string bdempresa = "";
        public static string dirini = "";
        /// <summary>
        /// Passed as the dir argument of Log; when it is empty, Log writes to a Log folder under
        /// the program's base directory instead.
        /// </summary>
        public static string dirdellog = "";
        public static string server_version = "";
        public static string cnxRindeOnline = "";
        public static string urlApiSync = "";
        #endregion

        #region Sesion y empresa
        public static string login_id = "";
        public static string rutempresa = "";
        public static string rutconexion = "";
        public static string rutCompletoEmpresa = "";
        public static string token = "";
        public static string modoexit = "0";
        public static string folio = "";
        public static int idContrato;
        public static int idEmpresa;
        public static int pais;
        public static int contrato;
        public static bool panama;
        public static bool terminarapp;
        public static bool recapcha;
        public static string empresaPais = "56";
        public static int dvPanama;
        public static DateTime FechaSrv;
        public static DataSet DsMenu = new DataSet();
        public static string imp_doc_elec = "";
        public static string uni_import = "";
        public static string uni_export = "";
        public static string[] mensajes_exp;
        #endregion

        #region Retornos de ayudas y formularios
        public static DataTable tDataSource;
        public static long retornoInteger;
        public static string retornoString = "";
        public static string retornoString2 = "";
        public static string codigocte = "";
        public static string codigobus = "";
        public static int codigobod;
        public static string codigodoc = "";
        public static bool abrir_comprobante;
        public static bool abrirdoc;
        public static bool abrirrutctacte;
        public static bool nuevo_registro;
        public static bool nuevo_registro_ok;
        public static bool edicion_rapida;
        public static int grupoInforme;
        public static int periodoInforme;
        public static string activo_printer_Eti = "";
        public static string default_printer = "";
        public static string ruta_addon1 = "", ruta_addon2 = "", ruta_addon3 = "", ruta_addon4 = "", ruta_addon5 = "";
        public static string desc_addon1 = "", desc_addon2 = "", desc_addon3 = "", desc_addon4 = "", desc_addon5 = "";
        public static string rutCliente = "";
        public static string txtrutCliente_G = "", txtdircte_G = "", txtfoncte_G = "", txtfaxcte_G = "", txtCiudad_G = "";
        public static int cmbregcte_G, cmbciucte_G, cmbcomcte_G;
        public static int Tipo_Analisis;
        public static int idPagoFin;
        public static DateTime fechaPagoFin;
        public static decimal montoPagoFin;
        public static string glosaPagoFin = "";
        public static int tipoPagoFin;
        public static int tipoPagoFin2;
        public static int idBancoFin;
        public static int idConceptoFin;
        #endregion

        #region Mensajes
        public static void Alerta_Msgbox(string msg, string titulo)
        {
            MessageBox.Show(msg, titulo, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
        }

        public static void Info_Msgbox(string msg, string titulo)
        {
            MessageBox.Show(msg, titulo, MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        /// <summary>Pregunta Si/No/Cancelar; devuelve el DialogResult como entero (6 = Si).</summary>
        public static int Pregunta_Msgbox(string msg, string titulo)
        {
            // DialogResult values as integers: Yes is 6, No is 7 and Cancel is 2; closing the box
            // with its close button also gives Cancel (2) here.
            return (int)MessageBox.Show(msg, titulo, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question);
        }

        /// <summary>Pregunta Si/No; devuelve el DialogResult como entero (6 = Si).</summary>
        public static int PreguntaSimple_Msgbox(string msg, string titulo)
        {
            // With only Yes/No buttons, the result is 6 for Yes or 7 for No.
            return (int)MessageBox.Show(msg, titulo, MessageBoxButtons.YesNo, MessageBoxIcon.Question);
        }

        /// <summary>
        /// Escribe una linea en el log del dia (carpeta dir) y, si brw, muestra el mensaje
        /// (con el detalle cuando pg2).
        /// </summary>
        public static void Log(string dir, string msg, string stack = "", bool brw = false, MessageBoxIcon icono = MessageBoxIcon.None, string titulo = "", bool pg2 = false)
        {
            // Errors while writing the file are swallowed, so a log call never throws into the
            // catch block that called it, and the message box below still appears.
            try
            {
                // An empty or null dir falls back to a Log folder next to the executable.
                string carpeta = string.IsNullOrEmpty(dir) ? Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Log") : dir;
                // CreateDirectory does nothing if the folder already exists, so every call can
                // make sure the folder is there.
                Directory.CreateDirectory(carpeta);
                // The file name carries the date as yyyyMMdd, so all the lines of one day go to
                // the same file and a new file starts each day.
                string archivo = Path.Combine(carpeta, "Log_" + DateTime.Now.ToString("yyyyMMdd") + ".txt");
                // Line format: date and time, the login in brackets, the message, then " | " and
                // the stack only when stack is not empty.
                File.AppendAllText(archivo, DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss") + " [" + login_id + "] " + msg + (string.IsNullOrEmpty(stack) ? "" : " | " + stack) + Environment.NewLine);
            }
            catch (Exception)
            {
            }
            if (brw)
            {
                // The stack is shown under the message only when pg2 is true and the stack is not
                // empty; otherwise only msg is shown.
                MessageBox.Show(pg2 && !string.IsNullOrEmpty(stack) ? msg + Environment.NewLine + stack : msg, titulo, MessageBoxButtons.OK, icono);
            }
        }

        /// <summary>
        /// Six-argument overload for callers without pg2; it forwards with pg2 false, so the stack
        /// is logged but never shown.
        /// </summary>
        public static void Log(string dir, string msg, string stack, bool flagmsg, MessageBoxIcon icono, string titulo)
        {
            Log(dir, msg, stack, brw: flagmsg, icono, titulo, pg2: false);
        }

        /// <summary>
        /// Aviso en globo en la esquina de la pantalla por segundos. icono: 1 informacion, 2 alerta,
        /// 3 error, 4 cierre del sistema.
        /// </summary>
        public static void Mensaje_Balloom(Form owner, string titulo, string msg, int segundos, int icono)
        {
            BalloonBase globo;
            // Icon 1, and any value other than 2, 3 or 4, falls to the information balloon.
            switch (icono)
            {
                case 2: globo = My.MyProject.Forms.BalloonAlert; break;
                case 3: globo = My.MyProject.Forms.BalloonError; break;
                case 4: globo = My.MyProject.Forms.BalloonCierre; break;
                default: globo = My.MyProject.Forms.BalloonInfo; break;
            }
            globo.Mostrar(owner, titulo, msg, segundos);
        }
        #endregion

        #region Conexion y usuario
        /// <summary>True si la base de la empresa responde. silencioso: sin mensaje al fallar.</summary>
        public static bool ConexionOK(bool silencioso)
        {
            try
            {
                // Opening and closing the connection is the whole test: true as soon as Open
                // succeeds, and the using block closes it again.
                using (SqlConnection cn = new SqlConnection(StrCon))
                {
                    cn.Open();
                    return true;
                }
            }
            catch (Exception ex)
            {
                // silencioso only hides the alert; the result is false either way.
                if (!silencioso)
                    Alerta_Msgbox("Sin conexión con el servidor " + mi_Servidor + Environment.NewLine + ex.Message, "Conexión");
                return false;
            }
        }

        /// <summary>
        /// Antes de abrir una opcion: revisa la conexion; sin ella avisa, deja registro y devuelve false.
        /// </summary>
        public static bool validar_coneccion(string formulario, string opcion)
        {
            // Calls ConexionOK in silent mode so that the user gets a single alert, the one below
            // that names the option, not two.
            if (ConexionOK(true))
                return true;
            // formulario goes in as the stack argument, so the log line ends with " | " and the
            // form name.
            Log(dirdellog, "Sin conexión al abrir " + opcion, formulario);
            Alerta_Msgbox("Sin conexión con el servidor " + mi_Servidor + ". No se puede abrir " + opcion, "Conexión");
            return false;
        }

        /// <summary>Habilita o deshabilita los controles del formulario (con sus hijos cuando hijos).</summary>
        public static void EnableControls(bool habilitar, Control contenedor, bool hijos)
        {
            // Only the controls inside contenedor change, not contenedor itself; nested containers
            // are visited only when hijos is true.
            foreach (Control c in contenedor.Controls)
            {
                c.Enabled = habilitar;
                if (hijos && c.HasChildren)
                    EnableControls(habilitar, c, hijos);
            }
        }

        /// <summary>Un dato del usuario de la sesion en PELDAREX.dbo.Usuarios ("" si no hay).</summary>
        private static object DatoUsuario(string columna)
        {
            try
            {
                // Builds its own connection to the PELDAREX catalog on the session server with the
                // session's user and password, apart from StrCon, and with a 5-second connect
                // timeout so a failure returns quickly.
                string conexion = "Data Source=" + mi_Servidor + ";Initial Catalog=PELDAREX;Persist Security Info=False;User ID=" + usuario + ";Password=" + pass + ";Connect Timeout=5";
                using (SqlConnection cn = new SqlConnection(conexion))
                {
                    cn.Open();
                    // The column name becomes part of the SELECT text, while the login goes in as
                    // a parameter; the wrappers below pass fixed column names.
                    SqlCommand cmd = new SqlCommand("SELECT " + columna + " FROM Usuarios WHERE login = @login", cn);
                    cmd.Parameters.AddWithValue("@login", login_id);
                    // ExecuteScalar gives the first column of the first row, or null when no user
                    // has that login.
                    object valor = cmd.ExecuteScalar();
                    // Both a missing row and a NULL column come back as "", so callers cannot tell
                    // them apart.
                    return valor == null || Information.IsDBNull(valor) ? "" : valor;
                }
            }
            catch (Exception)
            {
                // Any failure (no server, bad credentials, unknown column) also returns "" without
                // a log entry.
                return "";
            }
        }

        /// <summary>
        /// Each wrapper runs a separate query on a new connection, so reading several user values
        /// means several round trips.
        /// </summary>
        public static object unidad() { return DatoUsuario("unidad"); }
        public static object Rut_cliente() { return DatoUsuario("rutcliente"); }
        public static object admin() { return DatoUsuario("administrador"); }
        public static object usuariologeado() { return DatoUsuario("login"); }
        public static object solopropiosusuario() { return DatoUsuario("solopropios"); }
        public static object solopropiosnodo() { return DatoUsuario("solopropiosnodo"); }
        #endregion
    }
}
