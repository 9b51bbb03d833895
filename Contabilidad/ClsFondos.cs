/*
 * Holds one rendFondos fund record in memory and moves it to and from SQL Server through a BD
 * helper built from the given connection string. The reads fill the private fields from the first
 * matching row, either by fund code through sp_rendFondos_Sel or by the rindeOnline value, and set
 * _isondatabase to record whether a row was found. guardarFondo, actualizaSaldoEstado and
 * Actualiza_ingreso_rindeonline send commands built from the current fields, so those fields must
 * be set first, usually by a read. The grilla methods return DataSets from listing procedures
 * driven by a filter dictionary. Values are spliced into the command text, and string values pass
 * through EscaparTexto first.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
namespace Contabilidad
{
	public class ClsFondos
	{
		/// <summary>
		/// Key of the fund row. LeerFondo looks the row up by it, while LeerFondo_CodRindeOnline
		/// and ultimoCodigoFondo overwrite it with what they read.
		/// </summary>
		private string _codigoFondo;
		private DateTime _fecha;
		private string _descripcionFondo;
		private string _colaborador;
		/// <summary>
		/// Only LeerFondo fills this, and guardarFondo does not send it, so it flows from the
		/// database into the object but never back.
		/// </summary>
		private string _nomColaborador;
		private string _codigoTipoFondo;
		private decimal _monto;
		private string _estado;
		private decimal _saldo;
		private string _loging;
		private DateTime _fecing;
		private string _logmod;
		private DateTime _fecmod;
		private int _nuevo;
		private int _uninegocioFondo;
		/// <summary>
		/// Value matched against the rindeOnline column. LeerFondo_CodRindeOnline runs no query
		/// while it is 0.
		/// </summary>
		private int _rindeonline;
		private bool _permiteexcedente;
		private int _usuarioidasignado;
		/// <summary>
		/// Comes from the read queries rather than from a stored column. In
		/// LeerFondo_CodRindeOnline it is the sum of rendEncabezado.totalrendicion for this fund,
		/// or 0 when there are none.
		/// </summary>
		private decimal _rendicionesPrevias;
		private BD _bd;
		/// <summary>
		/// Becomes true once a read finds a row or a write runs, and false when a read finds
		/// nothing. actualizaSaldoEstado builds its command only while it is true.
		/// </summary>
		private bool _isondatabase;
		/// <summary>
		/// Each instance owns its own BD. Every reader-based read closes its reader and calls
		/// CerrarBD before returning.
		/// </summary>
		public ClsFondos(string strCon)
		{
			_bd = new BD(strCon);
		}
		public string codigoFondo
		{
			get
			{
				return _codigoFondo;
			}
			set
			{
				_codigoFondo = value;
			}
		}
		public DateTime fecha
		{
			get
			{
				return _fecha;
			}
			set
			{
				_fecha = value;
			}
		}
		public string descripcionFondo
		{
			get
			{
				return _descripcionFondo;
			}
			set
			{
				_descripcionFondo = value;
			}
		}
		public string colaborador
		{
			get
			{
				return _colaborador;
			}
			set
			{
				_colaborador = value;
			}
		}
		public string nomColaborador
		{
			get
			{
				return _nomColaborador;
			}
			set
			{
				_nomColaborador = value;
			}
		}
		public string codigoTipoFondo
		{
			get
			{
				return _codigoTipoFondo;
			}
			set
			{
				_codigoTipoFondo = value;
			}
		}
		public decimal monto
		{
			get
			{
				return _monto;
			}
			set
			{
				_monto = value;
			}
		}
		public string estado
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
		public decimal saldo
		{
			get
			{
				return _saldo;
			}
			set
			{
				_saldo = value;
			}
		}
		public string loging
		{
			get
			{
				return _loging;
			}
			set
			{
				_loging = value;
			}
		}
		public DateTime fecing
		{
			get
			{
				return _fecing;
			}
			set
			{
				_fecing = value;
			}
		}
		public string logmod
		{
			get
			{
				return _logmod;
			}
			set
			{
				_logmod = value;
			}
		}
		public DateTime fecmod
		{
			get
			{
				return _fecmod;
			}
			set
			{
				_fecmod = value;
			}
		}
		public int nuevo
		{
			get
			{
				return _nuevo;
			}
			set
			{
				_nuevo = value;
			}
		}
		public int uninegocioFondo
		{
			get
			{
				return _uninegocioFondo;
			}
			set
			{
				_uninegocioFondo = value;
			}
		}
		public int rindeonline
		{
			get
			{
				return _rindeonline;
			}
			set
			{
				_rindeonline = value;
			}
		}
		public bool Permiteexcedente
		{
			get
			{
				return _permiteexcedente;
			}
			set
			{
				_permiteexcedente = value;
			}
		}
		public int Usuarioidasignado
		{
			get
			{
				return _usuarioidasignado;
			}
			set
			{
				_usuarioidasignado = value;
			}
		}
		public decimal rendicionesPrevias
		{
			get
			{
				return _rendicionesPrevias;
			}
			set
			{
				_rendicionesPrevias = value;
			}
		}
		/// <summary>
		/// Doubles every single quote so the value stays inside one T-SQL string literal: it's
		/// becomes it''s. A null becomes an empty string, so a missing value is sent as '' and not
		/// as NULL.
		/// </summary>
		private static string EscaparTexto(string valor)
		{
			if (valor == null)
				return "";
			return valor.Replace("\'", "\'\'");
		}
		public bool LeerFondo()
		{
			bool _LeerFondo = default;
			// The command text is built before the check but runs only when a code is set. With a
			// null or empty code the method returns false and leaves _isondatabase and every field
			// untouched.
			string _cadena = "sp_rendFondos_Sel \'" + EscaparTexto(_codigoFondo) + "\'";
			if (!string.IsNullOrEmpty(_codigoFondo))
			{
				SqlDataReader _sqlReader = _bd.obtenerDatos(_cadena);
				// Only the first row is read. Each column is copied only when it is not DBNull, so
				// a NULL column keeps whatever the field held before; it is not cleared.
				if (_sqlReader.Read())
				{
					if (!Convert.IsDBNull(_sqlReader["fecha"]))
						_fecha = Conversions.ToDate(_sqlReader["fecha"]);
					if (!Convert.IsDBNull(_sqlReader["descripcionFondo"]))
						_descripcionFondo = Conversions.ToString(_sqlReader["descripcionFondo"]);
					if (!Convert.IsDBNull(_sqlReader["colaborador"]))
						_colaborador = Conversions.ToString(_sqlReader["colaborador"]);
					if (!Convert.IsDBNull(_sqlReader["nomColaborador"]))
						_nomColaborador = Conversions.ToString(_sqlReader["nomColaborador"]);
					if (!Convert.IsDBNull(_sqlReader["codigoTipoFondo"]))
						_codigoTipoFondo = Conversions.ToString(_sqlReader["codigoTipoFondo"]);
					if (!Convert.IsDBNull(_sqlReader["monto"]))
						_monto = Conversions.ToDecimal(_sqlReader["monto"]);
					if (!Convert.IsDBNull(_sqlReader["estado"]))
						_estado = Conversions.ToString(_sqlReader["estado"]);
					if (!Convert.IsDBNull(_sqlReader["saldo"]))
						_saldo = Conversions.ToDecimal(_sqlReader["saldo"]);
					if (!Convert.IsDBNull(_sqlReader["uninegocio"]))
						_uninegocioFondo = Conversions.ToInteger(_sqlReader["uninegocio"]);
					if (!Convert.IsDBNull(_sqlReader["rindeOnline"]))
						_rindeonline = Conversions.ToInteger(_sqlReader["rindeOnline"]);
					if (!Convert.IsDBNull(_sqlReader["permiteExcedente"]))
						Permiteexcedente = Conversions.ToBoolean(_sqlReader["permiteExcedente"]);
					if (!Convert.IsDBNull(_sqlReader["rendicionesPrevias"]))
						_rendicionesPrevias = Conversions.ToDecimal(_sqlReader["rendicionesPrevias"]);
					_isondatabase = true;
					_LeerFondo = true;
				}
				else
				{
					// A missing row clears _isondatabase, but the fields keep their earlier
					// values.
					_isondatabase = false;
					_LeerFondo = false;
				}
				_sqlReader.Close();
				_bd.CerrarBD();
			}
			return _LeerFondo;
		}
		public bool LeerFondo_CodRindeOnline()
		{
			bool _LeerFondo_CodRindeOnline = default;
			// rendicionesPrevias is computed in the query as the sum of totalrendicion over the
			// rendEncabezado rows whose fondo equals this fund's code. ISNULL turns the no-row
			// case into 0. For example, rows of 100 and 250 give 350, and no rows give 0.
			string _cadena = "select *, ISNULL((SELECT SUM(totalrendicion) FROM rendEncabezado WHERE fondo = rendfondos.codigoFondo),0) AS rendicionesPrevias from rendFondos where rindeOnline = " + Conversions.ToString(_rindeonline);
			// When rindeonline is 0, no query runs and the method returns false.
			if (_rindeonline != 0 | _rindeonline != 0)
			{
				SqlDataReader _sqlReader = _bd.obtenerDatos(_cadena);
				// If several funds share the rindeOnline value, only the first row returned is
				// loaded. nomColaborador, rindeOnline and permiteExcedente are not copied here, so
				// those fields keep their previous values.
				if (_sqlReader.Read())
				{
					if (!Convert.IsDBNull(_sqlReader["codigoFondo"]))
						_codigoFondo = Conversions.ToString(_sqlReader["codigoFondo"]);
					if (!Convert.IsDBNull(_sqlReader["fecha"]))
						_fecha = Conversions.ToDate(_sqlReader["fecha"]);
					if (!Convert.IsDBNull(_sqlReader["descripcionFondo"]))
						_descripcionFondo = Conversions.ToString(_sqlReader["descripcionFondo"]);
					if (!Convert.IsDBNull(_sqlReader["colaborador"]))
						_colaborador = Conversions.ToString(_sqlReader["colaborador"]);
					if (!Convert.IsDBNull(_sqlReader["codigoTipoFondo"]))
						_codigoTipoFondo = Conversions.ToString(_sqlReader["codigoTipoFondo"]);
					if (!Convert.IsDBNull(_sqlReader["monto"]))
						_monto = Conversions.ToDecimal(_sqlReader["monto"]);
					if (!Convert.IsDBNull(_sqlReader["estado"]))
						_estado = Conversions.ToString(_sqlReader["estado"]);
					if (!Convert.IsDBNull(_sqlReader["saldo"]))
						_saldo = Conversions.ToDecimal(_sqlReader["saldo"]);
					if (!Convert.IsDBNull(_sqlReader["uninegocio"]))
						_uninegocioFondo = Conversions.ToInteger(_sqlReader["uninegocio"]);
					if (!Convert.IsDBNull(_sqlReader["rendicionesPrevias"]))
						_rendicionesPrevias = Conversions.ToDecimal(_sqlReader["rendicionesPrevias"]);
					_isondatabase = true;
					_LeerFondo_CodRindeOnline = true;
				}
				else
				{
					_isondatabase = false;
					_LeerFondo_CodRindeOnline = false;
				}
				_sqlReader.Close();
				_bd.CerrarBD();
			}
			return _LeerFondo_CodRindeOnline;
		}
		/// <summary>
		/// Loads the largest codigoFondo into the codigoFondo field and returns a boxed bool. MAX
		/// without GROUP BY always yields exactly one row, so the result is true even on an empty
		/// table. In that case the value is NULL and codigoFondo is left unchanged.
		/// </summary>
		public object ultimoCodigoFondo()
		{
			object _ultimoCodigoFondo;
			string _cadena = "SELECT MAX(codigoFondo) as codigoFondo";
			_cadena += " FROM rendFondos ";
			SqlDataReader _sqlReader = _bd.obtenerDatos(_cadena);
			if (_sqlReader.Read())
			{
				if (!Convert.IsDBNull(_sqlReader["codigoFondo"]))
					_codigoFondo = Conversions.ToString(_sqlReader["codigoFondo"]);
				_ultimoCodigoFondo = true;
			}
			else
			{
				_ultimoCodigoFondo = false;
			}
			_sqlReader.Close();
			_bd.CerrarBD();
			return _ultimoCodigoFondo;
		}
		/// <summary>
		/// Sends the fields to sp_rendFondo_Ins as 15 positional arguments, so their order must
		/// match the procedure's parameter list. Any exception is caught and turned into a false
		/// result, and no detail is kept. On success _isondatabase becomes true.
		/// </summary>
		public bool guardarFondo()
		{
			bool _guardarFondo;
			try
			{
				string _cadena = "sp_rendFondo_Ins ";
				// The code, description and collaborator are trimmed before sending; the type and
				// state are sent as they are.
				_cadena += "\'" + EscaparTexto(Strings.Trim(_codigoFondo)) + "\'";
				// Dates are converted with the current culture, so the text the
				// server receives depends on the machine's regional settings.
				_cadena += ", \'" + Conversions.ToString(_fecha) + "\'";
				_cadena += ", \'" + EscaparTexto(Strings.Trim(_descripcionFondo)) + "\'";
				_cadena += ", \'" + EscaparTexto(Strings.Trim(_colaborador)) + "\'";
				_cadena += ", \'" + EscaparTexto(_codigoTipoFondo) + "\'";
				// Decimals use the invariant culture, so the separator is always a point. The
				// value 1234.5 goes out as 1234.5 even where the current culture would write
				// 1234,5, which T-SQL would split into two arguments.
				_cadena += ", " + _monto.ToString(CultureInfo.InvariantCulture);
				_cadena += ", \'" + EscaparTexto(_estado) + "\'";
				_cadena += ", " + _saldo.ToString(CultureInfo.InvariantCulture);
				_cadena += ", \'" + Conversions.ToString(_fecing) + "\'";
				// The signed-in user from MdlVariables.login_id is sent here, not the loging
				// property.
				_cadena += ", \'" + EscaparTexto(Strings.Trim(MdlVariables.login_id)) + "\'";
				_cadena += ", \'" + Conversions.ToString(_fecmod) + "\'";
				_cadena += ", " + Conversions.ToString(_nuevo);
				_cadena += ", " + Conversions.ToString(_uninegocioFondo);
				// Conversions.ToString turns the bool into True or False, and that text is sent
				// unquoted.
				_cadena += ", " + Conversions.ToString(Permiteexcedente);
				_cadena += ", " + Conversions.ToString(Usuarioidasignado);
				_bd.EjecutarSQL(_cadena);
				_isondatabase = true;
				_guardarFondo = true;
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				Exception _ex = ex;
				_guardarFondo = false;
				ProjectData.ClearProjectError();
			}
			return _guardarFondo;
		}
		/// <summary>
		/// Runs sp_rendFondo_ActualizaSaldoEstado for the current fund code and reports true once
		/// EjecutarSQL returns. The object's fields are not refreshed, so call LeerFondo afterwards
		/// to see what the procedure changed.
		/// </summary>
		public bool actualizaSaldoEstado()
		{
			string _cadena = default;
			if (_isondatabase)
				_cadena = " sp_rendFondo_ActualizaSaldoEstado \'" + EscaparTexto(_codigoFondo) + "\'";
			_bd.EjecutarSQL(_cadena);
			_isondatabase = true;
			return true;
		}
		/// <summary>
		/// The filter must hold the keys fecIni, FecFin, rut, tipofondo and estado. The indexer
		/// throws KeyNotFoundException for a missing key, and with the default comparer the match
		/// is case-sensitive, so FecFin needs its capital F. All values, dates included, are passed
		/// as quoted text in that order.
		/// </summary>
		public DataSet grilla_fondos(Dictionary<string, string> filtro)
		{
			string _cadena = "  sp_rend_grillaFondos ";
			_cadena += " \'" + EscaparTexto(filtro["fecIni"]) + "\'";
			_cadena += ", \'" + EscaparTexto(filtro["FecFin"]) + "\'";
			_cadena += ", \'" + EscaparTexto(filtro["rut"]) + "\'";
			_cadena += ", \'" + EscaparTexto(filtro["tipofondo"]) + "\'";
			_cadena += ", \'" + EscaparTexto(filtro["estado"]) + "\'";
			_bd.SetSentencia(_cadena);
			return _bd.ObtenerDataset();
		}
		/// <summary>
		/// Writes idRindeOnline into the rindeOnline column of the row with the current codigoFondo
		/// and returns true once EjecutarSQL returns. The rindeonline property is not changed, so
		/// set it as well before calling LeerFondo_CodRindeOnline with the new value.
		/// </summary>
		public bool Actualiza_ingreso_rindeonline(int idRindeOnline)
		{
			bool _Actualiza_ingreso_rindeonline = false;
			string _cadena = " UPDATE rendFondos ";
			_cadena += " SET rindeOnline =  " + Conversions.ToString(idRindeOnline);
			_cadena += " WHERE  codigoFondo = \'" + EscaparTexto(_codigoFondo) + "\'";
			_bd.EjecutarSQL(_cadena);
			_Actualiza_ingreso_rindeonline = true;
			_isondatabase = true;
			return _Actualiza_ingreso_rindeonline;
		}
		/// <summary>
		/// Follows the same pattern as grilla_fondos. The required keys are fecIni, FecFin,
		/// uninegocio and idbien, passed as quoted text in that order.
		/// </summary>
		public DataSet grilla_Bienes(Dictionary<string, string> filtro)
		{
			string _cadena = "  sp_rend_grillabienes ";
			_cadena += " \'" + EscaparTexto(filtro["fecIni"]) + "\'";
			_cadena += ", \'" + EscaparTexto(filtro["FecFin"]) + "\'";
			_cadena += ", \'" + EscaparTexto(filtro["uninegocio"]) + "\'";
			_cadena += ", \'" + EscaparTexto(filtro["idbien"]) + "\'";
			_bd.SetSentencia(_cadena);
			return _bd.ObtenerDataset();
		}
		/// <summary>
		/// The required keys are uninegocio, idbien, periodo and mes. Numeric-looking values such
		/// as the month are still sent quoted.
		/// </summary>
		public DataSet grilla_Depreciaciones(Dictionary<string, string> filtro)
		{
			string _cadena = "  sp_rend_grillaDepreciacion ";
			_cadena += " \'" + EscaparTexto(filtro["uninegocio"]) + "\'";
			_cadena += ", \'" + EscaparTexto(filtro["idbien"]) + "\'";
			_cadena += ", \'" + EscaparTexto(filtro["periodo"]) + "\'";
			_cadena += ", \'" + EscaparTexto(filtro["mes"]) + "\'";
			_bd.SetSentencia(_cadena);
			return _bd.ObtenerDataset();
		}
	}
}
