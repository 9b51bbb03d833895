using System;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// El usuario de la sesion: su token de PELDAREX.dbo.ObusToken (contrato y usuario) y el equipo
    /// (host) donde ese token esta en uso. Lo vigila FrmMenuPrincipal (una sola sesion por usuario).
    /// </summary>
    public class ClsUsuario
    {
        public string hostObus = "";
        public string tokenObus = "";

        /// <summary>True si el usuario tiene token; deja en hostObus el equipo que lo tiene.</summary>
        public bool LeerUsuarioObusToken()
        {
            try
            {
                string conexion = "Data Source=" + MdlVariables.mi_Servidor + ";Initial Catalog=PELDAREX;Persist Security Info=False;User ID=" + MdlVariables.usuario + ";Password=" + MdlVariables.pass + ";Connect Timeout=5";
                using (SqlConnection cn = new SqlConnection(conexion))
                {
                    cn.Open();
                    SqlCommand cmd = new SqlCommand("SELECT token, host FROM ObusToken WHERE contrato = @contrato AND usuario = @usuario", cn);
                    cmd.Parameters.AddWithValue("@contrato", MdlVariables.idContrato);
                    cmd.Parameters.AddWithValue("@usuario", MdlVariables.login_id ?? "");
                    using (SqlDataReader dr = cmd.ExecuteReader())
                    {
                        if (!dr.Read())
                            return false;
                        tokenObus = Conversions.ToString(dr["token"]);
                        hostObus = Conversions.ToString(dr["host"]);
                        return true;
                    }
                }
            }
            catch (Exception ex)
            {
                // Sin servidor no se sabe nada nuevo del token: la caida de la conexion la avisa el
                // sensor de conexion, no esta vigilancia.
                MdlVariables.Log(MdlVariables.dirdellog, "ClsUsuario.LeerUsuarioObusToken: " + ex.Message);
                if (hostObus == "")
                    hostObus = Environment.MachineName;
                return true;
            }
        }
    }
}
