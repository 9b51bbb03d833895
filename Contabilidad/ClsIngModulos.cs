/*
 * Loads a user's menu permissions from conPermisosUsuario into a dictionary keyed by node text,
 * then answers one read-only property per node. LeerPermisos must run first: before it runs, or
 * after it fails, lookups find nothing and every property returns false. Each property boxes a
 * bool in an object, true only when the node has a row whose permiso converts to true.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Permisos del usuario sobre las opciones del menu (conPermisosUsuario: login, nodo, permiso).
    /// Cada nodoNNN es true cuando el usuario tiene esa opcion; una opcion sin fila queda en false.
    /// </summary>
    public class ClsIngModulos
    {
        private readonly string _strCon;
        private readonly string _login;
        /// <summary>
        /// Keys are compared without regard to case and hold node codes trimmed of spaces, such as
        /// "102" or "003".
        /// </summary>
        private readonly Dictionary<string, bool> _permisos = new Dictionary<string, bool>(StringComparer.OrdinalIgnoreCase);

        /// <summary>login: el usuario cuyos permisos se leen (Nothing: el de la sesion).</summary>
        public ClsIngModulos(string strCon, string login)
        {
            _strCon = strCon;
            _login = login;
        }

        public void LeerPermisos()
        {
            // Cleared first, so a reload drops permissions that were removed, and a failed reload
            // leaves only the rows read before the error.
            _permisos.Clear();
            try
            {
                using (SqlConnection cn = new SqlConnection(_strCon))
                {
                    cn.Open();
                    SqlCommand cmd = new SqlCommand("SELECT nodo, permiso FROM conPermisosUsuario WHERE login = @login", cn);
                    // The login is chosen in this order: the constructor's value, then
                    // MdlVariables.login_id, then an empty string.
                    cmd.Parameters.AddWithValue("@login", _login ?? MdlVariables.login_id ?? "");
                    using (SqlDataReader dr = cmd.ExecuteReader())
                    {
                        while (dr.Read())
                            _permisos[Conversions.ToString(dr["nodo"]).Trim()] = Conversions.ToBoolean(dr["permiso"]);
                    }
                }
            }
            catch (Exception ex)
            {
                // Failures are passed to MdlVariables.Log only; the caller is not told, and the
                // permissions read so far stay in the dictionary.
                MdlVariables.Log(MdlVariables.dirdellog, "ClsIngModulos.LeerPermisos: " + ex.Message);
            }
        }

        /// <summary>
        /// Private lookup shared by every node property; an unknown node gives false instead of
        /// throwing.
        /// </summary>
        private object Permiso(string nodo)
        {
            // A node with no row and a node whose permiso is false both give false.
            return _permisos.TryGetValue(nodo, out bool valor) && valor;
        }

        /// <summary>
        /// Node codes are matched as text, so leading zeros count: nodo003 asks for "003", and a
        /// row stored as "3" would not match it.
        /// </summary>
        public object Nodo102 { get { return Permiso("102"); } }
        public object Nodo103 { get { return Permiso("103"); } }
        public object Nodo104 { get { return Permiso("104"); } }
        public object Nodo105 { get { return Permiso("105"); } }
        public object Nodo106 { get { return Permiso("106"); } }
        public object Nodo107 { get { return Permiso("107"); } }
        public object Nodo108 { get { return Permiso("108"); } }
        public object Nodo109 { get { return Permiso("109"); } }
        public object Nodo110 { get { return Permiso("110"); } }
        public object Nodo111 { get { return Permiso("111"); } }
        public object Nodo112 { get { return Permiso("112"); } }
        public object Nodo113 { get { return Permiso("113"); } }
        public object Nodo114 { get { return Permiso("114"); } }
        public object Nodo115 { get { return Permiso("115"); } }
        public object Nodo116 { get { return Permiso("116"); } }
        public object Nodo117 { get { return Permiso("117"); } }
        public object Nodo118 { get { return Permiso("118"); } }
        public object Nodo119 { get { return Permiso("119"); } }
        /// <summary>
        /// Properties that start with lowercase nodo use three-digit codes below 100, while the
        /// capitalised Nodo group covers 102 to 119.
        /// </summary>
        public object nodo003 { get { return Permiso("003"); } }
        public object nodo004 { get { return Permiso("004"); } }
        public object nodo007 { get { return Permiso("007"); } }
        public object nodo010 { get { return Permiso("010"); } }
        public object nodo011 { get { return Permiso("011"); } }
        public object nodo013 { get { return Permiso("013"); } }
        public object nodo014 { get { return Permiso("014"); } }
        public object nodo015 { get { return Permiso("015"); } }
        public object nodo016 { get { return Permiso("016"); } }
        public object nodo017 { get { return Permiso("017"); } }
        public object nodo019 { get { return Permiso("019"); } }
        public object nodo020 { get { return Permiso("020"); } }
        public object nodo021 { get { return Permiso("021"); } }
        public object nodo022 { get { return Permiso("022"); } }
        public object nodo024 { get { return Permiso("024"); } }
        public object nodo025 { get { return Permiso("025"); } }
        public object nodo028 { get { return Permiso("028"); } }
        public object nodo033 { get { return Permiso("033"); } }
        public object nodo034 { get { return Permiso("034"); } }
        public object nodo035 { get { return Permiso("035"); } }
        public object nodo036 { get { return Permiso("036"); } }
        public object nodo037 { get { return Permiso("037"); } }
        public object nodo041 { get { return Permiso("041"); } }
        public object nodo042 { get { return Permiso("042"); } }
        public object nodo043 { get { return Permiso("043"); } }
        public object nodo045 { get { return Permiso("045"); } }
        public object nodo046 { get { return Permiso("046"); } }
        public object nodo047 { get { return Permiso("047"); } }
        public object nodo048 { get { return Permiso("048"); } }
        public object nodo049 { get { return Permiso("049"); } }
        public object nodo050 { get { return Permiso("050"); } }
        public object nodo051 { get { return Permiso("051"); } }
        public object nodo052 { get { return Permiso("052"); } }
        public object nodo053 { get { return Permiso("053"); } }
        public object nodo054 { get { return Permiso("054"); } }
        public object nodo055 { get { return Permiso("055"); } }
        public object nodo056 { get { return Permiso("056"); } }
        public object nodo057 { get { return Permiso("057"); } }
        public object nodo058 { get { return Permiso("058"); } }
        public object nodo059 { get { return Permiso("059"); } }
        public object nodo060 { get { return Permiso("060"); } }
        public object nodo061 { get { return Permiso("061"); } }
        public object nodo062 { get { return Permiso("062"); } }
        public object nodo063 { get { return Permiso("063"); } }
        public object nodo064 { get { return Permiso("064"); } }
        public object nodo065 { get { return Permiso("065"); } }
        public object nodo066 { get { return Permiso("066"); } }
        public object nodo067 { get { return Permiso("067"); } }
        public object nodo068 { get { return Permiso("068"); } }
        public object nodo069 { get { return Permiso("069"); } }
        public object nodo070 { get { return Permiso("070"); } }
        public object nodo071 { get { return Permiso("071"); } }
        public object nodo077 { get { return Permiso("077"); } }
        public object nodo078 { get { return Permiso("078"); } }
        public object nodo079 { get { return Permiso("079"); } }
        public object nodo080 { get { return Permiso("080"); } }
        /// <summary>
        /// The codes are not contiguous: nodes missing from this list, such as 072 to 076, have no
        /// property and can only be read by adding one here.
        /// </summary>
        public object nodo081 { get { return Permiso("081"); } }
    }
}
