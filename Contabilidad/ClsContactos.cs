/*
 * Reads and saves one contact row in conContactos, keyed by rutcte, codsuc and codcon. Every query
 * is parameterised, and each call opens and disposes its own connection. The three key fields are
 * held as text but sent as numbers through Numero. Leer records in _existe whether the row exists,
 * and Grabar uses that flag to choose between UPDATE and INSERT, so Grabar should follow a Leer on
 * the same key.
 */
using System;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Contacto de una sucursal de una cuenta corriente (conContactos; llave rutcte, codsuc, codcon).
    /// </summary>
    public class ClsContactos
    {
        private readonly string _strCon;
        /// <summary>
        /// True only after Leer found the row or Grabar succeeded; it decides whether Grabar
        /// updates or inserts.
        /// </summary>
        private bool _existe;
        public string rutcte = "";
        public string codsuc = "";
        public string codcon = "";
        public string nomcon = "";
        public string carcon = "";
        public string dircon = "";
        public string emacon = "";
        public string foncon1 = "";
        public string foncon2 = "";

        public ClsContactos(string strCon)
        {
            _strCon = strCon;
        }

        private static object Numero(string valor)
        {
            // Parses with the current culture. Empty or non-numeric text becomes 0, so "12" is
            // sent as 12.0, and "" or "12a" as 0.
            return double.TryParse(valor, out double n) ? (object)n : 0;
        }

        /// <summary>Lee el contacto de la llave; sin fila deja los datos como estan y devuelve false.</summary>
        public bool Leer(int opcion)
        {
            // Reset before the query, so a missing row or an error turns the next Grabar into an
            // INSERT.
            _existe = false;
            try
            {
                using (SqlConnection cn = new SqlConnection(_strCon))
                {
                    cn.Open();
                    SqlCommand cmd = new SqlCommand("SELECT nomcon, carcon, dircon, emacon, foncon1, foncon2 FROM conContactos WHERE rutcte = @rutcte AND codsuc = @codsuc AND codcon = @codcon", cn);
                    cmd.Parameters.AddWithValue("@rutcte", Numero(rutcte));
                    cmd.Parameters.AddWithValue("@codsuc", Numero(codsuc));
                    cmd.Parameters.AddWithValue("@codcon", Numero(codcon));
                    using (SqlDataReader dr = cmd.ExecuteReader())
                    {
                        if (!dr.Read())
                            return false;
                        nomcon = Conversions.ToString(dr["nomcon"]);
                        carcon = Conversions.ToString(dr["carcon"]);
                        dircon = Conversions.ToString(dr["dircon"]);
                        emacon = Conversions.ToString(dr["emacon"]);
                        foncon1 = Conversions.ToString(dr["foncon1"]);
                        foncon2 = Conversions.ToString(dr["foncon2"]);
                        _existe = true;
                        return true;
                    }
                }
            }
            catch (Exception ex)
            {
                // Errors are passed to MdlVariables.Log and reported as not found, leaving _existe
                // false.
                MdlVariables.Log(MdlVariables.dirdellog, "ClsContactos.Leer: " + ex.Message);
                return false;
            }
        }

        /// <summary>Graba el contacto: lo actualiza si Leer lo encontro, si no lo agrega.</summary>
        public bool Grabar()
        {
            string sql = _existe
                ? "UPDATE conContactos SET nomcon = @nomcon, carcon = @carcon, dircon = @dircon, emacon = @emacon, foncon1 = @foncon1, foncon2 = @foncon2 WHERE rutcte = @rutcte AND codsuc = @codsuc AND codcon = @codcon"
                : "INSERT INTO conContactos (rutcte, codsuc, codcon, nomcon, carcon, dircon, emacon, foncon1, foncon2) VALUES (@rutcte, @codsuc, @codcon, @nomcon, @carcon, @dircon, @emacon, @foncon1, @foncon2)";
            try
            {
                using (SqlConnection cn = new SqlConnection(_strCon))
                {
                    cn.Open();
                    SqlCommand cmd = new SqlCommand(sql, cn);
                    cmd.Parameters.AddWithValue("@rutcte", Numero(rutcte));
                    cmd.Parameters.AddWithValue("@codsuc", Numero(codsuc));
                    cmd.Parameters.AddWithValue("@codcon", Numero(codcon));
                    // Null text fields are stored as empty strings.
                    cmd.Parameters.AddWithValue("@nomcon", nomcon ?? "");
                    cmd.Parameters.AddWithValue("@carcon", carcon ?? "");
                    cmd.Parameters.AddWithValue("@dircon", dircon ?? "");
                    cmd.Parameters.AddWithValue("@emacon", emacon ?? "");
                    cmd.Parameters.AddWithValue("@foncon1", foncon1 ?? "");
                    cmd.Parameters.AddWithValue("@foncon2", foncon2 ?? "");
                    cmd.ExecuteNonQuery();
                    // Marks the row as present, so a later Grabar on the same object updates it
                    // instead of inserting it again.
                    _existe = true;
                    return true;
                }
            }
            catch (Exception ex)
            {
                // Errors here go to MdlVariables.Alerta_Msgbox rather than the log, and _existe is
                // left unchanged.
                MdlVariables.Alerta_Msgbox(ex.Message, "Error");
                return false;
            }
        }
    }
}
