/*
 * Maps one row of the afiEstados table onto an object and back: a caller sets Id, then Leer loads
 * the other fields through a select procedure, Grabar sends the current Id, Nombre and Descripcion
 * to a save procedure, and Eliminar deletes by Id. ObtenerUltimoId queries the table directly for
 * the highest id plus one, which gives a candidate Id for a new record before Grabar is called.
 * Every method opens and disposes its own connection from MdlVariables.StrCon, so the only state
 * carried between calls is the three fields.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Runtime.CompilerServices;
using static Microsoft.VisualBasic.Information;

namespace Contabilidad
{
    public class ClsAfiEstados
    {

        private int _id;

        private string _nombre;

        private string _descripcion;



        public ClsAfiEstados()
        {
        }

        public int Id
        {
            get
            {
                return _id;
            }

            set
            {
                _id = value;
            }
        }

        public string Nombre
        {
            get
            {
                return _nombre;
            }

            set
            {
                _nombre = value;
            }
        }

        public string Descripcion
        {
            get
            {
                return _descripcion;
            }

            set
            {
                _descripcion = value;
            }
        }

        // Leer datos desde SQL

        public bool Leer()
        {
            // Leer has no try/catch, so a failed connection, a missing procedure or a missing
            // column throws to the caller instead of returning false.
            using (var conexion = new SqlConnection(MdlVariables.StrCon))
            {
                using (var cmd = new SqlCommand("sp_AfiEstados_Sel", conexion))
                {
                    cmd.CommandType = CommandType.StoredProcedure;
                    cmd.Parameters.AddWithValue("@id", Id);
                    conexion.Open();
                    using (var reader = cmd.ExecuteReader())
                    {
                        // Only the first row is used, and any further rows the procedure returns
                        // are ignored. When there is no row, the method returns false and leaves
                        // all three fields untouched.
                        if (reader.Read())
                        {
                            // A NULL id or nombre leaves the field as it was, so values from an earlier
                            // read or from the caller can survive a read; a NULL descripcion clears it.
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["id"])))
                                _id = Conversions.ToInteger(reader["id"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["nombre"])))
                                _nombre = Conversions.ToString(reader["nombre"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["descripcion"])))
                                _descripcion = Conversions.ToString(reader["descripcion"]);
                            else
                                _descripcion = null;
                            return true;
                        }
                        return false;
                    }
                }
            }
        }
        // Obtener último ID + 1

        public int ObtenerUltimoId()
        {
            try
            {
                using (var conexion = new SqlConnection(MdlVariables.StrCon))
                {
                    // ISNULL turns the NULL that MAX gives on an empty table into 0, so an empty
                    // table yields 1.
                    string query = "SELECT ISNULL(MAX(id), 0) FROM afiEstados";
                    using (var cmd = new SqlCommand(query, conexion))
                    {
                        conexion.Open();
                        int ultimoId = Convert.ToInt32(cmd.ExecuteScalar());
                        // checked makes an id of int.MaxValue throw instead of wrapping to a
                        // negative number. That exception, like any connection error, falls into
                        // the catch and returns -1. Example: ids 3, 7 and 12 give 13.
                        return checked(ultimoId + 1); // Siguiente ID disponible
                    }
                }
            }
            catch (Exception ex)
            {
                // Manejo de errores
                return -1; // Valor de error
            }
        }
        // Grabar datos en base de datos

        public bool Grabar()
        {
            try
            {
                using (var conexion = new SqlConnection(MdlVariables.StrCon))
                {
                    using (var cmd = new SqlCommand("sp_afiEstados_Upsert", conexion))
                    {
                        // Both catch blocks return false. The inner one covers building and
                        // executing the command, and the outer one covers anything thrown while
                        // creating or disposing the connection or command.
                        try
                        {
                            cmd.CommandType = CommandType.StoredProcedure;
                            cmd.Parameters.AddWithValue("@id", Id);
                            // A null Nombre or Descripcion is sent as DBNull.Value, so the
                            // parameter is always supplied to the procedure.
                            cmd.Parameters.AddWithValue("@nombre", (object)Nombre ?? DBNull.Value);
                            cmd.Parameters.AddWithValue("@descripcion", (object)Descripcion ?? DBNull.Value);
                            conexion.Open();
                            cmd.ExecuteNonQuery();
                            return true;
                        }
                        catch (Exception ex)
                        {
                            return false;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                return false;
            }
        }
        // Eliminar datos

        public bool Eliminar()
        {
            try
            {
                using (var conexion = new SqlConnection(MdlVariables.StrCon))
                {
                    using (var cmd = new SqlCommand("sp_AfiEstados_Del", conexion))
                    {
                        cmd.CommandType = CommandType.StoredProcedure;
                        // Only Id is sent, so Nombre and Descripcion play no part in the delete.
                        cmd.Parameters.AddWithValue("@id", Id);
                        conexion.Open();
                        // true means the procedure ran without an exception, not that a row
                        // existed to delete.
                        cmd.ExecuteNonQuery();
                        return true;
                    }
                }
            }
            catch (Exception ex)
            {
                return false;
            }
        }
    }  //  ClsAfiEstados
}  //  Espacio de nombres
