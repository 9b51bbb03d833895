/*
 * Loads the session company's registration data by calling the stored procedure sp_Registro_Sel
 * with the company rut. All values come back as strings. Leer returns true only when a row was
 * read, and it logs and swallows any exception.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Datos de registro de la empresa de la sesion (rut, nombre de fantasia, representante,
    /// resolucion del SII), leidos con sp_Registro_Sel.
    /// </summary>
    public class Registro
    {
        private readonly string _strCon;
        public string rutemp = "";
        public string digemp = "";
        public string nombre = "";
        public string nombrefantasia = "";
        public string rutrep = "";
        public string digrep = "";
        public string fecha_resol = "";
        public string numero_resol = "";

        public Registro(string strCon)
        {
            _strCon = strCon;
        }

        /// <summary>
        /// Fields are filled only when a row comes back. If nothing is found or an error occurs,
        /// they keep their previous values, which are empty strings on a new instance.
        /// </summary>
        public bool Leer()
        {
            try
            {
                using (SqlConnection cn = new SqlConnection(_strCon))
                {
                    cn.Open();
                    SqlCommand cmd = new SqlCommand("sp_Registro_Sel", cn);
                    cmd.CommandType = CommandType.StoredProcedure;
                    // MdlVariables.rutempresa must be set before Leer is called. A null rut is
                    // sent as an empty string, not as DBNull.
                    cmd.Parameters.AddWithValue("@rut", MdlVariables.rutempresa ?? "");
                    using (SqlDataReader dr = cmd.ExecuteReader())
                    {
                        if (!dr.Read())
                            return false;
                        // Each column is converted with Conversions.ToString, so dates and numbers
                        // such as fecha_resol arrive in their string form.
                        rutemp = Conversions.ToString(dr["rutemp"]);
                        digemp = Conversions.ToString(dr["digemp"]);
                        nombre = Conversions.ToString(dr["nombre"]);
                        nombrefantasia = Conversions.ToString(dr["nombrefantasia"]);
                        rutrep = Conversions.ToString(dr["rutrep"]);
                        digrep = Conversions.ToString(dr["digrep"]);
                        fecha_resol = Conversions.ToString(dr["fecha_resol"]);
                        numero_resol = Conversions.ToString(dr["numero_resol"]);
                        return true;
                    }
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, "Registro.Leer: " + ex.Message);
                return false;
            }
        }
    }
}
