/*
 * Maps one row of afiMantenimientos onto an object holding a record id, the asset id it belongs
 * to, a date, a description, a cost, a supplier and notes. Leer sends both Id and IdActivo to a
 * select procedure and copies the first returned row into the fields, Grabar sends all seven
 * fields to a save procedure, and Eliminar deletes by Id alone. ObtenerUltimoId gives the highest
 * id plus one for a new record. Every method opens and disposes its own connection from
 * MdlVariables.StrCon, so the fields are the only state kept between calls.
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
    public class ClsAfiMantenimiento
    {
        private int _id;
        /// <summary>
        /// IdActivo is sent to both the select and the save procedure, so for Leer it must be set
        /// alongside Id.
        /// </summary>
        private int _idActivo;
        /// <summary>
        /// Stays at DateTime.MinValue until it is set or loaded, and Leer keeps the previous value
        /// when the column is NULL.
        /// </summary>
        private System.DateTime _fechaMantenimiento;
        private string _descripcion;
        private decimal _costo;
        private string _proveedor;
        private string _notas;

        /// <summary>
        /// The constructor sets nothing, so every field starts at its type default until a property
        /// is set or Leer finds a row.
        /// </summary>
        public ClsAfiMantenimiento()
        { }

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

        public int IdActivo
        {
            get
            {
                return _idActivo;
            }

            set
            {
                _idActivo = value;
            }
        }

        public DateTime FechaMantenimiento
        {
            get
            {
                return _fechaMantenimiento;
            }

            set
            {
                _fechaMantenimiento = value;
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

        public decimal Costo
        {
            get
            {
                return _costo;
            }

            set
            {
                _costo = value;
            }
        }

        public string Proveedor
        {
            get
            {
                return _proveedor;
            }

            set
            {
                _proveedor = value;
            }
        }

        public string Notas
        {
            get
            {
                return _notas;
            }

            set
            {
                _notas = value;
            }
        }



        // Leer datos desde SQL
        public bool Leer()
        {
            // No exception is caught here, so connection, procedure or column errors reach the
            // caller, while the other database methods return false or -1.
            using (var conexion = new SqlConnection(MdlVariables.StrCon))
            {
                using (var cmd = new SqlCommand("sp_AfiMantenimiento_Sel", conexion))
                {
                    cmd.CommandType = CommandType.StoredProcedure;
                    cmd.Parameters.AddWithValue("@id", Id);
                    cmd.Parameters.AddWithValue("@idActivo", IdActivo);
                    conexion.Open();
                    using (var reader = cmd.ExecuteReader())
                    {
                        // Only the first row is read. Each NULL column leaves its field unchanged,
                        // so a reused object can mix values from two records.
                        if (reader.Read())
                        {
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["id"])))
                                _id = Conversions.ToInteger(reader["id"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["idActivo"])))
                                _idActivo = Conversions.ToInteger(reader["idActivo"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["fechaMantenimiento"])))
                                _fechaMantenimiento = Conversions.ToDate(reader["fechaMantenimiento"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["descripcion"])))
                                _descripcion = Conversions.ToString(reader["descripcion"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["costo"])))
                                _costo = Conversions.ToDecimal(reader["costo"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["proveedor"])))
                                _proveedor = Conversions.ToString(reader["proveedor"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["notas"])))
                                _notas = Conversions.ToString(reader["notas"]);
                            return true;
                        }
                        // When there is no row, the method returns false and changes nothing.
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
                    string query = "SELECT ISNULL(MAX(id), 0) FROM afiMantenimientos";
                    using (var cmd = new SqlCommand(query, conexion))
                    {
                        conexion.Open();
                        int ultimoId = Convert.ToInt32(cmd.ExecuteScalar());
                        // Example: a highest id of 9 gives 10, and an empty table gives 1 because
                        // ISNULL maps the NULL from MAX to 0. Overflow at int.MaxValue throws
                        // inside checked and is turned into -1 by the catch, as is any query
                        // error.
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
            // Unlike Grabar in ClsAfiEstados and ClsAfiGrupo, there is a single try here, and any
            // exception while building, opening or executing returns false.
            try
            {
                using (var conexion = new SqlConnection(MdlVariables.StrCon))
                {
                    using (var cmd = new SqlCommand("sp_afiMantenimiento_Upsert", conexion))
                    {
                        cmd.CommandType = CommandType.StoredProcedure;
                        cmd.Parameters.AddWithValue("@id", Id);
                        cmd.Parameters.AddWithValue("@idActivo", IdActivo);
                        cmd.Parameters.AddWithValue("@fechaMantenimiento", FechaMantenimiento);
                        cmd.Parameters.AddWithValue("@descripcion", Descripcion);
                        // Costo is a value type, so an unset cost is sent as 0 rather than NULL.
                        cmd.Parameters.AddWithValue("@costo", Costo);
                        // Null optional strings are sent as DBNull so the procedure receives SQL
                        // NULL.
                        cmd.Parameters.AddWithValue("@proveedor", (object)Proveedor ?? DBNull.Value);
                        cmd.Parameters.AddWithValue("@notas", (object)Notas ?? DBNull.Value);
                        conexion.Open();
                        // The number of affected rows is not checked, so true is returned even if
                        // the procedure changed nothing.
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

        // Eliminar datos
        public bool Eliminar()
        {
            try
            {
                using (var conexion = new SqlConnection(MdlVariables.StrCon))
                {
                    using (var cmd = new SqlCommand("sp_AfiMantenimiento_Del", conexion))
                    {
                        cmd.CommandType = CommandType.StoredProcedure;
                        // Only Id identifies the row to delete, and IdActivo is not sent. true
                        // means only that the procedure ran without throwing.
                        cmd.Parameters.AddWithValue("@id", Id);
                        conexion.Open();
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
    } // clsAfiMantenimientos
} // Espacios de nombres
