/*
 * Maps one VenCondicionPago row, keyed by codpag, to string properties and back. Leer loads the
 * row and sets _isondatabase. Grabar then updates when that flag is true and inserts otherwise,
 * and Borrar deletes only a stored row and clears the flag. Uso runs sp_venPago_uso and turns its
 * three totals into a list of modules. Values, dates included, travel as escaped string literals
 * inside the SQL text.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data.SqlClient;
using System.Runtime.CompilerServices;

namespace Contabilidad
{
    public class FormaPago
	    {
		// En el enjunto de propiedades y metodo se definen la siguientes variables privadas con el nombre de las tabla que 
		// se indico en la BD que son los respectivos campos, luego son utilizadas para almacenar su valores
		private string _codpag;
		private string _nompag;
		private string _candia;
		private string _tippag;
		private string _coment;
		private string _loging;
		/// <summary>
		/// Dates are held as text and written back exactly as read, so their format is whatever
		/// Conversions.ToString produced when the row was loaded.
		/// </summary>
		private string _fecing;
		private string _logmod;
		private string _fecmod;
		private string _cuentacontable;
		private string _cuentacontable2;

		private BD _bd;
		/// <summary>
		/// Decides between UPDATE and INSERT in Grabar. A successful Leer or any Grabar sets it
		/// true; a Leer that finds no row, or Borrar, sets it false.
		/// </summary>
		private bool _isondatabase;

		/// <summary>
		/// Each instance owns one BD built from strCon.
		/// </summary>
		public FormaPago(string strCon)
		{
			_bd = new BD(strCon);
		}
		public string codpag
		{
			get
			{
				return _codpag;
			}
			set
			{
				_codpag = value;
			}
		}
		public string nompag
		{
			get
			{
				return _nompag;
			}
			set
			{
				_nompag = value;
			}
		}
		public string candia
		{
			get
			{
				return _candia;
			}
			set
			{
				_candia = value;
			}
		}
		public string tippag
		{
			get
			{
				return _tippag;
			}
			set
			{
				_tippag = value;
			}
		}
		public string coment
		{
			get
			{
				return _coment;
			}
			set
			{
				_coment = value;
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
		public string fecing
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
		public string fecmod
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
		public string cuentacontable
		{
			get
			{
				return _cuentacontable;
			}
			set
			{
				_cuentacontable = value;
			}
		}
		public string cuentacontable2
		{
			get
			{
				return _cuentacontable2;
			}
			set
			{
				_cuentacontable2 = value;
			}
		}
		/// <summary>
		/// Doubles single quotes so the text stays inside one T-SQL literal. A null becomes an
		/// empty string, so a missing value is stored as '' and not as NULL.
		/// </summary>
		private static string EscaparTexto(string valor)
		{
			if (valor == null)
				return "";
			return valor.Replace("\'", "\'\'");
		}
		/// <summary>
		/// With a null or empty codpag nothing runs and false is returned. _isondatabase keeps its
		/// previous value in that case, so a later Grabar can still take the UPDATE branch.
		/// </summary>
		public bool Leer()
		{
			bool _Leer = default;
			// Sql para la busqueda de los datos en la Tabla solicitada
			string _cadena = " SELECT * FROM VenCondicionPago ";
			_cadena = _cadena + "WHERE codpag = \'" + EscaparTexto(_codpag) + "\'";
			if (!string.IsNullOrEmpty(_codpag))
			{
				SqlDataReader _sqlReader = _bd.obtenerDatos(_cadena);
				// Only the first row is read. A NULL column leaves the field's old value in place.
				if (_sqlReader.Read())
				{
					if (!Convert.IsDBNull(_sqlReader["nompag"]))
						_nompag = Conversions.ToString(_sqlReader["nompag"]);
					if (!Convert.IsDBNull(_sqlReader["candia"]))
						_candia = Conversions.ToString(_sqlReader["candia"]);
					if (!Convert.IsDBNull(_sqlReader["tippag"]))
						_tippag = Conversions.ToString(_sqlReader["tippag"]);
					if (!Convert.IsDBNull(_sqlReader["candia"]))
						_candia = Conversions.ToString(_sqlReader["candia"]);
					if (!Convert.IsDBNull(_sqlReader["tippag"]))
						_tippag = Conversions.ToString(_sqlReader["tippag"]);
					if (!Convert.IsDBNull(_sqlReader["coment"]))
						_coment = Conversions.ToString(_sqlReader["coment"]);
					if (!Convert.IsDBNull(_sqlReader["loging"]))
						_loging = Conversions.ToString(_sqlReader["loging"]);
					if (!Convert.IsDBNull(_sqlReader["fecing"]))
						_fecing = Conversions.ToString(_sqlReader["fecing"]);
					if (!Convert.IsDBNull(_sqlReader["logmod"]))
						_logmod = Conversions.ToString(_sqlReader["logmod"]);
					if (!Convert.IsDBNull(_sqlReader["fecmod"]))
						_fecmod = Conversions.ToString(_sqlReader["fecmod"]);
					if (!Convert.IsDBNull(_sqlReader["cuentacontable"]))
						_cuentacontable = Conversions.ToString(_sqlReader["cuentacontable"]);
					if (!Convert.IsDBNull(_sqlReader["cuentacontable2"]))
						_cuentacontable2 = Conversions.ToString(_sqlReader["cuentacontable2"]);

					_isondatabase = true;
					_Leer = true;
				}
				else
				{
					_isondatabase = false;
					_Leer = false;
				}
				_sqlReader.Close();
			}
			return _Leer;
		}
		public bool Grabar()
		{
			// Comando para Grabar en donde se graba siempre de acuerdo a lo que se recibe en la propiedad del objeto
			// Si el pago se encuentra es un UPDATE sino un INSERT
			string _cadena;
			// Actualiza si encuentra el registro
			if (_isondatabase)
			{
				// codpag appears only in the WHERE clause, so an update cannot change the key. A
				// codpag with no matching row updates nothing.
				_cadena = " UPDATE VenCondicionPago ";
				_cadena = _cadena + " SET    nompag = \'" + EscaparTexto(_nompag) + "\'";
				_cadena = _cadena + "       ,candia = \'" + EscaparTexto(_candia) + "\'";
				_cadena = _cadena + "       ,tippag = \'" + EscaparTexto(_tippag) + "\'";
				_cadena = _cadena + "       ,coment = \'" + EscaparTexto(_coment) + "\'";
				_cadena = _cadena + "       ,loging = \'" + EscaparTexto(_loging) + "\'";
				_cadena = _cadena + "       ,fecing = \'" + EscaparTexto(_fecing) + "\'";
				_cadena = _cadena + "       ,logmod = \'" + EscaparTexto(_logmod) + "\'";
				_cadena = _cadena + "       ,fecmod = \'" + EscaparTexto(_fecmod) + "\'";
				_cadena = _cadena + "       ,cuentacontable = \'" + EscaparTexto(_cuentacontable) + "\'";
				_cadena = _cadena + "       ,cuentacontable2 = \'" + EscaparTexto(_cuentacontable2) + "\'";
				_cadena = _cadena + " WHERE  codpag = \'" + EscaparTexto(_codpag) + "\'";
			}
			else
			{
				// Inserta de no encontrar el registro
				_cadena = " INSERT INTO VenCondicionPago (codpag ";
				_cadena += "                   ,nompag ";
				_cadena += "                   ,candia ";
				_cadena += "                   ,tippag ";
				_cadena += "                   ,coment ";
				_cadena += "                   ,loging ";
				_cadena += "                   ,fecing ";
				_cadena += "                   ,logmod ";
				_cadena += "                   ,fecmod ";
				_cadena += "                   ,cuentacontable ";
				_cadena += "                   ,cuentacontable2 ";
				_cadena += ")";
				_cadena = _cadena + " VALUES ( \'" + EscaparTexto(_codpag) + "\'";
				_cadena = _cadena + "        ,\'" + EscaparTexto(_nompag) + "\'";
				_cadena = _cadena + "        ,\'" + EscaparTexto("0" + _candia) + "\'";
				_cadena = _cadena + "        ,\'" + EscaparTexto("0" + _tippag) + "\'";
				_cadena = _cadena + "        ,\'" + EscaparTexto(_coment) + "\'";
				_cadena = _cadena + "        ,\'" + EscaparTexto(_loging) + "\'";
				_cadena = _cadena + "        ,\'" + EscaparTexto(_fecing) + "\'";
				_cadena = _cadena + "        ,\'" + EscaparTexto(_logmod) + "\'";
				_cadena = _cadena + "        ,\'" + EscaparTexto(_fecmod) + "\'";
				_cadena = _cadena + "        ,\'" + EscaparTexto(_cuentacontable) + "\'";
				_cadena = _cadena + "        ,\'" + EscaparTexto(_cuentacontable2) + "\'";
				_cadena += " )";
			}

			// Ejecucion del comando sql
			_bd.EjecutarSQL(_cadena);
			// The flag is set and true returned without checking how many rows EjecutarSQL
			// affected. There is no catch here, so any exception EjecutarSQL throws reaches the
			// caller.
			_isondatabase = true;
			return true;
		}
		/// <summary>
		/// Deletes only when the record was read or saved; returns false otherwise. The flag is
		/// false afterwards, so a following Grabar inserts.
		/// </summary>
		public bool Borrar()
		{
			bool _Borrar = default;
			if (_isondatabase)
			{
				string _cadena = " DELETE VenCondicionPago ";
				_cadena = _cadena + " WHERE  codpag = \'" + EscaparTexto(_codpag) + "\'";
				_bd.EjecutarSQL(_cadena);
				_Borrar = true;
			}
			_isondatabase = false;
			return _Borrar;
		}
		/// <summary>
		/// Returns one line per module whose total is above zero, each line ending in CRLF. For
		/// example, TOTVEN 3, TOTCOT 0 and TOTINV 1 give the Ventas and Inventario lines. An empty
		/// string means every total was zero, or the procedure returned no reader or no rows.
		/// </summary>
		public string Uso()
		{
			string _Uso;
			string _cadena = "exec sp_venPago_uso \'" + EscaparTexto("0" + _codpag) + "\'";
			SqlDataReader _sqlReader = _bd.obtenerDatos(_cadena);
			_Uso = "";
			if (_sqlReader is null)
			{
			}
			else
			{
				if (_sqlReader.HasRows)
				{
					if (_sqlReader.Read())
					{
						// Conversions.ToInteger throws on DBNull, so the procedure must return
						// numbers in all three columns.
						if (Conversions.ToInteger(_sqlReader["TOTVEN"]) > 0)
							_Uso += "* Sistema de Ventas\r\n";
						if (Conversions.ToInteger(_sqlReader["TOTCOT"]) > 0)
							_Uso += "* Cotizaciones\r\n";
						if (Conversions.ToInteger(_sqlReader["TOTINV"]) > 0)
							_Uso += "* Sistema de Inventario\r\n";
					}
				}
				_sqlReader.Close();
			}
			return _Uso;
		}
	}
}
