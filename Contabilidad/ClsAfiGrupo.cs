/*
 * Maps rows of the afiGrupo table onto an object: the caller sets Id, Leer fills Nombre and
 * Descripcion through a select procedure, Grabar sends the three fields to a save procedure, and
 * Eliminar, which is internal to the assembly, deletes by Id. ObtenerUltimoId returns the highest
 * id plus one as a candidate for a new record. ObtenerTodosLosIds returns every non-NULL id in the
 * table in ascending order. Each method opens and disposes its own connection from
 * MdlVariables.StrCon, and the fields are the only state carried between calls.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Runtime.CompilerServices;
using static Microsoft.VisualBasic.Information;

namespace Contabilidad
{
    public class ClsAfiGrupo
    {

        private int _id;

        private string _nombre;

        private string _descripcion;



        public ClsAfiGrupo()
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
        }                   // Descripcion

        /// <summary>
        /// Builds a new list on each call, and the object's own fields are neither read nor
        /// changed.
        /// </summary>
        public List<int> ObtenerTodosLosIds()
        {
            List<int> listaIds = new List<int>();

            // On any exception the partly filled list is discarded and an empty list is returned,
            // so callers cannot tell a failed query from an empty table.
            try
            {
                using (var conexion = new SqlConnection(MdlVariables.StrCon))
                {
                    string query = "SELECT id FROM afiGrupo ORDER BY id";
                    using (var cmd = new SqlCommand(query, conexion))
                    {
                        conexion.Open();
                        using (var reader = cmd.ExecuteReader())
                        {
                            while (reader.Read())
                            {
                                // Rows with a NULL id are skipped, so the list can be shorter than
                                // the row count.
                                if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["id"])))
                                {
                                    listaIds.Add(Convert.ToInt32(RuntimeHelpers.GetObjectValue(reader["id"])));
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Manejo de errores
                listaIds = new List<int>(); // Retorna una lista vacía en caso de error
            }

            return listaIds;
        }

        // Leer datos desde SQL

        public bool Leer()
        {
            // Exceptions from opening the connection or running the procedure are not caught here
            // and reach the caller.
            using (var conexion = new SqlConnection(MdlVariables.StrCon))
            {
                using (var cmd = new SqlCommand("sp_AfiGrupo_Sel", conexion))
                {
                    cmd.CommandType = CommandType.StoredProcedure;
                    cmd.Parameters.AddWithValue("@id", Id);
                    conexion.Open();
                    using (var reader = cmd.ExecuteReader())
                    {
                        if (reader.Read())
                        {
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["id"]))) _id = Conversions.ToInteger(reader["id"]);
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["nombre"]))) _nombre = Conversions.ToString(reader["nombre"]);
                            // Unlike ClsAfiEstados.Leer, a NULL descripcion here leaves
                            // _descripcion as it was, so a value from an earlier read or set by
                            // the caller survives. A NULL id or nombre likewise keeps the old
                            // value.
                            if (!IsDBNull(RuntimeHelpers.GetObjectValue(reader["descripcion"]))) _descripcion = Conversions.ToString(reader["descripcion"]);
                            return true;
                        }
                        // When there is no matching row, the method returns false with every field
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
                    string query = "SELECT ISNULL(MAX(id), 0) FROM afiGrupo";
                    using (var cmd = new SqlCommand(query, conexion))
                    {
                        conexion.Open();
                        int ultimoId = Convert.ToInt32(cmd.ExecuteScalar());
                        // Example: a highest id of 41 gives 42, and an empty table gives 0 from
                        // ISNULL and so 1. At int.MaxValue the checked addition throws, and the
                        // catch turns that into -1, the same value any connection or query error
                        // returns.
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
                    using (var cmd = new SqlCommand("sp_afiGrupo_Upsert", conexion))
                    {
                        // Both catch blocks return false, so a failure anywhere in building,
                        // opening or executing is reported only through the return value.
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

        internal bool Eliminar()
        {
            // Eliminar is internal, so only code in the same assembly can call it. It sends only
            // Id, and true means the procedure ran without an exception.
            try
            {
                using (var conexion = new SqlConnection(MdlVariables.StrCon))
                {
                    using (var cmd = new SqlCommand("sp_AfiGrupo_Del", conexion))
                    {
                        cmd.CommandType = CommandType.StoredProcedure;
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
    }  //  ClsAfiGrupo
}  //  Espacio de nombres
