/*
 * Holds one rendition concept as string fields and moves it to and from the database through a
 * single BD object built from the given connection string. LeerSimple and LeerRindeOnline fill the
 * fields from the first row a stored procedure returns, looking the concept up by its code or by
 * its rindeonline concept. grillaConceptos lists concepts, and ultimoConcepto puts the highest
 * stored code into the codigo field. guardar sends the fields to an insert procedure as one SQL
 * string. Each reader method closes its reader and then calls CerrarBD before returning.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Security.Principal;
using System.Windows.Forms;

namespace Contabilidad
{
	public class ClsConceptosRendicion
	{

		private string _codigo;
		private string _descripcion;
		/// <summary>
		/// The nom* fields hold descriptive names that only the read methods fill; guardar does not
		/// send them.
		/// </summary>
		private string _cuenta;
		private string _uninegocio;
		private string _item;
		private string _conceptoRindeonline;
		private string _nomcuenta;
		private string _nomitem;
		private string _nomuninegocio;
		private string _loging;
		private string _fecing;
		private string _logmod;
		private string _fecmod;
		/// <summary>
		/// Sent by guardar as the last argument, unquoted, so it reaches the procedure as a number.
		/// </summary>
		private int _nuevo;

		/// <summary>
		/// One BD per instance, reused by every method; readers call CerrarBD after each query.
		/// </summary>
		private BD _bd;
		/// <summary>
		/// Set true when a read finds a row or guardar completes, and false when a read finds none.
		/// </summary>
		private bool _isondatabase;

	    public ClsConceptosRendicion(string strCon)
	    {
	        _bd = new BD(strCon);
	    }

		public string codigo
		{
			get
			{
				return _codigo;
			}
			set
			{
				_codigo = value;
			}
		}
		public string descripcion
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
		public string cuenta
		{
			get
			{
				return _cuenta;
			}
			set
			{
				_cuenta = value;
			}
		}
		public string nomcuenta
		{
			get
			{
				return _nomcuenta;
			}
			set
			{
				_nomcuenta = value;
			}
		}
		public string uninegocio
		{
			get
			{
				return _uninegocio;
			}
			set
			{
				_uninegocio = value;
			}
		}
		public string item
		{
			get
			{
				return _item;
			}
			set
			{
				_item = value;
			}
		}
	    public string conceptoRindeonline
	    {
	        get
	        {
	            return _conceptoRindeonline;
	        }
	        set
	        {
	            _conceptoRindeonline = value;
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
		public string nomitem
		{
			get
			{
				return _nomitem;
			}
			set
			{
				_nomitem = value;
			}
		}
		public string nomuninegocio
		{
			get
			{
				return _nomuninegocio;
			}
			set
			{
				_nomuninegocio = value;
			}
		}

		/// <summary>
		/// Looks the concept up by _codigo. With a null or empty code no query runs, it returns
		/// false and _isondatabase keeps its old value.
		/// </summary>
		public bool LeerSimple()
		{
			bool functionReturnValue = false;

			// Quotes inside the code are doubled, so a code of O'X is sent as 'O''X'.
			string sql = "sp_rendConceptos_Sel '" + EscaparComillas(_codigo) + "'";
			if (!string.IsNullOrEmpty(_codigo))
			{
	            System.Data.SqlClient.SqlDataReader dr = _bd.obtenerDatos(sql, 45);

				// Only the first row is used. A column that comes back DBNull leaves its field
				// with whatever value it already held.
				if (dr.Read())
				{
					if (!Information.IsDBNull(dr["descConcepto"]))
						_descripcion = Conversions.ToString(dr["descConcepto"]);
					if (!Information.IsDBNull(dr["cuentaConcepto"]))
						_cuenta = Conversions.ToString(dr["cuentaConcepto"]);
					if (!Information.IsDBNull(dr["descCuenta"]))
						_nomcuenta = Conversions.ToString(dr["descCuenta"]);

					if (!Information.IsDBNull(dr["uninegocioConcepto"]))
						_uninegocio = Conversions.ToString(dr["uninegocioConcepto"]);
					if (!Information.IsDBNull(dr["itemConcepto"]))
						_item = Conversions.ToString(dr["itemConcepto"]);
					if (!Information.IsDBNull(dr["concepto_rindeonline"]))
						_conceptoRindeonline = Conversions.ToString(dr["concepto_rindeonline"]);
					if (!Information.IsDBNull(dr["nomUninegocio"]))
						_nomuninegocio = Conversions.ToString(dr["nomUninegocio"]);

					if (!Information.IsDBNull(dr["nomItem"]))
						_nomitem = Conversions.ToString(dr["nomItem"]);

					_isondatabase = true;
					functionReturnValue = true;
				}
				else
				{
					_isondatabase = false;
					functionReturnValue = false;
				}
				// The reader is closed before CerrarBD, so the connection is not shut while the
				// reader is still open on it.
				dr.Close();
				_bd.CerrarBD();
			}
			return functionReturnValue;
		}

	    /// <summary>
	    /// Looks the concept up by _conceptoRindeonline and fills _codigo from the row. There is no
	    /// empty check, so a null value concatenates as an empty string and the procedure receives
	    /// ''.
	    /// </summary>
	    public bool LeerRindeOnline()
	    {
	        bool functionReturnValue = false;

	        string sql = "sp_rendConceptosRindeOnline_Sel '" + EscaparComillas(_conceptoRindeonline) + "'";
	        System.Data.SqlClient.SqlDataReader dr = _bd.obtenerDatos(sql, 45);

	        if (dr.Read())
	        {
	            if (!Information.IsDBNull(dr["codConcepto"]))
	                _codigo = Conversions.ToString(dr["codConcepto"]);
	            if (!Information.IsDBNull(dr["descConcepto"]))
	                _descripcion = Conversions.ToString(dr["descConcepto"]);
	            if (!Information.IsDBNull(dr["cuentaConcepto"]))
	                _cuenta = Conversions.ToString(dr["cuentaConcepto"]);
	            if (!Information.IsDBNull(dr["descCuenta"]))
	                _nomcuenta = Conversions.ToString(dr["descCuenta"]);

	            if (!Information.IsDBNull(dr["uninegocioConcepto"]))
	                _uninegocio = Conversions.ToString(dr["uninegocioConcepto"]);
	            if (!Information.IsDBNull(dr["itemConcepto"]))
	                _item = Conversions.ToString(dr["itemConcepto"]);

	            if (!Information.IsDBNull(dr["nomUninegocio"]))
	                _nomuninegocio = Conversions.ToString(dr["nomUninegocio"]);

	            if (!Information.IsDBNull(dr["nomItem"]))
	                _nomitem = Conversions.ToString(dr["nomItem"]);

	            _isondatabase = true;
	            functionReturnValue = true;
	        }
	        else
	        {
	            _isondatabase = false;
	            functionReturnValue = false;
	        }
	        dr.Close();
	        _bd.CerrarBD();

	        return functionReturnValue;
	    }

	    /// <summary>
	    /// The inner join keeps a concept only when its account has a conPlanCuentas row whose
	    /// periodo equals the year of the concept's fecing. SetSentencia must run before
	    /// ObtenerDataset, which executes the stored sentence.
	    /// </summary>
	    public System.Data.DataSet grillaConceptos()
	    {
	        string sql = "SELECT rend.codigo as codConcepto, rend.descripcion as descConcepto,  rend.cuenta as cuentaConcepto , PC.descripcion as descCuenta,  rend.uni_negocio as uninegocioConcepto,  ";
	        sql += " rend.item as itemConcepto,  rend.concepto_rindeonline as concepto_rindeonline FROM rendConceptos as rend";
	        sql += " INNER JOIN conPlanCuentas as PC ON  rend.cuenta = PC.cuenta AND year(rend.fecing) = PC.periodo";
	        _bd.SetSentencia(sql);
	        return _bd.ObtenerDataset();
	    }

		/// <summary>
		/// MAX with no GROUP BY returns one row even on an empty table. In that case the value is
		/// NULL, _codigo is left unchanged and the method still returns true, boxed as an object.
		/// </summary>
		public object ultimoConcepto()
		{
			object functionReturnValue = null;
			string sql = "SELECT MAX(codigo) as codigo";
			sql += " FROM rendConceptos ";


	        System.Data.SqlClient.SqlDataReader dr = _bd.obtenerDatos(sql, 45);
			if (dr.Read())
			{
				if (!Information.IsDBNull(dr["codigo"]))
					_codigo = Conversions.ToString(dr["codigo"]);
				functionReturnValue = true;
			}
			else
			{
				functionReturnValue = false;
			}
			dr.Close();
			_bd.CerrarBD();
			return functionReturnValue;
		}

		/// <summary>
		/// The arguments must stay in the procedure's parameter order. The user comes from
		/// MdlVariables.login_id, not from _loging. Any exception makes it return false and leaves
		/// _isondatabase unchanged.
		/// </summary>
		public bool guardar()
		{
			try {
				string sql = "sp_rendConceptos_Ins ";
				sql += "'" + EscaparComillas(Strings.Trim(_codigo)) + "'";
				sql += ", '" + EscaparComillas(Strings.Trim(_descripcion)) + "'";
				sql += ", '" + EscaparComillas(Strings.Trim(_cuenta)) + "'";
				// Unlike code, description, account and the dates, these three values are sent
				// without trimming.
				sql += ", '" + EscaparComillas(_uninegocio) + "'";
				sql += ", '" + EscaparComillas(_item) + "'";
				sql += ", '" + EscaparComillas(_conceptoRindeonline) + "'";

				sql += ", '" + EscaparComillas(Strings.Trim(_fecing)) + "'";
				sql += ", '" + EscaparComillas(Strings.Trim(MdlVariables.login_id)) + "'";

				sql += ", '" + EscaparComillas(Strings.Trim(_fecmod)) + "'";
				// The int is written as text, so 1 becomes ", 1".
				sql += ", " + Strings.Trim(Conversions.ToString(_nuevo));
				_bd.EjecutarSQL(sql, false, true);
				_isondatabase = true;
				return true;
			} catch (Exception ex) {
				return false;
			}
		}

		/// <summary>
		/// Doubles each single quote so the value stays inside a quoted literal, for example D'Ag
		/// becomes D''Ag. A null value is returned as null.
		/// </summary>
		private static string EscaparComillas(string valor)
		{
			if (valor == null)
				return valor;
			return valor.Replace("'", "''");
		}
	}
}
