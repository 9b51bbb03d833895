/*
 * Looks up the numinvfin value of one venEncabezado row by grudoc, coddoc and numinv, using
 * parameters and a connection per call. ClsRegion only takes a connection string.
 */
using System;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>Encabezado de un documento de venta (venEncabezado) por grupo, codigo y numero.</summary>
    public class ClsEncabezado
    {
        private readonly string _strCon;
        public string grudoc = "";
        public string coddoc = "";
        public string numinv = "";
        public string numinvfin = "";

        public ClsEncabezado(string strCon)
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
                    SqlCommand cmd = new SqlCommand("SELECT numinvfin FROM venEncabezado WHERE grudoc = @grudoc AND coddoc = @coddoc AND numinv = @numinv", cn);
                    // Null key fields are sent as empty strings, which match only rows with empty
                    // values.
                    cmd.Parameters.AddWithValue("@grudoc", grudoc ?? "");
                    cmd.Parameters.AddWithValue("@coddoc", coddoc ?? "");
                    cmd.Parameters.AddWithValue("@numinv", numinv ?? "");
                    using (SqlDataReader dr = cmd.ExecuteReader())
                    {
                        // With no row, numinvfin keeps its value and the method returns false.
                        // Errors are logged and also return false.
                        if (!dr.Read())
                            return false;
                        numinvfin = Conversions.ToString(dr["numinvfin"]);
                        return true;
                    }
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, "ClsEncabezado.Leer: " + ex.Message);
                return false;
            }
        }
    }

    /// <summary>Region (priRegion); los libros electronicos solo la declaran.</summary>
    public class ClsRegion
    {
        /// <summary>
        /// The connection string is not stored, and the class has no members that could use it.
        /// </summary>
        public ClsRegion(string strCon)
        {
        }
    }
}
