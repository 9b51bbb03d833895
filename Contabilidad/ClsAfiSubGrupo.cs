/*
 * Reads and writes rows of afiSubGrupo, which are identified by the pair IdGrupo and Id rather
 * than by Id alone. Leer and Eliminar send both keys to stored procedures, ObtenerUltimoId numbers
 * sub-groups within one IdGrupo, and ObtenerTodosLosParesId lists every pair. Grabar maps null
 * strings to SQL NULL and, like the other writers and the id helpers, turns exceptions into false,
 * -1 or an empty list. Leer lets exceptions propagate.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;


namespace Contabilidad
{
	public class ClsAfiSubGrupo
	{

		private int _id;
		private int _idGrupo;
		private string _nombre;
		private string _descripcion;

		public ClsAfiSubGrupo()
		{
		}

		public int Id
		{
			get { return _id; }
			set { _id = value; }
		}

		public int IdGrupo
		{
			get { return _idGrupo; }
			set { _idGrupo = value; }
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
		/// Each tuple holds (IdGrupo, Id) in that order, sorted by Id only, so pairs from different
		/// groups interleave. Rows with a NULL in either column are skipped, and any failure yields
		/// an empty list.
		/// </summary>
		internal List<Tuple<int, int>> ObtenerTodosLosParesId()
		{
			var pares = new List<Tuple<int, int>>();
			try
			{
				using (var cnn = new SqlConnection(MdlVariables.StrCon))
				{
					string sql = "SELECT idGrupo, id FROM afiSubGrupo ORDER BY id";

					using (var cmd = new SqlCommand(sql, cnn))
					{
						cnn.Open();
						using (SqlDataReader reader = cmd.ExecuteReader())
						{
							while (reader.Read())
							{
								if (!(Information.IsDBNull(reader["id"])) && !(Information.IsDBNull(reader["idGrupo"])))
									pares.Add(new Tuple<int, int>(Convert.ToInt32(reader["idGrupo"]), Convert.ToInt32(reader["id"])));
							}
						}
					}
				}
			}
			catch (Exception)
			{
				pares = new List<Tuple<int, int>>();
			}

			return pares;
		}


		/// <summary>
		/// Fills the fields from the first row for the IdGrupo and Id pair and returns true. With
		/// no row it returns false and leaves the fields as they were, and NULL columns likewise
		/// keep earlier values.
		/// </summary>
		public bool Leer()
		{
			using (var cnn = new SqlConnection(MdlVariables.StrCon))
			{
				using (var cmd = new SqlCommand("sp_AfiSubGrupo_Sel", cnn))
				{
					cmd.CommandType = System.Data.CommandType.StoredProcedure;
					cmd.Parameters.AddWithValue("@id", this.Id);
					cmd.Parameters.AddWithValue("@idGrupo", this.IdGrupo);

					cnn.Open();
					using (var leer = cmd.ExecuteReader())
					{
						if (leer.Read())
						{
							if (!(Information.IsDBNull(leer["id"])))
								_id = Conversions.ToInteger(leer["id"]);
							if (!(Information.IsDBNull(leer["idGrupo"])))
								_idGrupo = Conversions.ToInteger(leer["idGrupo"]);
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
		/// The next id is counted per group: for IdGrupo 3 holding ids 1, 2 and 5 it returns 6, and
		/// it returns 1 for a group with no rows. IdGrupo must be set first, and -1 signals an
		/// exception.
		/// </summary>
		public int ObtenerUltimoId()
		{
			try
			{
				using (var cnn = new SqlConnection(MdlVariables.StrCon))
				{
					string sql = "SELECT ISNULL(MAX(id), 0) FROM afiSubGrupo WHERE idGrupo = @idGrupo";

					using (var cmd = new SqlCommand(sql, cnn))
					{
						cmd.Parameters.AddWithValue("@idGrupo", _idGrupo);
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
					using (var cmd = new SqlCommand("sp_afiSubGrupo_Upsert", cnn))
					{
						cmd.CommandType = System.Data.CommandType.StoredProcedure;
						cmd.Parameters.AddWithValue("@id", Id);
						cmd.Parameters.AddWithValue("@idGrupo", IdGrupo);
						// The cast to object lets ?? substitute DBNull.Value, so an unset Nombre
						// or Descripcion is stored as SQL NULL.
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

		public bool Eliminar()
		{
			try
			{
				using (var cnn = new SqlConnection(MdlVariables.StrCon))
				{
					using (var cmd = new SqlCommand("sp_AfiSubGrupo_Del", cnn))
					{
						cmd.CommandType = System.Data.CommandType.StoredProcedure;

						cmd.Parameters.AddWithValue("@id", Id);
						cmd.Parameters.AddWithValue("@idGrupo", IdGrupo);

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
