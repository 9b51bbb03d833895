/*
 * Reads and writes the settings row of conPanama, which holds the identifier names for the company
 * and for persons and the name of the tax. Leer fills the three public fields from the first row
 * and returns false when the table is empty or the query fails, logging the error. Grabar updates
 * the row, or inserts one when the table is empty, passing the fields as parameters and saving
 * null as "". A failed save shows a message box instead of logging.
 */
using System;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Nombres propios de una empresa de Panama (conPanama, una fila): como se llama el
    /// identificador unico de la empresa y de las personas, y el impuesto.
    /// </summary>
    public class ClsPanama
    {
        /// <summary>
        /// Each call opens and disposes its own connection from this string, so no connection state
        /// is kept between calls.
        /// </summary>
        private readonly string _strCon;
        public string IdentificadorUnicoEmp = "";
        public string IdentificadorUnicoPer = "";
        public string NombreImpuesto = "";

        public ClsPanama(string strCon)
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
                    SqlCommand cmd = new SqlCommand("SELECT TOP 1 identificadorUnicoEmp, identificadorUnicoPer, nombreImpuesto FROM conPanama", cn);
                    using (SqlDataReader dr = cmd.ExecuteReader())
                    {
                        // On an empty table the fields keep their previous values, which are "" on
                        // a new instance.
                        if (!dr.Read())
                            return false;
                        IdentificadorUnicoEmp = Conversions.ToString(dr["identificadorUnicoEmp"]);
                        IdentificadorUnicoPer = Conversions.ToString(dr["identificadorUnicoPer"]);
                        NombreImpuesto = Conversions.ToString(dr["nombreImpuesto"]);
                        return true;
                    }
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, "ClsPanama.Leer: " + ex.Message);
                return false;
            }
        }

        public bool Grabar()
        {
            try
            {
                using (SqlConnection cn = new SqlConnection(_strCon))
                {
                    cn.Open();
                    // The UPDATE has no WHERE clause and writes every row. The INSERT runs only
                    // when the table is empty, so repeated saves keep a single row.
                    SqlCommand cmd = new SqlCommand("IF EXISTS (SELECT 1 FROM conPanama) UPDATE conPanama SET identificadorUnicoEmp = @emp, identificadorUnicoPer = @per, nombreImpuesto = @imp ELSE INSERT INTO conPanama (identificadorUnicoEmp, identificadorUnicoPer, nombreImpuesto) VALUES (@emp, @per, @imp)", cn);
                    cmd.Parameters.AddWithValue("@emp", IdentificadorUnicoEmp ?? "");
                    cmd.Parameters.AddWithValue("@per", IdentificadorUnicoPer ?? "");
                    cmd.Parameters.AddWithValue("@imp", NombreImpuesto ?? "");
                    cmd.ExecuteNonQuery();
                    return true;
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox(ex.Message, "Error");
                return false;
            }
        }
    }
}
