/*
 * Reads and writes the afiTipoUbicacion table, keyed on Id alone. The caller sets the properties
 * first; Leer, Grabar and Eliminar then call stored procedures, and ObtenerUltimoId suggests the
 * next Id from MAX(id). Each call opens and disposes its own connection.
 */
using System;
using System.Data.SqlClient;

using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
	public class ClsAfiTipoUbicacion
	{

		private int _id;
		private string _nombre;
		private string _descripcion;

		public ClsAfiTipoUbicacion()
		{
		}

		public int Id
		{
			get { return _id; }
			set { _id = value; }
		}

		public string Nombre
		{
			get { return _nombre; }
			set { _nombre = value; }
		}

		public string Descripcion
		{
			get { return _descripcion; }
			set { _descripcion = value; }
		}

		/// <summary>
		/// Returns true and overwrites the fields from the first row for Id, or false when none
		/// exists. NULL columns keep their prior values, and exceptions are not caught.
		/// </summary>
		public bool Leer()
		{
			using (var cnn = new SqlConnection(MdlVariables.StrCon))
			{
				using (var cmd = new SqlCommand("sp_AfiTipoUbicacion_Sel", cnn))
				{
					cmd.CommandType = System.Data.CommandType.StoredProcedure;
					cmd.Parameters.AddWithValue("@id", Id);

					cnn.Open();
					using (var leer = cmd.ExecuteReader())
					{
						if (leer.Read())
						{
							if (!(Information.IsDBNull(leer["id"])))
								_id = Conversions.ToInteger(leer["id"]);
							if (!(Information.IsDBNull(leer["nombre"])))
								_nombre = Conversions.ToString(leer["nombre"]);
							if (!(Information.IsDBNull(leer["descripcion"])))
								_descripcion = Conversions.ToString(leer["descripcion"]);

							return true;
						}
						else
							return false;
					}
				}
			}
		}

		/// <summary>
		/// Returns MAX(id) + 1, for example 4 when the largest id is 3 and 1 for an empty table, or
		/// -1 on failure.
		/// </summary>
		public int ObtenerUltimoId()
		{
			try
			{
				using (var cnn = new SqlConnection(MdlVariables.StrCon))
				{
					string sql = "SELECT ISNULL(MAX(id), 0) FROM afiTipoUbicacion";

					using (var cmd = new SqlCommand(sql, cnn))
					{
						cnn.Open();
						int ultimoId = Convert.ToInt32(cmd.ExecuteScalar());
						return ultimoId + 1;
					}
				}
			}
			catch (Exception)
			{
				return -1;
			}
		}

		public bool Grabar()
		{
			try
			{
				using (var cnn = new SqlConnection(MdlVariables.StrCon))
				{
					using (var cmd = new SqlCommand("sp_afiTipoUbicacion_Upsert", cnn))
					{
						cmd.CommandType = System.Data.CommandType.StoredProcedure;
						cmd.Parameters.AddWithValue("@id", Id);
						// Null strings are sent as DBNull.Value, so they reach the procedure as
						// SQL NULL, and any exception makes Grabar return false.
						cmd.Parameters.AddWithValue("@nombre", (object)Nombre ?? DBNull.Value);
						cmd.Parameters.AddWithValue("@descripcion", (object)Descripcion ?? DBNull.Value);

						cnn.Open();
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
		/// Deletes by Id through the procedure. A true result means only that no exception
		/// occurred, not that a row existed.
		/// </summary>
		public bool Eliminar()
		{
			try
			{
				using (var cnn = new SqlConnection(MdlVariables.StrCon))
				{
					using (var cmd = new SqlCommand("sp_AfiTipoUbicacion_Del", cnn))
					{
						cmd.CommandType = System.Data.CommandType.StoredProcedure;

						cmd.Parameters.AddWithValue("@id", Id);

						cnn.Open();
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


	}
}
