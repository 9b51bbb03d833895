/*
 * Reads and writes one row of the afiResponsables table through an object whose properties the
 * caller sets before calling the data methods. Leer, Grabar and Eliminar key on Id and go through
 * stored procedures, while ObtenerUltimoId and ObtenerTodosLosIds run inline SQL against the
 * table. Every method opens and disposes its own connection from MdlVariables.StrCon, so calls
 * share nothing but the object's fields. Grabar, Eliminar and the two id helpers turn any
 * exception into a sentinel result (false, -1 or an empty list), whereas Leer lets exceptions
 * reach the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
	public class ClsAfiResponsables
	{

		private int _id;
		private string _nombre;

		private string _rut;
		private string _dv;
		private string _correo;
		private string _telefono;
		private string _departamento;

		public ClsAfiResponsables()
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

		public string Correo
		{
			get { return _correo; }
			set { _correo = value; }
		}

		public string Telefono
		{
			get { return _telefono; }
			set { _telefono = value; }
		}

		public string Departamento
		{
			get { return _departamento; }
			set { _departamento = value; }
		}

		public string Rut
		{
			get { return _rut; }
			set { _rut = value; }
		}

		public string Dv
		{
			get { return _dv; }
			set { _dv = value; }
		}


		/// <summary>
		/// Fills the fields from the first row returned for Id and returns true, or returns false
		/// with the fields untouched when no row comes back. A NULL column keeps whatever value the
		/// field already held, so a reused instance can carry values from an earlier read.
		/// </summary>
		public bool Leer()
		{
			using (var cnn = new SqlConnection(MdlVariables.StrCon))
			{
				using (var cmd = new SqlCommand("sp_AfiResponsables_Sel", cnn))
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
							if (!(Information.IsDBNull(leer["correo"])))
								_correo = Conversions.ToString(leer["correo"]);
							if (!(Information.IsDBNull(leer["telefono"])))
								_telefono = Conversions.ToString(leer["telefono"]);

							if (!(Information.IsDBNull(leer["departamento"])))
								_departamento = Conversions.ToString(leer["departamento"]);
							if (!(Information.IsDBNull(leer["rut"])))
								_rut = Conversions.ToString(leer["rut"]);
							if (!(Information.IsDBNull(leer["dv"])))
								_dv = Conversions.ToString(leer["dv"]);

							return true;
						}
						else
							return false;
					}
				}
			}
		}

		/// <summary>
		/// Returns one more than the largest id, so a largest id of 7 gives 8, and ISNULL makes an
		/// empty table give 1. Any failure returns -1, which callers must check before using the
		/// value as a key.
		/// </summary>
		public int ObtenerUltimoId()
		{
			try
			{
				using (var cnn = new SqlConnection(MdlVariables.StrCon))
				{
					string sql = "SELECT ISNULL(MAX(id), 0) FROM afiResponsables";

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

		/// <summary>
		/// Sends every property to the upsert procedure and returns true once it runs without
		/// error, false on any exception.
		/// </summary>
		public bool Grabar()
		{
			try
			{
				using (var cnn = new SqlConnection(MdlVariables.StrCon))
				{
					using (var cmd = new SqlCommand("sp_afiResponsables_Upsert", cnn))
					{
						cmd.CommandType = System.Data.CommandType.StoredProcedure;
						cmd.Parameters.AddWithValue("@id", Id);
						cmd.Parameters.AddWithValue("@nombre", Nombre);
						cmd.Parameters.AddWithValue("@correo", Correo);
						cmd.Parameters.AddWithValue("@telefono", Telefono);
						cmd.Parameters.AddWithValue("@departamento", Departamento);
						cmd.Parameters.AddWithValue("@rut", Rut);
						cmd.Parameters.AddWithValue("@dv", Dv);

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
					using (var cmd = new SqlCommand("sp_AfiResponsables_Del", cnn))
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

		/// <summary>
		/// Returns ids in ascending order and skips NULLs; a failure part-way discards the rows
		/// already read and returns an empty list.
		/// </summary>
		internal List<int> ObtenerTodosLosIds()
		{
			var ids = new List<int>();
			try
			{
				using (var cnn = new SqlConnection(MdlVariables.StrCon))
				{
					string sql = "SELECT id FROM afiResponsables ORDER BY id";

					using (var cmd = new SqlCommand(sql, cnn))
					{
						cnn.Open();
						using (SqlDataReader reader = cmd.ExecuteReader())
						{
							while (reader.Read())
							{
								if (!(Information.IsDBNull(reader["id"])))
									ids.Add(Convert.ToInt32(reader["id"]));
							}
						}
					}
				}
			}
			catch (Exception)
			{
				ids = new List<int>();
			}

			return ids;
		}

	}
}
