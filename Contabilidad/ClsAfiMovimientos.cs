/*
 * Maps one row of afiMovimientos onto an object holding an asset id, origin and destination
 * location ids, a date, a quantity, a responsible id, notes, a stock figure and a reason code, and
 * it also writes directly to afiBienes. Leer, Grabar and Eliminar go through stored procedures
 * keyed by Id (Leer also sends IdActivo), and ObtenerUltimoId returns the highest id plus one.
 * ActualizarEstado and ActualizarDatosActivo run plain UPDATE statements on the afiBienes row
 * whose id equals IdActivo, so IdActivo must be set before either is called. Each method opens and
 * disposes its own connection from MdlVariables.StrCon.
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
    public class ClsAfiMovimientos
    {
        private int _id;
        private int _idActivo;
        private int _ubicacionOrigen;
        private int _ubicacionDestino;
        private System.DateTime _fechaMovimiento;
        private int _cantidad;
        private int _responsable;
        private string _notas;
        /// <summary>
        /// Stock is loaded and saved like the other fields, and nothing here computes it from
        /// Cantidad.
        /// </summary>
        private int _stock;
        private int _motivo;
        /// <summary>
        /// Estado is neither loaded by Leer nor sent by Grabar. Only ActualizarEstado uses it, as
        /// the value written to deBaja.
        /// </summary>
        private bool _estado;

        public ClsAfiMovimientos()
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

        public int UbicacionOrigen
        {
            get
            {
                return _ubicacionOrigen;
            }

            set
            {
                _ubicacionOrigen = value;
            }
        }

        public int UbicacionDestino
        {
            get
            {
                return _ubicacionDestino;
            }

            set
            {
                _ubicacionDestino = value;
            }
        }

        public DateTime FechaMovimiento
        {
            get
            {
                return _fechaMovimiento;
            }

            set
            {
                _fechaMovimiento = value;
            }
        }

        public int Cantidad
        {
            get
            {
                return _cantidad;
            }

            set
            {
                _cantidad = value;
            }
        }

        public int Responsable
        {
            get
            {
                return _responsable;
            }

            set
            {
                _responsable = value;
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

        public int Stock
        {
            get
            {
                return _stock;
            }

            set
            {
                _stock = value;
            }
        }

        public int Motivo
        {
            get
            {
                return _motivo;
            }

            set
            {
                _motivo = value;
            }
        }

        public bool Estado
        {
            get
            {
                return _estado;
            }

            set
            {
                _estado = value;
            }
        }

        // Leer datos desde SQL
        public bool Leer()
        {
            // Nothing is caught here, so connection, procedure or column errors propagate, unlike
            // the other database methods in this class, which return false or -1.
            using (var conexion = new SqlConnection(MdlVariables.StrCon))
            {
                using (var cmd = new SqlCommand("sp_AfiMovimientos_Sel", conexion))
                {
                    cmd.CommandType = CommandType.StoredProcedure;
                    cmd.Parameters.AddWithValue("@id", Id);
                    cmd.Parameters.AddWithValue("@idActivo", IdActivo);
                    conexion.Open();
                    using (var reader = cmd.ExecuteReader())
                    {
                        // Only the first row is read. A NULL column keeps the field's old value,
                        // so fields set by the caller or by an earlier read can survive, and
                        // _estado is never touched.
                        if (reader.Read())
                        {
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["id"])))
                                _id = Conversions.ToInteger(reader["id"]);
                            // The idActivo from the row overwrites the value the caller sent, so a
                            // later ActualizarEstado or ActualizarDatosActivo uses the loaded one.
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["idActivo"])))
                                _idActivo = Conversions.ToInteger(reader["idActivo"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["ubicacionOrigen"])))
                                _ubicacionOrigen = Conversions.ToInteger(reader["ubicacionOrigen"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["ubicacionDestino"])))
                                _ubicacionDestino = Conversions.ToInteger(reader["ubicacionDestino"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["fechaMovimiento"])))
                                _fechaMovimiento = Conversions.ToDate(reader["fechaMovimiento"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["cantidadMovida"])))
                                _cantidad = Conversions.ToInteger(reader["cantidadMovida"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["responsable"])))
                                _responsable = Conversions.ToInteger(reader["responsable"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["notas"])))
                                _notas = Conversions.ToString(reader["notas"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["stock"])))
                                _stock = Conversions.ToInteger(reader["stock"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["motivo"])))
                                _motivo = Conversions.ToInteger(reader["motivo"]);
                            return true;
                        }
                        // When there is no row, the method returns false with all fields
                        // unchanged.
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
                    string query = "SELECT ISNULL(MAX(id), 0) FROM afiMovimientos";
                    using (var cmd = new SqlCommand(query, conexion))
                    {
                        conexion.Open();
                        int ultimoId = Convert.ToInt32(cmd.ExecuteScalar());
                        // Example: a highest id of 250 gives 251, and an empty table gives 1
                        // through ISNULL. At int.MaxValue the checked addition throws, and the
                        // catch reports that as -1 along with any other error.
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
                    using (var cmd = new SqlCommand("sp_afiMovimientos_Upsert", conexion))
                    {
                        // Parameters are bound by name to the stored procedure, so their order in
                        // this list does not matter.
                        cmd.CommandType = CommandType.StoredProcedure;
                        cmd.Parameters.AddWithValue("@id", Id);
                        cmd.Parameters.AddWithValue("@idActivo", IdActivo);
                        cmd.Parameters.AddWithValue("@ubicacionOrigen", UbicacionOrigen);
                        cmd.Parameters.AddWithValue("@ubicacionDestino", UbicacionDestino);
                        // The int fields are always sent, so an unset one goes to the procedure as
                        // 0, never as NULL.
                        cmd.Parameters.AddWithValue("@fechaMovimiento", FechaMovimiento);
                        cmd.Parameters.AddWithValue("@responsable", Responsable);
                        cmd.Parameters.AddWithValue("@cantidadMov", Cantidad);
                        // A null Notas is sent as DBNull, so the procedure receives SQL NULL.
                        cmd.Parameters.AddWithValue("@notas", (object)Notas ?? DBNull.Value);
                        cmd.Parameters.AddWithValue("@stock", Stock);
                        cmd.Parameters.AddWithValue("@motivo", Motivo);
                        conexion.Open();
                        cmd.ExecuteNonQuery();
                        return true;
                    }
                }
            }
            catch (Exception ex)
            {
                // Any exception, from opening the connection to executing the procedure, ends up
                // here and is reported only as false.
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
                    using (var cmd = new SqlCommand("sp_AfiMovimientos_Del", conexion))
                    {
                        cmd.CommandType = CommandType.StoredProcedure;
                        // Only Id is sent, and the other fields are ignored.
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

        /// <summary>
        /// Writes to afiBienes, not afiMovimientos. It is independent of Grabar, and calling one
        /// does not run the other.
        /// </summary>
        public bool ActualizarEstado()
        {
            try
            {
                using (var conexion = new SqlConnection(MdlVariables.StrCon))
                {
                    // This is a parameterised text command rather than a procedure. @id is bound
                    // to IdActivo, not Id, so it updates the asset's afiBienes row, and @estado
                    // becomes deBaja.
                    using (var cmd = new SqlCommand("UPDATE afiBienes SET deBaja = @estado WHERE id = @id", conexion))
                    {
                        cmd.CommandType = CommandType.Text;

                        cmd.Parameters.AddWithValue("@id", IdActivo);
                        cmd.Parameters.AddWithValue("@estado", Estado);
                        conexion.Open();
                        cmd.ExecuteNonQuery();
                        // true only means no exception occurred. If no afiBienes row has that id,
                        // nothing changes and true is still returned.
                        return true;
                    }
                }
            }
            catch (Exception ex)
            {
                // Manejo de errores
                return false; // Valor de error
            }
        }

        /// <summary>
        /// Takes location and responsible as arguments instead of reading UbicacionDestino or
        /// Responsable, so the caller decides which values the asset row receives.
        /// </summary>
        public bool ActualizarDatosActivo(int ubicacion, int responsable)
        {
            try
            {
                using (var conexion = new SqlConnection(MdlVariables.StrCon))
                {
                    // Both columns are set in one statement, so they change together or not at
                    // all.
                    using (var cmd = new SqlCommand("UPDATE afiBienes SET ubicacion = @ubicacion, responsable = @responsable WHERE id = @id", conexion))
                    {
                        cmd.CommandType = CommandType.Text;

                        cmd.Parameters.AddWithValue("@id", IdActivo);
                        cmd.Parameters.AddWithValue("@ubicacion", ubicacion);
                        cmd.Parameters.AddWithValue("@responsable", responsable);
                        conexion.Open();
                        cmd.ExecuteNonQuery();
                        // As in ActualizarEstado, true is returned whether or not a row with id
                        // IdActivo existed, and any exception returns false.
                        return true;
                    }
                }
            }
            catch (Exception ex)
            {
                // Manejo de errores
                return false; // Valor de error
            }
        }

    } // clsAfiMovimientos
} // Espacios de nombres
