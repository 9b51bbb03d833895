/*
 * Looks up one inventory article by the shared search code MdlVariables.codigobus and, when it is
 * found, stores its name in nomart. Each call opens and disposes its own connection.
 */
using System;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>Articulo del inventario (InvArticulos) buscado por su codigo de busqueda MdlVariables.codigobus.</summary>
    public class Articulos
    {
        private readonly string _strCon;
        public string nomart = "";

        public Articulos(string strCon)
        {
            _strCon = strCon;
        }

        public bool Leer()
        {
            try
            {
                using (SqlConnection cn = new SqlConnection(_strCon))
                {
                    cn.Open();
                    SqlCommand cmd = new SqlCommand("SELECT nomart FROM InvArticulos WHERE codbus = @codbus", cn);
                    // A null search code is sent as an empty string, which matches only rows whose
                    // codbus is empty.
                    cmd.Parameters.AddWithValue("@codbus", MdlVariables.codigobus ?? "");
                    object valor = cmd.ExecuteScalar();
                    // No row, or a NULL name, returns false and leaves nomart with its previous
                    // value.
                    if (valor == null || valor == DBNull.Value)
                        return false;
                    nomart = Conversions.ToString(valor);
                    return true;
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, "Articulos.Leer: " + ex.Message);
                return false;
            }
        }
    }
}
