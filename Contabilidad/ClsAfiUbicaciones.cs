/*
 * Holds one location row and reads or writes it through its own SqlConnection per call, opened
 * from MdlVariables.StrCon and disposed by using blocks. Leer loads by Id through a stored
 * procedure, LeerSucursal fills SucursalDesc from the branch table using Sucursal, and Grabar and
 * Eliminar send the current properties to stored procedures. ObtenerUltimoId and
 * ObtenerTodosLosIds query the table directly for id values. The read methods let database errors
 * propagate, while the write and id helpers swallow every exception and return a sentinel instead:
 * -1, false or an empty list. All values travel as command parameters.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

namespace Contabilidad
{
    public class ClsAfiUbicaciones
    {
        // Private fields
        private int _id;
        private string _nombre;
        private string _direccion;
        private string _ciudad;
        private string _pais;
        private int _sucursal;
        private int _tipoUbicacion;
        /// <summary>
        /// Filled only by LeerSucursal, not by Leer, so it needs Sucursal set first.
        /// </summary>
        private string _sucursalDesc;
        private string _departamentoDesc;

        // Constructor
        public ClsAfiUbicaciones() { }

        // Properties with backing fields
        public int Id
        {
            get => _id;
            set => _id = value;
        }

        public string Nombre
        {
            get => _nombre;
            set => _nombre = value;
        }

        public string Direccion
        {
            get => _direccion;
            set => _direccion = value;
        }

        public string Ciudad
        {
            get => _ciudad;
            set => _ciudad = value;
        }

        public string Pais
        {
            get => _pais;
            set => _pais = value;
        }

        public int TipoUbicacion
        {
            get => _tipoUbicacion;
            set => _tipoUbicacion = value;
        }

        public int Sucursal
        {
            get => _sucursal;
            set => _sucursal = value;
        }

        public string SucursalDesc
        {
            get => _sucursalDesc;
            set => _sucursalDesc = value;
        }

        public string DepartamentoDesc
        {
            get => _departamentoDesc;
            set => _departamentoDesc = value;
        }

        // Database methods
        /// <summary>
        /// Lee los datos de una ubicación específica por ID
        /// </summary>
        /// <returns>True si se encontró la ubicación, False si no se encontró</returns>
        public bool Leer()
        {
            // Id must be set before the call; the stored procedure receives it as @id.
            using (var conn = new SqlConnection(MdlVariables.StrCon))
            using (var cmd = new SqlCommand("sp_AfiUbicaciones_Sel", conn))
            {
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.Parameters.AddWithValue("@id", Id);

                conn.Open();
                using (var rdr = cmd.ExecuteReader())
                {
                    // Only the first row is used; each NULL column leaves the field with whatever
                    // value it held before.
                    if (rdr.Read())
                    {
                        // Datos básicos
                        if (!Information.IsDBNull(rdr["id"]))
                        {
                            _id = Conversions.ToInteger(rdr["id"]);
                        }

                        if (!Information.IsDBNull(rdr["nombre"]))
                        {
                            _nombre = Conversions.ToString(rdr["nombre"]);
                        }

                        if (!Information.IsDBNull(rdr["direccion"]))
                        {
                            _direccion = Conversions.ToString(rdr["direccion"]);
                        }

                        if (!Information.IsDBNull(rdr["ciudad"]))
                        {
                            _ciudad = Conversions.ToString(rdr["ciudad"]);
                        }

                        if (!Information.IsDBNull(rdr["pais"]))
                        {
                            _pais = Conversions.ToString(rdr["pais"]);
                        }

                        if (!Information.IsDBNull(rdr["sucursal"]))
                        {
                            _sucursal = Conversions.ToInteger(rdr["sucursal"]);
                        }

                        if (!Information.IsDBNull(rdr["tipoUbicacion"]))
                        {
                            _tipoUbicacion = Conversions.ToInteger(rdr["tipoUbicacion"]);
                        }

                        // Returning from inside the using blocks still disposes the reader,
                        // command and connection.
                        return true;
                    }

                    return false;
                }
            }
        }

        /// <summary>
        /// Lee la descripción de la sucursal por código
        /// </summary>
        /// <returns>True si se encontró la sucursal, False si no se encontró</returns>
        public bool LeerSucursal()
        {
            // Reads the branch name for the current Sucursal, for example after Leer has set it; a
            // NULL name leaves SucursalDesc unchanged but still returns true.
            using (var conn = new SqlConnection(MdlVariables.StrCon))
            using (var cmd = new SqlCommand("SELECT * FROM priSucursales WHERE codsuc = @codsuc", conn))
            {
                cmd.CommandType = CommandType.Text;
                cmd.Parameters.AddWithValue("@codsuc", Sucursal);

                conn.Open();
                using (var rdr = cmd.ExecuteReader())
                {
                    if (rdr.Read())
                    {
                        if (!Information.IsDBNull(rdr["nomsuc"]))
                        {
                            _sucursalDesc = Conversions.ToString(rdr["nomsuc"]);
                        }

                        return true;
                    }

                    return false;
                }
            }
        }

        /// <summary>
        /// Obtiene el siguiente ID disponible en la tabla (retorna -1 si hay error)
        /// </summary>
        public int ObtenerUltimoId()
        {
            try
            {
                using (var conn = new SqlConnection(MdlVariables.StrCon))
                {
                    // ISNULL makes an empty table give 0, so the first id offered is 1.
                    var query = "SELECT ISNULL(MAX(id), 0) FROM afiUbicaciones";
                    using (var cmd = new SqlCommand(query, conn))
                    {
                        conn.Open();
                        // If the table already holds int.MaxValue, the checked addition below
                        // throws OverflowException, which the catch turns into -1 like any other
                        // failure.
                        int maxId = Convert.ToInt32(cmd.ExecuteScalar());
                        // Retornar el siguiente ID disponible
                        return checked(maxId + 1);
                    }
                }
            }
            catch (Exception ex)
            {
                // Callers must treat -1 as a failure, since valid ids returned by this method
                // start at 1.
                return -1;
            }
        }

        /// <summary>
        /// Graba o actualiza una ubicación en la base de datos
        /// </summary>
        /// <returns>True si se guardó exitosamente, False si hubo error</returns>
        public bool Grabar()
        {
            // The stored procedure alone decides whether to insert or update for the given Id;
            // this method does not check the flag or row count.
            try
            {
                using (var conn = new SqlConnection(MdlVariables.StrCon))
                using (var cmd = new SqlCommand("sp_afiUbicaciones_Upsert", conn))
                {
                    cmd.CommandType = CommandType.StoredProcedure;
                    cmd.Parameters.AddWithValue("@id", Id);
                    cmd.Parameters.AddWithValue("@nombre", Nombre);
                    cmd.Parameters.AddWithValue("@direccion", Direccion);
                    cmd.Parameters.AddWithValue("@ciudad", Ciudad);
                    cmd.Parameters.AddWithValue("@pais", Pais);
                    cmd.Parameters.AddWithValue("@sucursal", Sucursal);
                    cmd.Parameters.AddWithValue("@tipoUbicacion", TipoUbicacion);

                    conn.Open();
                    cmd.ExecuteNonQuery();

                    // True only means ExecuteNonQuery did not throw; the number of affected rows
                    // is not checked.
                    return true;
                }
            }
            catch (Exception ex)
            {
                // Any error, including a failed connection, is reported only as false; the
                // exception detail is dropped.
                return false;
            }
        }

        /// <summary>
        /// Elimina una ubicación de la base de datos
        /// </summary>
        /// <returns>True si se eliminó exitosamente, False si hubo error</returns>
        public bool Eliminar()
        {
            try
            {
                using (var conn = new SqlConnection(MdlVariables.StrCon))
                using (var cmd = new SqlCommand("sp_AfiUbicaciones_Del", conn))
                {
                    cmd.CommandType = CommandType.StoredProcedure;
                    cmd.Parameters.AddWithValue("@id", Id);

                    conn.Open();
                    // Returns true even when no row has that Id, because the affected row count is
                    // ignored.
                    cmd.ExecuteNonQuery();

                    return true;
                }
            }
            catch (Exception ex)
            {
                return false;
            }
        }

        /// <summary>
        /// Obtiene todos los IDs de las ubicaciones
        /// </summary>
        internal List<int> ObtenerTodosLosIds()
        {
            try
            {
                // The list lives inside the try, so a failure part way through returns a new empty
                // list instead of the ids already read.
                var lstIds = new List<int>();
                using (var conn = new SqlConnection(MdlVariables.StrCon))
                {
                    var query = "SELECT id FROM afiUbicaciones ORDER BY id";
                    using (var cmd = new SqlCommand(query, conn))
                    {
                        conn.Open();
                        using (var reader = cmd.ExecuteReader())
                        {
                            // Ids arrive in ascending order from the ORDER BY; NULL ids are
                            // skipped rather than converted.
                            while (reader.Read())
                            {
                                if (!Information.IsDBNull(reader["id"]))
                                {
                                    lstIds.Add(Convert.ToInt32(reader["id"]));
                                }
                            }
                        }
                    }
                }
                return lstIds;
            }
            catch (Exception ex)
            {
                // An empty list means either no rows or a failure; callers cannot tell the two
                // apart.
                return new List<int>();
            }
        }
    }
}
