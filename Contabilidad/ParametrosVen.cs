/*
 * Reads one row of sales parameters from VenParametros into public fields. Leer must succeed
 * before directorio3 and año hold database values; until then they stay "" and 0.
 */
using System;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>Parametros de ventas (VenParametros): carpeta de los libros electronicos y año en curso.</summary>
    public class ParametrosVen
    {
        private readonly string _strCon;
        public string directorio3 = "";
        public int año;

        public ParametrosVen(string strCon)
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
                    // TOP 1 has no ORDER BY, so if VenParametros holds several rows, which one is
                    // read is not fixed.
                    SqlCommand cmd = new SqlCommand("SELECT TOP 1 directorio3, año FROM VenParametros", cn);
                    using (SqlDataReader dr = cmd.ExecuteReader())
                    {
                        if (!dr.Read())
                            return false;
                        directorio3 = Conversions.ToString(dr["directorio3"]);
                        año = Conversions.ToInteger(dr["año"]);
                        return true;
                    }
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, "ParametrosVen.Leer: " + ex.Message);
                return false;
            }
        }
    }
}
