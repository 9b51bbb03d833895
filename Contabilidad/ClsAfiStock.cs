/*
 * Keeps stock rows in the afiStock table, one per IdActivo and Ubicacion pair, through an object
 * whose properties both select the row and carry its values. Three read methods fill the same
 * fields from a row found in different ways: Leer through a stored procedure given Id, IdActivo
 * and Ubicacion, LeerActivo by IdActivo and Ubicacion, and LeerActivoUbi by IdActivo alone.
 * LeerUltimoStock and ObtenerUltimoId return plain numbers, with -1 on failure, while Grabar and
 * Eliminar report success as a bool. Each call opens and disposes its own connection from
 * MdlVariables.StrCon.
 */
using System;
using System.Data.SqlClient;

using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
	public class ClsAfiStock
	{

		private int _id;
		private int _idActivo;
		private int _ubicacion;
		private int _cantidadDisponible;

		/// <summary>
		/// Stays DateTime.MinValue until it is set or read from a row.
		/// </summary>
		private DateTime _fechaUltimaActualizacion;

		public ClsAfiStock()
		{
		}

		public int Id
		{
			get { return _id; }
			set { _id = value; }
		}

		public int IdActivo
		{
			get { return _idActivo; }
			set { _idActivo = value; }
		}

		public int Ubicacion
		{
			get { return _ubicacion; }
			set { _ubicacion = value; }
		}

		public int CantidadDisponible
		{
			get { return _cantidadDisponible; }
			set { _cantidadDisponible = value; }
		}

		public DateTime FechaUltimaActualizacion
		{
			get { return _fechaUltimaActualizacion; }
			set { _fechaUltimaActualizacion = value; }
		}

		/// <summary>
		/// Passes all three keys to the procedure. The first row returned overwrites the fields and
		/// gives true, and no row gives false. NULL columns leave earlier values in place, and
		/// exceptions reach the caller.
		/// </summary>
		public bool Leer()
		{
			using (var cnn = new SqlConnection(MdlVariables.StrCon))
			{
				using (var cmd = new SqlCommand("sp_AfiStock_Sel", cnn))
				{
					cmd.CommandType = System.Data.CommandType.StoredProcedure;
					cmd.Parameters.AddWithValue("@id", Id);
					cmd.Parameters.AddWithValue("@idActivo", IdActivo);
					cmd.Parameters.AddWithValue("@ubicacion", Ubicacion);

					cnn.Open();
					using (var leer = cmd.ExecuteReader())
					{
						if (leer.Read())
						{
							if (!(Information.IsDBNull(leer["id"])))
								_id = Conversions.ToInteger(leer["id"]);
							if (!(Information.IsDBNull(leer["idActivo"])))
								_idActivo = Conversions.ToInteger(leer["idActivo"]);
							if (!(Information.IsDBNull(leer["ubicacion"])))
								_ubicacion = Conversions.ToInteger(leer["ubicacion"]);
							if (!(Information.IsDBNull(leer["cantidadDisponible"])))
								_cantidadDisponible = Conversions.ToInteger(leer["cantidadDisponible"]);
							if (!(Information.IsDBNull(leer["fechaUltimaActualizacion"])))
								_fechaUltimaActualizacion = Conversions.ToDate(leer["fechaUltimaActualizacion"]);

							return true;
						}
						else
							return false;
					}
				}
			}
		}

		/// <summary>
		/// Looks up by IdActivo and Ubicacion without an ORDER BY, so when several rows match, the
		/// server decides which one fills the fields. It returns false with the fields untouched
		/// when none match.
		/// </summary>
		public bool LeerActivo()
		{
			using (var cnn = new SqlConnection(MdlVariables.StrCon))
			{
				using (var cmd = new SqlCommand("SELECT * FROM afiStock WHERE idActivo = @idActivo AND ubicacion = @ubicacion", cnn))
				{
					cmd.CommandType = System.Data.CommandType.Text;
					cmd.Parameters.AddWithValue("@idActivo", IdActivo);
					cmd.Parameters.AddWithValue("@ubicacion", Ubicacion);

					cnn.Open();
					using (var leer = cmd.ExecuteReader())
					{
						if (leer.Read())
						{
							if (!(Information.IsDBNull(leer["id"])))
								_id = Conversions.ToInteger(leer["id"]);
							if (!(Information.IsDBNull(leer["idActivo"])))
								_idActivo = Conversions.ToInteger(leer["idActivo"]);
							if (!(Information.IsDBNull(leer["ubicacion"])))
								_ubicacion = Conversions.ToInteger(leer["ubicacion"]);
							if (!(Information.IsDBNull(leer["cantidadDisponible"])))
								_cantidadDisponible = Conversions.ToInteger(leer["cantidadDisponible"]);
							if (!(Information.IsDBNull(leer["fechaUltimaActualizacion"])))
								_fechaUltimaActualizacion = Conversions.ToDate(leer["fechaUltimaActualizacion"]);

							return true;
						}
						else
							return false;
					}
				}
			}
		}

		/// <summary>
		/// Picks the row with the latest fechaUltimaActualizacion for IdActivo across all locations
		/// and overwrites Ubicacion with that row's value. For example, a row at location 2 dated
		/// earlier and one at location 5 dated later leave Ubicacion = 5.
		/// </summary>
		public bool LeerActivoUbi()
		{
			using (var cnn = new SqlConnection(MdlVariables.StrCon))
			{
				using (var cmd = new SqlCommand("SELECT TOP 1 * FROM afiStock WHERE idActivo = @idActivo ORDER BY fechaUltimaActualizacion DESC", cnn))
				{
					cmd.CommandType = System.Data.CommandType.Text;
					cmd.Parameters.AddWithValue("@idActivo", IdActivo);

					cnn.Open();
					using (var leer = cmd.ExecuteReader())
					{
						if (leer.Read())
						{
							if (!(Information.IsDBNull(leer["id"])))
								_id = Conversions.ToInteger(leer["id"]);
							if (!(Information.IsDBNull(leer["idActivo"])))
								_idActivo = Conversions.ToInteger(leer["idActivo"]);
							if (!(Information.IsDBNull(leer["ubicacion"])))
								_ubicacion = Conversions.ToInteger(leer["ubicacion"]);
							if (!(Information.IsDBNull(leer["cantidadDisponible"])))
								_cantidadDisponible = Conversions.ToInteger(leer["cantidadDisponible"]);
							if (!(Information.IsDBNull(leer["fechaUltimaActualizacion"])))
								_fechaUltimaActualizacion = Conversions.ToDate(leer["fechaUltimaActualizacion"]);

							return true;
						}
						else
							return false;
					}
				}
			}
		}



		/// <summary>
		/// ExecuteScalar reads the first column of the first row, which the descending sort makes
		/// the most recent quantity for this pair. With no matching row it returns null and
		/// Convert.ToInt32 turns that into 0, so 0 means either zero stock or no row, while -1
		/// marks an exception.
		/// </summary>
		public int LeerUltimoStock()
		{
			int result = 0;
			try
			{
				using (var cnn = new SqlConnection(MdlVariables.StrCon))
				{
					string sql = "SELECT ISNULL(cantidadDisponible, 0) FROM afiStock WHERE idActivo = @idActivo And ubicacion = @ubicacion ORDER BY fechaUltimaActualizacion DESC";

					using (var cmd = new SqlCommand(sql, cnn))
					{
						cmd.Parameters.AddWithValue("@idActivo", _idActivo);
						cmd.Parameters.AddWithValue("@ubicacion", _ubicacion);
						cnn.Open();
						result = Convert.ToInt32(cmd.ExecuteScalar());
						return result;
					}
				}
			}
			catch (Exception)
			{
				return -1;
			}

		}

		/// <summary>
		/// Yields MAX(id) + 1 across the whole table, 1 when the table is empty, and -1 on any
		/// failure.
		/// </summary>
		public int ObtenerUltimoId()
		{
			try
			{
				using (var cnn = new SqlConnection(MdlVariables.StrCon))
				{
					string sql = "Select ISNULL(MAX(id),0) FROM afiStock";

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
					using (var cmd = new SqlCommand("sp_afiStock_Upsert", cnn))
					{
						cmd.CommandType = System.Data.CommandType.StoredProcedure;
						cmd.Parameters.AddWithValue("@id", Id);
						cmd.Parameters.AddWithValue("@idActivo", IdActivo);
						cmd.Parameters.AddWithValue("@ubicacion", Ubicacion);
						cmd.Parameters.AddWithValue("@cantidad", CantidadDisponible);
						cmd.Parameters.AddWithValue("@fechaUltimaAct", FechaUltimaActualizacion);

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
		/// Deletes the stock row by Id only. Any exception becomes a false return.
		/// </summary>
		public bool Eliminar()
		{
			try
			{
				using (var cnn = new SqlConnection(MdlVariables.StrCon))
				{
					using (var cmd = new SqlCommand("DELETE FROM afiStock WHERE id = @id", cnn))
					{
						cmd.CommandType = System.Data.CommandType.Text;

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
