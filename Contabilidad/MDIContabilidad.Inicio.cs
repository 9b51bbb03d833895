using System;
using System.Data.SqlClient;
using System.IO;
using System.Windows.Forms;
using EncDec;
using Microsoft.VisualBasic;

namespace Contabilidad
{
    /// <summary>
    /// Second start of the program: the older main window, MDIContabilidad. It takes the same settings
    /// (CONFIG.INI beside the program: CONEXION SERVIDOR, USER, PASS, PUERTO) and the same session
    /// (PELDAREX.DBO.UsrSesion, whose ID is the first argument) as the main start, opens the company
    /// catalog PELDAREX_&lt;rut&gt; and fills the Principal globals the older forms read: company, user,
    /// branch, system number and currencies.
    /// </summary>
    public static class InicioMDI
    {
        public static void Iniciar(string[] args)
        {
            Application.EnableVisualStyles();
            if (MdlVariables.dirini == "")
            {
                MdlVariables.dirini = Path.Combine(Application.StartupPath, "CONFIG.INI");
            }
            if (!File.Exists(MdlVariables.dirini))
            {
                Interaction.MsgBox("Falta Archivo CONFIG.INI", MsgBoxStyle.OkOnly, null);
                return;
            }
            LeerConfiguracion();
            // The session ID is the first argument, as for the main start (Main without arguments: the command line).
            if (args == null) args = System.Linq.Enumerable.ToArray(System.Linq.Enumerable.Skip(Environment.GetCommandLineArgs(), 1));
            string sesion = args.Length > 0 ? args[0] : "";
            if (!LeerSesion(sesion))
            {
                Interaction.MsgBox("No hay una sesión abierta para este equipo. Ingrese al sistema desde el programa de ingreso.", MsgBoxStyle.Critical, "Sesión");
                return;
            }
            MdlVariables.bdempresa = "PELDAREX_" + MdlVariables.rutempresa;
            new ClsConexion().BDD_(MdlVariables.bdempresa);
            global::BD.ABD.CadenaConexion = MdlVariables.StrCon;
            CargarPrincipal(MdlVariables.StrCon, MdlVariables.rutempresa, MdlVariables.login_id);
            Application.Run(new MDIContabilidad());
        }

        /// <summary>Server, user, password (decrypted) and port from CONFIG.INI, as the main start reads them.</summary>
        private static void LeerConfiguracion()
        {
            CIniClass ini = new CIniClass();
            ini.Archivo = MdlVariables.dirini;
            MdlVariables.mi_Servidor = ini.LeeIni("CONEXION", "SERVIDOR", "").Trim().Replace("\0", "");
            MdlVariables.usuario = ini.LeeIni("CONEXION", "USER", "").Trim().Replace("\0", "");
            MdlVariables.pass = new Clase_EncDec().DecryptText(ini.LeeIni("CONEXION", "PASS", "").Trim().Replace("\0", ""));
            MdlVariables.puerto = ini.LeeIni("CONEXION", "PUERTO", "0");
            if (MdlVariables.mi_Servidor.Split('\\').Length == 1 && Conversion.Val(MdlVariables.puerto) != 0)
            {
                MdlVariables.mi_Servidor = MdlVariables.mi_Servidor + "," + MdlVariables.puerto;
            }
        }

        /// <summary>The session row: company rut and login.</summary>
        private static bool LeerSesion(string id)
        {
            string conexion = "Data Source=" + MdlVariables.mi_Servidor + ";Initial Catalog=Master;Persist Security Info=False;User ID=" + MdlVariables.usuario + ";Password=" + MdlVariables.pass + ";Connect Timeout=5";
            using (SqlConnection cnn = new SqlConnection(conexion))
            {
                cnn.Open();
                SqlCommand cmd = new SqlCommand("SELECT rutempresa, login FROM PELDAREX.DBO.UsrSesion WHERE ID = @id", cnn);
                cmd.Parameters.AddWithValue("@id", id);
                using (SqlDataReader dr = cmd.ExecuteReader())
                {
                    if (!dr.Read()) return false;
                    MdlVariables.rutempresa = Convert.ToString(dr["rutempresa"]).Trim();
                    MdlVariables.login_id = Convert.ToString(dr["login"]).Trim();
                    return true;
                }
            }
        }

        /// <summary>
        /// The Principal globals from the company catalog: the company whose RUC is the session's rut,
        /// the user named as the session's login, the company's first branch, this program's system
        /// (SISTEMAS "CONTABILIDAD") and the two currencies of highest priority (MONEDA1, MONEDA2).
        /// </summary>
        public static void CargarPrincipal(string cadena, string rut, string login)
        {
            using (SqlConnection cnn = new SqlConnection(cadena))
            {
                cnn.Open();
                SqlCommand cmd = new SqlCommand("SELECT CODEMPRESA, RTRIM(ISNULL(DESEMPRESA, NOMCONTRIBUYENTE)) AS DESEMPRESA FROM EMPRESA WHERE RUCCONTRIBUYENTE = @rut", cnn);
                cmd.Parameters.AddWithValue("@rut", rut);
                using (SqlDataReader dr = cmd.ExecuteReader())
                {
                    if (dr.Read())
                    {
                        Principal.EmpCodigo = Convert.ToInt64(dr["CODEMPRESA"]);
                        Principal.EmpDescripcion = Convert.ToString(dr["DESEMPRESA"]);
                    }
                }
                Principal.UsuCodigo = Convert.ToInt64(Leer(cnn, "SELECT CODUSUARIO FROM USUARIO WHERE DESUSUARIO = @texto AND CODEMPRESA = @emp", login, 0L));
                cmd = new SqlCommand("SELECT CODSUCURSAL, RTRIM(DESSUCURSAL) AS DESSUCURSAL FROM SUCURSAL WHERE CODEMPRESA = @emp ORDER BY NUMSUCURSAL", cnn);
                cmd.Parameters.AddWithValue("@emp", Principal.EmpCodigo);
                using (SqlDataReader dr = cmd.ExecuteReader())
                {
                    if (dr.Read())
                    {
                        Principal.SucCodigo = Convert.ToInt64(dr["CODSUCURSAL"]);
                        Principal.SucDescripcion = Convert.ToString(dr["DESSUCURSAL"]);
                    }
                }
                Principal.NumSistemas = Convert.ToInt64(Conversion.Val(Leer(cnn, "SELECT NUMSISTEMAS FROM SISTEMAS WHERE DESSISTEMAS = @texto AND CODEMPRESA = @emp", "CONTABILIDAD", 0L)));
                cmd = new SqlCommand("SELECT RTRIM(NUMMONEDA) AS NUMMONEDA FROM MONEDA WHERE CODEMPRESA = @emp ORDER BY PRIORIDAD", cnn);
                cmd.Parameters.AddWithValue("@emp", Principal.EmpCodigo);
                using (SqlDataReader dr = cmd.ExecuteReader())
                {
                    if (dr.Read()) Principal.MONEDA1 = Convert.ToString(dr["NUMMONEDA"]);
                    if (dr.Read()) Principal.MONEDA2 = Convert.ToString(dr["NUMMONEDA"]);
                }
            }
        }

        private static object Leer(SqlConnection cnn, string sql, string texto, object porDefecto)
        {
            SqlCommand cmd = new SqlCommand(sql, cnn);
            cmd.Parameters.AddWithValue("@texto", texto);
            cmd.Parameters.AddWithValue("@emp", Principal.EmpCodigo);
            object valor = cmd.ExecuteScalar();
            return valor == null || valor == DBNull.Value ? porDefecto : valor;
        }
    }
}
