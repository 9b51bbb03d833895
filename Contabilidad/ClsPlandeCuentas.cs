/*
 * Holds one chart-of-accounts row, keyed by period and account code, and moves it between its
 * fields and the conPlanCuentas table and three parallel tables: conPlanIFRS,
 * ConPlanBalanceClasificado and ConPlanEstadoResultados. Readers build a SELECT from _cuenta and
 * _periodo and set _isondatabase, and the fuller readers also copy non-null columns into the
 * fields. The Grabar methods then choose UPDATE when that flag is true and INSERT when it is
 * false. Many lookups, including the description and usage checks, also write the flag, so the
 * last read before a save decides which statement runs. Other methods delete one account or a
 * whole naturaleza, clase or subclase branch, count vouchers, or list account codes for a period.
 */
using System;
using System.Data.SqlClient;
using PrixusAyudantes;
using System.Windows.Forms;
using System.Collections.Generic;
namespace Contabilidad
{
	public class ClsPlandeCuentas
	{

		#region Declaraciones
		/// <summary>
		/// Every query except ObtenerTodosLosParesId goes through this instance; each
		/// SqlDataReader-based reader calls CerrarBD on it after closing its reader, while the save
		/// methods do not.
		/// </summary>
		private BD _bd;

		/// <summary>
		/// Chooses between UPDATE and INSERT in Grabar, Grabar_IFRS, Grabar_Resultado and
		/// Grabar_Clasificado; true means a row for _cuenta and _periodo was found or saved. All
		/// four tables share this one flag, so a read on one table steers a save on another.
		/// </summary>
		private bool _isondatabase;
		/// <summary>
		/// Together with _cuenta this forms the row key in most per-account SELECT, UPDATE and
		/// DELETE statements; it is concatenated into the SQL as a bare number.
		/// </summary>
		private int _periodo;
		/// <summary>
		/// Account code; it always passes through SqlTexto before entering SQL, so it may contain
		/// apostrophes.
		/// </summary>
		private string _cuenta;
		private string _descripcion;
		private Int32 _marcaCtacte;
		private Int32 _marcaDocumento;
		private Int32 _marcaItem;
		private Int32 _marcaMoneda;
		private Int32 _marcaNegocio;
        private Int32 _marcaFlujo;
		private Int32 _tipoAnalisis;
		private string _ifrs;
		private string _descIfrs;
		private string _clasForm1847;
		private string _codForm22;
		/// <summary>
		/// The four nullable levels place a row in the hierarchy. For example, naturaleza 1, clase
		/// 2, subclase 0, imputacion 0 is a level-2 row for LeerCuentaNivel, and any imputacion
		/// above zero marks a level-4 row. They stay null until a read finds a non-null column or a
		/// caller sets them.
		/// </summary>
		private int? _naturaleza;
		private int? _clase;
		private int? _subclase;
		private int? _imputacion;
		/// <summary>
		/// Only the INSERT branches use _loging and _logmod; every UPDATE branch writes the literal
		/// 'admin' to loging and logmod instead.
		/// </summary>
		private string _loging;
		/// <summary>
		/// No method here loads _fecing or _fecmod from a row or sends them; the SQL stamps fecing
		/// and fecmod with getdate() on the server.
		/// </summary>
		private DateTime _fecing;
		private string _logmod;
		private DateTime _fecmod;
		/// <summary>
		/// Starts false. Most per-account readers set it true before reading, and all of them
		/// except LeerCuentaNivel set it false again when no row comes back.
		/// </summary>
		private bool _esimputacion = false;
        private Int32 _marcaAnalisis;
        /// <summary>
        /// Stored on the account row and saved by Grabar; the matching descriptions are read into
        /// _desBalanceClas and _desEstadoResul by LeerDescBalance and LeerDescEstadoRe and are not
        /// written back.
        /// </summary>
        private string _balanceClas;
        private string _desBalanceClas;
        private string _estadoResul;
        private string _desEstadoResul;
        /// <summary>
        /// Receives the voucher count from LeerConComprobante.
        /// </summary>
        private Int32 _Resultado;
        /// <summary>
        /// Loaded by LeerCuentaBase and LeerTipoNaturalezaCuentaBase and written only by
        /// actualizaTipoNaturalezaCuentas; Grabar leaves it out.
        /// </summary>
        private int _tipoNaturaleza;
		#endregion

		/// <summary>
		/// The connection string is handed to BD once here; ObtenerTodosLosParesId does not use it
		/// and opens its own connection from MdlVariables.StrCon.
		/// </summary>
		public ClsPlandeCuentas(string strCon)
		{
			this._bd = new BD(strCon);
		}

		/// <summary>
		/// Doubles each single quote so the value can sit inside a '...' literal: a'b becomes a''b.
		/// A null stays null, and because C# concatenates null as an empty string, a null field
		/// ends up written as ''.
		/// </summary>
		private static string SqlTexto(string valor)
		{
			return valor == null ? null : valor.Replace("'", "''");
		}

		#region Propiedades
		public virtual int Periodo
		{
			get
			{
				return _periodo;
			}
			set
			{
				_periodo = value;
			}
		}
		/// <summary>
		/// Setting this by hand forces the next Grabar call into UPDATE (true) or INSERT (false)
		/// without a prior read.
		/// </summary>
		public virtual bool isondatabase
		{
			get
			{
				return _isondatabase;
			}
			set
			{
				_isondatabase = value;
			}
		}
		public virtual string Cuenta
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
		public virtual string Descripcion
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
		public virtual Int32 MarcaCtacte
		{
			get
			{
				return _marcaCtacte;
			}
			set
			{
				_marcaCtacte = value;
			}
		}
		public virtual Int32 MarcaDocumento
		{
			get
			{
				return _marcaDocumento;
			}
			set
			{
				_marcaDocumento = value;
			}
		}
		public virtual Int32 MarcaItem
		{
			get
			{
				return _marcaItem;
			}
			set
			{
				_marcaItem = value;
			}
		}
		public virtual Int32 MarcaMoneda
		{
			get
			{
				return _marcaMoneda;
			}
			set
			{
				_marcaMoneda = value;
			}
		}
		public virtual Int32 MarcaNegocio
		{
			get
			{
				return _marcaNegocio;
			}
			set
			{
				_marcaNegocio = value;
			}
		}
        public virtual Int32 marcaFlujo
        {
            get
            {
                return _marcaFlujo;
            }
            set
            {
                _marcaFlujo = value;
            }
        }
		public virtual int TipoAnalisis
		{
			get
			{
				return _tipoAnalisis;
			}
			set
			{
				_tipoAnalisis = value;
			}
		}
		public virtual string Ifrs
		{
			get
			{
				return _ifrs;
			}
			set
			{
				_ifrs = value;
			}
		}
		public virtual string descIfrs
		{
			get
			{
				return _descIfrs;
			}
			set
			{
				_descIfrs = value;
			}
		}
		public virtual string ClasForm1847
		{
			get
			{
				return _clasForm1847;
			}
			set
			{
				_clasForm1847 = value;
			}
		}
		public virtual string CodForm22
		{
			get
			{
				return _codForm22;
			}
			set
			{
				_codForm22 = value;
			}
		}
		public virtual int? Naturaleza
		{
			get
			{
				return _naturaleza;
			}
			set
			{
				_naturaleza = value;
			}
		}
		public virtual int? Clase
		{
			get
			{
				return _clase;
			}
			set
			{
				_clase = value;
			}
		}
		public virtual int? Subclase
		{
			get
			{
				return _subclase;
			}
			set
			{
				_subclase = value;
			}
		}
		public virtual int? Imputacion
		{
			get
			{
				return _imputacion;
			}
			set
			{
				_imputacion = value;
			}
		}
		public virtual string Loging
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
		public virtual DateTime Fecing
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
		public virtual string Logmod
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
		public virtual DateTime Fecmod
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
		public virtual bool esimputacion
		{
			get
			{
				return _esimputacion;
			}
			set
			{
				_esimputacion = value;
			}
		}
        public virtual Int32 marcaAnalisis
        {
            get
            {
                return _marcaAnalisis;
            }
            set
            {
                _marcaAnalisis = value;
            }
        }
        public virtual string balanceClas
        {
            get
            {
                return _balanceClas;
            }
            set
            {
                _balanceClas = value;
            }
        }
        public virtual string desBalanceClas
        {
            get
            {
                return _desBalanceClas;
            }
            set
            {
                _desBalanceClas = value;
            }
        }
        public virtual string estadoResul
        {
            get
            {
                return _estadoResul;
            }
            set
            {
                _estadoResul = value;
            }
        }
        public virtual string desEstadoResul
        {
            get
            {
                return _desEstadoResul;
            }
            set
            {
                _desEstadoResul = value;
            }
        }
        /// <summary>
        /// Holds the count from the last LeerConComprobante call and is zero before any call.
        /// </summary>
        public virtual Int32 resultado
        {
            get
            {
                return _Resultado;
            }
            set
            {
                _Resultado = value;
            }
        }
        public virtual int tipoNaturaleza
        {
            get
            {
                return _tipoNaturaleza;
            }
            set
            {
                _tipoNaturaleza = value;
            }
        }

        #endregion
  
		#region metodos 
		/// <summary>
		/// Loads the row for _cuenta and _periodo from one of four tables chosen by tipo: 1 is
		/// conPlanCuentas, 2 conPlanIFRS, 3 ConPlanBalanceClasificado and 4
		/// ConPlanEstadoResultados. nivel narrows the match to one hierarchy level. Only the first
		/// returned row is read, and the result and isondatabase both report whether a row was
		/// found.
		/// </summary>
		public bool LeerCuentaNivel(int tipo, int nivel)
		{
            bool resul;
			string sql = "";
            if (tipo == 1)
				sql = " SELECT * FROM conPlanCuentas ";
			else if (tipo == 2)
				sql = " SELECT * FROM conPlanIFRS ";
            else if (tipo == 3)
                sql = " SELECT * FROM ConPlanBalanceClasificado ";
            else if (tipo == 4)
                sql = "SELECT * FROM ConPlanEstadoResultados";
			// _cuenta goes through SqlTexto while _periodo is a plain int, so the account a'b
			// produces cuenta = 'a''b'.
			sql = sql + " WHERE cuenta  = '" + SqlTexto(_cuenta) + "'";
			sql = sql + " AND   periodo = " + _periodo;
			// Level filters work as follows. Level 1 needs naturaleza > 0 with clase, subclase and
			// imputacion all 0. Level 2 needs clase > 0 with subclase and imputacion 0. Level 3
			// needs subclase > 0 with imputacion 0, and level 4 needs imputacion > 0. A row with
			// naturaleza 1, clase 2, subclase 0 and imputacion 0 matches only nivel 2. Any other
			// nivel adds no filter.
			switch (nivel) {
				case 1:
					sql += " AND  naturaleza > 0 AND clase=0 and subclase=0 AND imputacion =0";
					break;
				case 2:
					sql += " AND  naturaleza > 0 AND clase>0 and subclase=0 AND imputacion =0";
					break;
				case 3:
					sql += " AND  naturaleza > 0 AND clase>0 and subclase>0 AND imputacion =0";
					break;
				case 4:
					sql += " AND  imputacion > 0";
					break;
			}

			SqlDataReader oCmd = _bd.obtenerDatos(sql);
			// This is set before the read and not reset on a miss, so this method always leaves
			// esimputacion true.
			_esimputacion = true;
			if (oCmd.Read())
            {
				// Each column is copied only when it is not DBNull; a NULL leaves the field as an
				// earlier call or the caller set it.
				if (!(oCmd["descripcion"] == DBNull.Value))
					_descripcion = Convert.ToString(oCmd["descripcion"]);
				if (!(oCmd["marcaCtacte"] == DBNull.Value))
					_marcaCtacte = Convert.ToInt32(oCmd["marcaCtacte"]);
				if (!(oCmd["marcaDocumento"] == DBNull.Value))
					_marcaDocumento = Convert.ToInt32(oCmd["marcaDocumento"]);
				if (!(oCmd["marcaItem"] == DBNull.Value))
					_marcaItem = Convert.ToInt32(oCmd["marcaItem"]);
				if (!(oCmd["marcaMoneda"] == DBNull.Value))
					_marcaMoneda = Convert.ToInt32(oCmd["marcaMoneda"]);
				if (!(oCmd["marcaNegocio"] == DBNull.Value))
					_marcaNegocio = Convert.ToInt32(oCmd["marcaNegocio"]);
				if (!(oCmd["tipoAnalisis"] == DBNull.Value))
					_tipoAnalisis = Convert.ToInt32(oCmd["tipoAnalisis"]);
				if (!(oCmd["Ifrs"] == DBNull.Value))
					_ifrs = Convert.ToString(oCmd["Ifrs"]);
				if (!(oCmd["clasForm1847"] == DBNull.Value))
					_clasForm1847 = Convert.ToString(oCmd["clasForm1847"]);
				if (!(oCmd["codForm22"] == DBNull.Value))
					_codForm22 = Convert.ToString(oCmd["codForm22"]);

				// These four columns use a direct unbox, which succeeds only when the column holds
				// an int; the marca and tipoAnalisis columns go through Convert.ToInt32, which
				// accepts other numeric types.
				if (!(oCmd["naturaleza"] == DBNull.Value))
					_naturaleza = (int)oCmd["naturaleza"];
				if (!(oCmd["clase"] == DBNull.Value))
					_clase = (int)oCmd["clase"];
				if (!(oCmd["subclase"] == DBNull.Value))
					_subclase = (int)oCmd["subclase"];
				if (!(oCmd["imputacion"] == DBNull.Value))
					_imputacion = (int)oCmd["imputacion"];
                // balanceClas and estadoResul are read only for tipo 1 (conPlanCuentas);
                // marcaFlujo, marcaAnalisis and tipoNaturaleza are not loaded by this method for
                // any tipo.
                if (tipo == 1)
                {
                    if (!(oCmd["balanceClas"] == DBNull.Value))
                        _balanceClas = Convert.ToString(oCmd["balanceClas"]);
                    if (!(oCmd["estadoResul"] == DBNull.Value))
                        _estadoResul = Convert.ToString(oCmd["estadoResul"]);
                }
				resul = true;
				_isondatabase = true;
			}
			else
			{
				_isondatabase = false;
				resul = false;
			}
			// The reader is closed before CerrarBD is called; every SqlDataReader-based reader in
			// this class ends with the same pair.
			oCmd.Close();
			_bd.CerrarBD();
			return resul;
		}

		/// <summary>
		/// Reads the conPlanCuentas row for _cuenta and _periodo but loads its fields only when
		/// imputacion is above zero. For example, a heading row with imputacion 0 is found, yet the
		/// method returns false with isondatabase false. A row with imputacion 3 fills every field,
		/// including marcaFlujo, marcaAnalisis, balanceClas and estadoResul.
		/// </summary>
		public bool Leer(int nivel = 4)
		{
			bool resul;
			string sql = " SELECT * FROM conPlanCuentas ";
			sql = sql + " WHERE cuenta  = '" + SqlTexto(_cuenta) + "'";
			sql = sql + " AND   periodo = " + _periodo;
			
			SqlDataReader oCmd = _bd.obtenerDatos(sql);
			_esimputacion = true;
            // Both flags start as not found, and only the imputacion branch below turns them true,
            // so a found row that is not level 4 returns false while esimputacion stays true.
            _isondatabase = false;
            resul = false;

            if (oCmd.Read())
            {
                // A NULL imputacion behaves like zero: the row is skipped and the result stays
                // false.
                if (!(oCmd["imputacion"] == DBNull.Value))
                    if (Convert.ToInt32(oCmd["imputacion"]) > 0)
                    {
                        if (!(oCmd["descripcion"] == DBNull.Value))
                            _descripcion = Convert.ToString(oCmd["descripcion"]);
                        if (!(oCmd["marcaCtacte"] == DBNull.Value))
                            _marcaCtacte = Convert.ToInt32(oCmd["marcaCtacte"]);
                        if (!(oCmd["marcaDocumento"] == DBNull.Value))
                            _marcaDocumento = Convert.ToInt32(oCmd["marcaDocumento"]);
                        if (!(oCmd["marcaItem"] == DBNull.Value))
                            _marcaItem = Convert.ToInt32(oCmd["marcaItem"]);
                        if (!(oCmd["marcaMoneda"] == DBNull.Value))
                            _marcaMoneda = Convert.ToInt32(oCmd["marcaMoneda"]);
                        if (!(oCmd["marcaNegocio"] == DBNull.Value))
                            _marcaNegocio = Convert.ToInt32(oCmd["marcaNegocio"]);
                        if (!(oCmd["tipoAnalisis"] == DBNull.Value))
                            _tipoAnalisis = Convert.ToInt32(oCmd["tipoAnalisis"]);
                        if (!(oCmd["Ifrs"] == DBNull.Value))
                            _ifrs = Convert.ToString(oCmd["Ifrs"]);
                        if (!(oCmd["clasForm1847"] == DBNull.Value))
                            _clasForm1847 = Convert.ToString(oCmd["clasForm1847"]);
                        if (!(oCmd["codForm22"] == DBNull.Value))
                            _codForm22 = Convert.ToString(oCmd["codForm22"]);
                        if (!(oCmd["naturaleza"] == DBNull.Value))
                            _naturaleza = (int)oCmd["naturaleza"];
                        if (!(oCmd["clase"] == DBNull.Value))
                            _clase = (int)oCmd["clase"];
                        if (!(oCmd["subclase"] == DBNull.Value))
                            _subclase = (int)oCmd["subclase"];
                        if (!(oCmd["imputacion"] == DBNull.Value))
                            _imputacion = (int)oCmd["imputacion"];
                        if (!(oCmd["marcaFlujo"] == DBNull.Value))
                            _marcaFlujo = Convert.ToInt32(oCmd["marcaFlujo"]);
                        if (!(oCmd["marcaAnalisis"] == DBNull.Value))
                            _marcaAnalisis = Convert.ToInt32(oCmd["marcaAnalisis"]);
                        if (!(oCmd["balanceClas"] == DBNull.Value))
                            _balanceClas = Convert.ToString(oCmd["balanceClas"]);
                        if (!(oCmd["estadoResul"] == DBNull.Value))
                            _estadoResul = Convert.ToString(oCmd["estadoResul"]);
                        resul = true;
                        _isondatabase = true;
                    }
			}
			else
			{
				// Only a missing row clears esimputacion here.
				_esimputacion = false;
				_isondatabase = false;
				resul = false;
			}
			oCmd.Close();
			_bd.CerrarBD();
			return resul;
		}

        /// <summary>
        /// Performs the same lookup as Leer but without the imputacion test, so a row at any
        /// hierarchy level loads. It is also the only reader that loads the full row and also
        /// tipoNaturaleza.
        /// </summary>
        public bool LeerCuentaBase()
        {
            bool resul;
            string sql = " SELECT * FROM conPlanCuentas ";
            sql = sql + " WHERE cuenta  = '" + SqlTexto(_cuenta) + "'";
            sql = sql + " AND   periodo = " + _periodo;

            SqlDataReader oCmd = _bd.obtenerDatos(sql);
            _esimputacion = true;
            _isondatabase = false;
            resul = false;

            if (oCmd.Read())
            {
                if (!(oCmd["descripcion"] == DBNull.Value))
                    _descripcion = Convert.ToString(oCmd["descripcion"]);
                if (!(oCmd["marcaCtacte"] == DBNull.Value))
                    _marcaCtacte = Convert.ToInt32(oCmd["marcaCtacte"]);
                if (!(oCmd["marcaDocumento"] == DBNull.Value))
                    _marcaDocumento = Convert.ToInt32(oCmd["marcaDocumento"]);
                if (!(oCmd["marcaItem"] == DBNull.Value))
                    _marcaItem = Convert.ToInt32(oCmd["marcaItem"]);
                if (!(oCmd["marcaMoneda"] == DBNull.Value))
                    _marcaMoneda = Convert.ToInt32(oCmd["marcaMoneda"]);
                if (!(oCmd["marcaNegocio"] == DBNull.Value))
                    _marcaNegocio = Convert.ToInt32(oCmd["marcaNegocio"]);
                if (!(oCmd["tipoAnalisis"] == DBNull.Value))
                    _tipoAnalisis = Convert.ToInt32(oCmd["tipoAnalisis"]);
                if (!(oCmd["Ifrs"] == DBNull.Value))
                    _ifrs = Convert.ToString(oCmd["Ifrs"]);
                if (!(oCmd["clasForm1847"] == DBNull.Value))
                    _clasForm1847 = Convert.ToString(oCmd["clasForm1847"]);
                if (!(oCmd["codForm22"] == DBNull.Value))
                    _codForm22 = Convert.ToString(oCmd["codForm22"]);
                if (!(oCmd["naturaleza"] == DBNull.Value))
                    _naturaleza = (int)oCmd["naturaleza"];
                if (!(oCmd["clase"] == DBNull.Value))
                    _clase = (int)oCmd["clase"];
                if (!(oCmd["subclase"] == DBNull.Value))
                    _subclase = (int)oCmd["subclase"];
                if (!(oCmd["imputacion"] == DBNull.Value))
                    _imputacion = (int)oCmd["imputacion"];
                if (!(oCmd["marcaFlujo"] == DBNull.Value))
                    _marcaFlujo = Convert.ToInt32(oCmd["marcaFlujo"]);
                if (!(oCmd["marcaAnalisis"] == DBNull.Value))
                    _marcaAnalisis = Convert.ToInt32(oCmd["marcaAnalisis"]);
                if (!(oCmd["balanceClas"] == DBNull.Value))
                    _balanceClas = Convert.ToString(oCmd["balanceClas"]);
                if (!(oCmd["estadoResul"] == DBNull.Value))
                    _estadoResul = Convert.ToString(oCmd["estadoResul"]);
                if (!(oCmd["tipoNaturaleza"] == DBNull.Value))
                    _tipoNaturaleza = Convert.ToInt32(oCmd["tipoNaturaleza"]);
                resul = true;
                _isondatabase = true;
            }
            else
            {
                _esimputacion = false;
                _isondatabase = false;
                resul = false;
            }
            oCmd.Close();
            _bd.CerrarBD();
            return resul;
        }

        /// <summary>
        /// Finds the clase 0 row of _periodo whose account code starts with inicioCuenta and loads
        /// only its tipoNaturaleza. With inicioCuenta "2", an account "2" with clase 0 matches, but
        /// "21" with clase 1 does not. SUBSTRING takes a single character, so an inicioCuenta of
        /// two or more characters never matches. With no ORDER BY, the server decides which row
        /// comes first when several match.
        /// </summary>
        public bool LeerTipoNaturalezaCuentaBase(string inicioCuenta)
        {
            bool resul;
            string sql = " SELECT tipoNaturaleza FROM conPlanCuentas ";
            sql = sql + " WHERE SUBSTRING(cuenta, 1, 1) = '" + SqlTexto(inicioCuenta) + "'";
            sql = sql + " AND   periodo = " + _periodo;
            sql = sql + " AND   clase = 0 ";

            SqlDataReader oCmd = _bd.obtenerDatos(sql);
            _esimputacion = true;
            _isondatabase = false;
            resul = false;

            // Only tipoNaturaleza is selected, so no other data field changes.
            if (oCmd.Read())
            {
                if (!(oCmd["tipoNaturaleza"] == DBNull.Value))
                    _tipoNaturaleza = Convert.ToInt32(oCmd["tipoNaturaleza"]);
                resul = true;
                _isondatabase = true;
            }
            else
            {
                _esimputacion = false;
                _isondatabase = false;
                resul = false;
            }
            oCmd.Close();
            _bd.CerrarBD();
            return resul;
        }

		/// <summary>
		/// Existence check only: it returns true when conPlanIFRS has a subclase-level row
		/// (subclase &gt; 0, imputacion 0) for _cuenta and _periodo. Apart from isondatabase, no
		/// field changes.
		/// </summary>
		public bool Leer_SubClaseIFRS()
		{
			bool resul;
			string sql = " SELECT * FROM conPlanIFRS WHERE ";
			sql = sql + " imputacion=0 and subclase > 0  AND cuenta = '" + SqlTexto(_cuenta) + "'";
			sql = sql + " AND periodo = " + _periodo;
			
			SqlDataReader oCmd = _bd.obtenerDatos(sql);
			if (oCmd.Read())
			{
				resul = true;
				_isondatabase = true;
			}
			else
			{
				_isondatabase = false;
				resul = false;
			}
			oCmd.Close();
			_bd.CerrarBD();
			return resul;
		}

        /// <summary>
        /// Existence check on ConPlanEstadoResultados that loads no columns; its effect is to set
        /// isondatabase before Grabar_Resultado chooses between UPDATE and INSERT.
        /// </summary>
        public bool Leer_Resultado()
        {
            bool resul;
            string sql = " SELECT * FROM ConPlanEstadoResultados WHERE ";
            sql = sql + "     cuenta = '" + SqlTexto(_cuenta) + "'";
            sql = sql + " AND periodo = " + _periodo;

            SqlDataReader oCmd = _bd.obtenerDatos(sql);
            if (oCmd.Read())
            {
                resul = true;
                _isondatabase = true;
            }
            else
            {
                _isondatabase = false;
                resul = false;
            }
            oCmd.Close();
            _bd.CerrarBD();
            return resul;
        }

		/// <summary>
		/// Same check against conPlanIFRS, matching a row at any level; calling it before
		/// Grabar_IFRS lets the save update an existing row instead of inserting one.
		/// </summary>
		public bool Leer_IFRS()
		{
			bool resul;
			string sql = " SELECT * FROM conPlanIFRS WHERE ";
			sql = sql + "     cuenta = '" + SqlTexto(_cuenta) + "'";
			sql = sql + " AND periodo = " + _periodo;
			
			SqlDataReader oCmd = _bd.obtenerDatos(sql);
			if (oCmd.Read())
			{
				resul = true;
				_isondatabase = true;
			}
			else
			{
				_isondatabase = false;
				resul = false;
			}
			oCmd.Close();
			_bd.CerrarBD();
			return resul;
		}
        /// <summary>
        /// Same check against ConPlanBalanceClasificado, setting the flag that Grabar_Clasificado
        /// reads.
        /// </summary>
        public bool Leer_Clasificado()
        {
            bool resul;
            string sql = " SELECT * FROM ConPlanBalanceClasificado WHERE ";
            sql = sql + "     cuenta = '" + SqlTexto(_cuenta) + "'";
            sql = sql + " AND periodo = " + _periodo;

            SqlDataReader oCmd = _bd.obtenerDatos(sql);
            if (oCmd.Read())
            {
                resul = true;
                _isondatabase = true;
            }
            else
            {
                _isondatabase = false;
                resul = false;
            }
            oCmd.Close();
            _bd.CerrarBD();
            return resul;
        }
        /// <summary>
        /// Saves the fields to conPlanIFRS, with UPDATE when isondatabase is true and INSERT
        /// otherwise, then sets isondatabase to what EjecutarSQL reports. A caught exception has
        /// its message passed to MdlVariables.Alerta_Msgbox, and the method returns false without
        /// touching isondatabase.
        /// </summary>
        public bool Grabar_IFRS()
		{
			string sql = "";
            bool resul;
			try
			{
				// The UPDATE rewrites periodo and cuenta with the same values its WHERE uses, so
				// the row key stays the same.
				if (_isondatabase)
				{
					sql = " UPDATE conPlanIFRS ";
					sql = sql + "   SET [periodo] = " + _periodo;
					sql = sql + "  ,[cuenta] = '" + SqlTexto(_cuenta) + "'";
					sql = sql + "  ,[descripcion] ='" + SqlTexto(_descripcion) + "'";
					sql = sql + "  ,[marcaCtacte] = " + _marcaCtacte;
					sql = sql + "  ,[marcaDocumento] = " + _marcaDocumento;
					sql = sql + "  ,[marcaItem] = " + _marcaItem;
					sql = sql + "  ,[marcaMoneda] =" + _marcaMoneda;
					sql = sql + "  ,[marcaNegocio] = " + _marcaNegocio;
					sql = sql + "  ,[tipoAnalisis] = " + _tipoAnalisis;
					sql = sql + "  ,[Ifrs] = '" + SqlTexto(_ifrs) + "'";
					sql = sql + "  ,[ClasForm1847] = '" + SqlTexto(_clasForm1847) + "'";
					sql = sql + "  ,[CodForm22] = '" + SqlTexto(CodForm22) + "'";
					// The nullable levels are concatenated bare, so Naturaleza, Clase, Subclase
					// and Imputacion need values before saving; a null would leave nothing after
					// the equals sign.
					sql = sql + "  ,[Naturaleza] = " + _naturaleza;
					sql = sql + "  ,[Clase] = " + _clase;
					sql = sql + "  ,[Subclase] = " + _subclase;
					sql = sql + "  ,[Imputacion] = " + _imputacion;
					sql = sql + "  ,[loging] = 'admin'";
					sql = sql + "  ,[logmod] = 'admin'";
					sql = sql + "  ,[fecmod] =getdate()";
					sql = sql + "    WHERE cuenta = '" + SqlTexto(_cuenta) + "'";
					sql = sql + "    AND periodo= " + _periodo;
				}
				else
				{
					// The INSERT takes loging and logmod from the fields and stamps fecing and
					// fecmod on the server. Because the column list and the VALUES list are built
					// separately, they must stay in the same order.
					sql = sql + " INSERT INTO [conPlanIFRS]";
					sql = sql + " ([periodo]";
					sql = sql + " ,[cuenta]";
					sql = sql + " ,[descripcion]";
					sql = sql + " ,[marcaCtacte]";
					sql = sql + " ,[marcaDocumento]";
					sql = sql + " ,[marcaItem]";
					sql = sql + " ,[marcaMoneda]";
					sql = sql + " ,[marcaNegocio]";
					sql = sql + " ,[tipoAnalisis]";
					sql = sql + " ,[Ifrs]";
					sql = sql + " ,[ClasForm1847]";
					sql = sql + " ,[CodForm22]";
					sql = sql + " ,[Naturaleza]";
					sql = sql + " ,[Clase]";
					sql = sql + " ,[Subclase]";
					sql = sql + " ,[Imputacion]";
					sql = sql + " ,[loging]";
					sql = sql + " ,[fecing]";
					sql = sql + " ,[logmod]";
					sql = sql + " ,[fecmod])";
					sql = sql + " VALUES(";
					sql = sql + _periodo;
					sql = sql + ", '" + SqlTexto(_cuenta) + "'";
					sql = sql + ",'" + SqlTexto(_descripcion) + "'";
					sql = sql + " ," + _marcaCtacte;
					sql = sql + " ," + _marcaDocumento;
					sql = sql + " ," + _marcaItem;
					sql = sql + " ," + _marcaMoneda;
					sql = sql + " ," + _marcaNegocio;
					sql = sql + " ," + _tipoAnalisis;
					sql = sql + " ,'" + SqlTexto(_ifrs) + "'";
					sql = sql + " ,'" + SqlTexto(_clasForm1847) + "'";
					sql = sql + " ,'" + SqlTexto(_codForm22) + "'";
					sql = sql + " ," + _naturaleza;
					sql = sql + " ," + _clase;
					sql = sql + " ," + _subclase;
					sql = sql + " ," + _imputacion;
					sql = sql + " ,'" + SqlTexto(_loging) + "'";
					sql = sql + " ,getdate()";
					sql = sql + " ,'" + SqlTexto(_logmod) + "'";
					sql = sql + " ,getdate()";
					sql = sql + ")";
				}
				// isondatabase follows the outcome, so after a failed UPDATE the next call tries
				// an INSERT.
				if (_bd.EjecutarSQL(sql))
				{
					_isondatabase = true;
					resul = true;
				}
				else
				{
					_isondatabase = false;
					resul = false;
				}
			}
			catch (Exception e)
			{
				MdlVariables.Alerta_Msgbox(e.Message, "Alerta");
				resul = false;
			}
			return resul;
		}

        /// <summary>
        /// Writes the income statement row. The return value and isondatabase follow what
        /// EjecutarSQL reports.
        /// </summary>
        public bool Grabar_Resultado()
        {
            // Unlike Grabar_IFRS and Grabar, nothing here catches exceptions, so any exception
            // reaches the caller.
            string sql = "";
            bool resul;
            // The column set matches Grabar_IFRS column for column; only the table name differs.
            if (_isondatabase)
            {
                sql = " UPDATE ConPlanEstadoResultados ";
                sql = sql + "   SET [periodo] = " + _periodo;
                sql = sql + "  ,[cuenta] = '" + SqlTexto(_cuenta) + "'";
                sql = sql + "  ,[descripcion] ='" + SqlTexto(_descripcion) + "'";
                sql = sql + "  ,[marcaCtacte] = " + _marcaCtacte;
                sql = sql + "  ,[marcaDocumento] = " + _marcaDocumento;
                sql = sql + "  ,[marcaItem] = " + _marcaItem;
                sql = sql + "  ,[marcaMoneda] =" + _marcaMoneda;
                sql = sql + "  ,[marcaNegocio] = " + _marcaNegocio;
                sql = sql + "  ,[tipoAnalisis] = " + _tipoAnalisis;
                sql = sql + "  ,[Ifrs] = '" + SqlTexto(_ifrs) + "'";
                sql = sql + "  ,[ClasForm1847] = '" + SqlTexto(_clasForm1847) + "'";
                sql = sql + "  ,[CodForm22] = '" + SqlTexto(CodForm22) + "'";
                sql = sql + "  ,[Naturaleza] = " + _naturaleza;
                sql = sql + "  ,[Clase] = " + _clase;
                sql = sql + "  ,[Subclase] = " + _subclase;
                sql = sql + "  ,[Imputacion] = " + _imputacion;
                sql = sql + "  ,[loging] = 'admin'";
                sql = sql + "  ,[logmod] = 'admin'";
                sql = sql + "  ,[fecmod] =getdate()";
                sql = sql + "    WHERE cuenta = '" + SqlTexto(_cuenta) + "'";
                sql = sql + "    AND periodo= " + _periodo;
            }
            else
            {
                sql = sql + " INSERT INTO [ConPlanEstadoResultados]";
                sql = sql + " ([periodo]";
                sql = sql + " ,[cuenta]";
                sql = sql + " ,[descripcion]";
                sql = sql + " ,[marcaCtacte]";
                sql = sql + " ,[marcaDocumento]";
                sql = sql + " ,[marcaItem]";
                sql = sql + " ,[marcaMoneda]";
                sql = sql + " ,[marcaNegocio]";
                sql = sql + " ,[tipoAnalisis]";
                sql = sql + " ,[Ifrs]";
                sql = sql + " ,[ClasForm1847]";
                sql = sql + " ,[CodForm22]";
                sql = sql + " ,[Naturaleza]";
                sql = sql + " ,[Clase]";
                sql = sql + " ,[Subclase]";
                sql = sql + " ,[Imputacion]";
                sql = sql + " ,[loging]";
                sql = sql + " ,[fecing]";
                sql = sql + " ,[logmod]";
                sql = sql + " ,[fecmod])";
                sql = sql + " VALUES(";
                sql = sql + _periodo;
                sql = sql + ", '" + SqlTexto(_cuenta) + "'";
                sql = sql + ",'" + SqlTexto(_descripcion) + "'";
                sql = sql + " ," + _marcaCtacte;
                sql = sql + " ," + _marcaDocumento;
                sql = sql + " ," + _marcaItem;
                sql = sql + " ," + _marcaMoneda;
                sql = sql + " ," + _marcaNegocio;
                sql = sql + " ," + _tipoAnalisis;
                sql = sql + " ,'" + SqlTexto(_ifrs) + "'";
                sql = sql + " ,'" + SqlTexto(_clasForm1847) + "'";
                sql = sql + " ,'" + SqlTexto(_codForm22) + "'";
                sql = sql + " ," + _naturaleza;
                sql = sql + " ," + _clase;
                sql = sql + " ," + _subclase;
                sql = sql + " ," + _imputacion;
                sql = sql + " ,'" + SqlTexto(_loging) + "'";
                sql = sql + " ,getdate()";
                sql = sql + " ,'" + SqlTexto(_logmod) + "'";
                sql = sql + " ,getdate()";
                sql = sql + ")";
            }
            // The flag follows the result even on UPDATE, so after a false result the next call
            // builds an INSERT.
            resul = _bd.EjecutarSQL(sql);
            _isondatabase = resul;
            return resul;
        }

        /// <summary>
        /// Writes the classified balance sheet row. As in Grabar_Resultado, the return value and
        /// isondatabase follow what EjecutarSQL reports.
        /// </summary>
        public bool Grabar_Clasificado()
        {
            string sql = "";
            bool resul;
            if (_isondatabase)
            {
                sql = " UPDATE ConPlanBalanceClasificado ";
                sql = sql + "   SET [periodo] = " + _periodo;
                sql = sql + "  ,[cuenta] = '" + SqlTexto(_cuenta) + "'";
                sql = sql + "  ,[descripcion] ='" + SqlTexto(_descripcion) + "'";
                sql = sql + "  ,[marcaCtacte] = " + _marcaCtacte;
                sql = sql + "  ,[marcaDocumento] = " + _marcaDocumento;
                sql = sql + "  ,[marcaItem] = " + _marcaItem;
                sql = sql + "  ,[marcaMoneda] =" + _marcaMoneda;
                sql = sql + "  ,[marcaNegocio] = " + _marcaNegocio;
                sql = sql + "  ,[tipoAnalisis] = " + _tipoAnalisis;
                sql = sql + "  ,[Ifrs] = '" + SqlTexto(_ifrs) + "'";
                sql = sql + "  ,[ClasForm1847] = '" + SqlTexto(_clasForm1847) + "'";
                sql = sql + "  ,[CodForm22] = '" + SqlTexto(CodForm22) + "'";
                sql = sql + "  ,[Naturaleza] = " + _naturaleza;
                sql = sql + "  ,[Clase] = " + _clase;
                sql = sql + "  ,[Subclase] = " + _subclase;
                sql = sql + "  ,[Imputacion] = " + _imputacion;
                sql = sql + "  ,[loging] = 'admin'";
                sql = sql + "  ,[logmod] = 'admin'";
                sql = sql + "  ,[fecmod] =getdate()";
                sql = sql + "    WHERE cuenta = '" + SqlTexto(_cuenta) + "'";
                sql = sql + "    AND periodo= " + _periodo;
            }
            else
            {
                sql = sql + " INSERT INTO [ConPlanBalanceClasificado]";
                sql = sql + " ([periodo]";
                sql = sql + " ,[cuenta]";
                sql = sql + " ,[descripcion]";
                sql = sql + " ,[marcaCtacte]";
                sql = sql + " ,[marcaDocumento]";
                sql = sql + " ,[marcaItem]";
                sql = sql + " ,[marcaMoneda]";
                sql = sql + " ,[marcaNegocio]";
                sql = sql + " ,[tipoAnalisis]";
                sql = sql + " ,[Ifrs]";
                sql = sql + " ,[ClasForm1847]";
                sql = sql + " ,[CodForm22]";
                sql = sql + " ,[Naturaleza]";
                sql = sql + " ,[Clase]";
                sql = sql + " ,[Subclase]";
                sql = sql + " ,[Imputacion]";
                sql = sql + " ,[loging]";
                sql = sql + " ,[fecing]";
                sql = sql + " ,[logmod]";
                sql = sql + " ,[fecmod])";
                sql = sql + " VALUES(";
                sql = sql + _periodo;
                sql = sql + ", '" + SqlTexto(_cuenta) + "'";
                sql = sql + ",'" + SqlTexto(_descripcion) + "'";
                sql = sql + " ," + _marcaCtacte;
                sql = sql + " ," + _marcaDocumento;
                sql = sql + " ," + _marcaItem;
                sql = sql + " ," + _marcaMoneda;
                sql = sql + " ," + _marcaNegocio;
                sql = sql + " ," + _tipoAnalisis;
                sql = sql + " ,'" + SqlTexto(_ifrs) + "'";
                sql = sql + " ,'" + SqlTexto(_clasForm1847) + "'";
                sql = sql + " ,'" + SqlTexto(_codForm22) + "'";
                sql = sql + " ," + _naturaleza;
                sql = sql + " ," + _clase;
                sql = sql + " ," + _subclase;
                sql = sql + " ," + _imputacion;
                sql = sql + " ,'" + SqlTexto(_loging) + "'";
                sql = sql + " ,getdate()";
                sql = sql + " ,'" + SqlTexto(_logmod) + "'";
                sql = sql + " ,getdate()";
                sql = sql + ")";
            }
            // As in Grabar_Resultado, a false result turns the next call into an INSERT, and
            // exceptions are not caught here.
            resul = _bd.EjecutarSQL(sql);
            _isondatabase = resul;
            return resul;
        }
        /// <summary>
        /// Saves to conPlanCuentas with the same UPDATE or INSERT choice as the table savers,
        /// adding marcaFlujo, marcaAnalisis, balanceClas and estadoResul. tipoNaturaleza changes
        /// only through actualizaTipoNaturalezaCuentas. A caught exception goes to
        /// MdlVariables.Alerta_Msgbox, and the method returns false with isondatabase unchanged.
        /// </summary>
        public bool Grabar()
		{
            bool resul;
			string sql;
			try
			{
				if (_isondatabase)
				{
					sql = " UPDATE conPlanCuentas ";
					sql = sql + "   SET [periodo] = " + _periodo;
					sql = sql + "  ,[cuenta] = '" + SqlTexto(_cuenta) + "'";
					sql = sql + "  ,[descripcion] ='" + SqlTexto(_descripcion) + "'";
					sql = sql + "  ,[marcaCtacte] = " + _marcaCtacte;
					sql = sql + "  ,[marcaDocumento] = " + _marcaDocumento;
					sql = sql + "  ,[marcaItem] = " + _marcaItem;
					sql = sql + "  ,[marcaMoneda] =" + _marcaMoneda;
					sql = sql + "  ,[marcaNegocio] = " + _marcaNegocio;
                    sql = sql + "  ,[marcaFlujo] = " + _marcaFlujo;
                    sql = sql + "  ,[marcaAnalisis] = " + _marcaAnalisis;
					sql = sql + "  ,[tipoAnalisis] = " + _tipoAnalisis;
					sql = sql + "  ,[Ifrs] = '" + SqlTexto(_ifrs) + "'";
					sql = sql + "  ,[ClasForm1847] = '" + SqlTexto(_clasForm1847) + "'";
					sql = sql + "  ,[CodForm22] = '" + SqlTexto(CodForm22) + "'";
					sql = sql + "  ,[Naturaleza] = " + _naturaleza;
					sql = sql + "  ,[Clase] = " + _clase;
					sql = sql + "  ,[Subclase] = " + _subclase;
					sql = sql + "  ,[Imputacion] = " + _imputacion;
					sql = sql + "  ,[loging] = 'admin'";
					sql = sql + "  ,[logmod] = 'admin'";
					sql = sql + "  ,[fecmod] =getdate()";
                    // These two are quoted text, so a null field is saved as ''.
                    sql = sql + "  ,[balanceClas] = '" + SqlTexto(_balanceClas) + "'";
                    sql = sql + "  ,[estadoResul] = '" + SqlTexto(_estadoResul) + "'";
					sql = sql + "    WHERE cuenta = '" + SqlTexto(_cuenta) + "'";
					sql = sql + "    AND periodo= " + _periodo;
				}
				else
				{
					// The column list and the VALUES list are built in parallel: marcaFlujo and
					// marcaAnalisis sit between marcaNegocio and tipoAnalisis in both, and
					// balanceClas and estadoResul close both.
					sql = " INSERT INTO [conPlanCuentas]";
					sql = sql + " ([periodo]";
					sql = sql + " ,[cuenta]";
					sql = sql + " ,[descripcion]";
					sql = sql + " ,[marcaCtacte]";
					sql = sql + " ,[marcaDocumento]";
					sql = sql + " ,[marcaItem]";
					sql = sql + " ,[marcaMoneda]";
					sql = sql + " ,[marcaNegocio]";
                    sql = sql + " ,[marcaFlujo]";
                    sql = sql + " ,[marcaAnalisis]";
					sql = sql + " ,[tipoAnalisis]";
					sql = sql + " ,[Ifrs]";
					sql = sql + " ,[ClasForm1847]";
					sql = sql + " ,[CodForm22]";
					sql = sql + " ,[Naturaleza]";
					sql = sql + " ,[Clase]";
					sql = sql + " ,[Subclase]";
					sql = sql + " ,[Imputacion]";
					sql = sql + " ,[loging]";
					sql = sql + " ,[fecing]";
					sql = sql + " ,[logmod]";
                    sql = sql + " ,[fecmod]";
                    sql = sql + " ,[balanceClas]";
					sql = sql + " ,[estadoResul])";
					sql = sql + " VALUES(";
					sql = sql + _periodo;
					sql = sql + ", '" + SqlTexto(_cuenta) + "'";
					sql = sql + ",'" + SqlTexto(_descripcion) + "'";
					sql = sql + " ," + _marcaCtacte;
					sql = sql + " ," + _marcaDocumento;
					sql = sql + " ," + _marcaItem;
					sql = sql + " ," + _marcaMoneda;
					sql = sql + " ," + _marcaNegocio;
                    sql = sql + " ," + _marcaFlujo;
                    sql = sql + " ," + _marcaAnalisis;
					sql = sql + " ," + _tipoAnalisis;
					sql = sql + " ,'" + SqlTexto(_ifrs) + "'";
					sql = sql + " ,'" + SqlTexto(_clasForm1847) + "'";
					sql = sql + " ,'" + SqlTexto(_codForm22) + "'";
					sql = sql + " ," + _naturaleza;
					sql = sql + " ," + _clase;
					sql = sql + " ," + _subclase;
					sql = sql + " ," + _imputacion;
					sql = sql + " ,'" + SqlTexto(_loging) + "'";
					sql = sql + " ,getdate()";
					sql = sql + " ,'" + SqlTexto(_logmod) + "'";
                    sql = sql + " ,getdate()";
                    sql = sql + " ,'" + SqlTexto(_balanceClas) + "'";
                    sql = sql + " ,'" + SqlTexto(_estadoResul) + "'";
					sql = sql + ")";
				}
				// A false from EjecutarSQL resets isondatabase, so the next Grabar call inserts.
				if (_bd.EjecutarSQL(sql))
				{
					_isondatabase = true;
					resul = true;
				}
				else
				{
					_isondatabase = false;
					resul = false;
				}
			}
			catch (Exception e)
			{
				MdlVariables.Alerta_Msgbox(e.Message, "Alerta");
				resul = false;
			}
			return resul;
		}

        /// <summary>
        /// Writes _tipoNaturaleza to every conPlanCuentas row of _periodo whose code starts with
        /// inicioCuenta, at all levels at once. With inicioCuenta "3" and _tipoNaturaleza 2, the
        /// accounts "3", "31" and "3101" of that period all get 2. Whatever EjecutarSQL reports,
        /// the method returns true and sets isondatabase true.
        /// </summary>
        public bool actualizaTipoNaturalezaCuentas(string inicioCuenta)
        {
            string sql;
            sql = " UPDATE conPlanCuentas ";
            sql = sql + "   SET [tipoNaturaleza] = " + _tipoNaturaleza;
            sql = sql + "  ,[fecmod] =getdate()";
            sql = sql + "    WHERE SUBSTRING(cuenta, 1, 1) = '" + SqlTexto(inicioCuenta) + "'";
            sql = sql + "    AND periodo= " + _periodo;

            _bd.EjecutarSQL(sql);
            _isondatabase = true;
            return true;
        }

        /// <summary>
        /// When isondatabase is true, updates only marcaNegocio and the audit columns of the
        /// _cuenta/_periodo row, leaving the other columns as they are. Afterwards it returns true
        /// and sets isondatabase true whatever EjecutarSQL reports.
        /// </summary>
        public bool actualizaMarcaNegocio()
        {
            string sql = null;
            if (_isondatabase)
            {
                sql = " UPDATE conPlanCuentas ";
                sql = sql + "   SET [periodo] = " + _periodo;
                sql = sql + "  ,[marcaNegocio] = " + _marcaNegocio;
                sql = sql + "  ,[loging] = 'admin'";
                sql = sql + "  ,[logmod] = 'admin'";
                sql = sql + "  ,[fecmod] =getdate()";
                sql = sql + "    WHERE cuenta = '" + SqlTexto(_cuenta) + "'";
                sql = sql + "    AND periodo= " + _periodo;
            }
            _bd.EjecutarSQL(sql);
            _isondatabase = true;
            return true;
        }

		/// <summary>
		/// Deletes the single _cuenta/_periodo row, from conPlanCuentas when tipo is 1 and from
		/// conPlanIFRS for any other tipo. The key comes from the fields, and the result is what
		/// EjecutarSQL reports.
		/// </summary>
		public bool Borrar(int periodo, int tipo)
		{
			bool resultado = false;
			string sql;
			if (tipo == 1)
			{
				sql = " DELETE conPlanCuentas ";
				sql = sql + " WHERE  cuenta = '" + SqlTexto(_cuenta) + "'";
				sql = sql + " AND  periodo = " + _periodo;
			}
			else
			{
				sql = " DELETE conPlanIFRS ";
				sql = sql + " WHERE  cuenta = '" + SqlTexto(_cuenta) + "'";
				sql = sql + " AND  periodo = " + _periodo;
			}
			resultado = _bd.EjecutarSQL(sql);

			return resultado;
		}

		/// <summary>
		/// The WHERE names only cuenta, so this deletes every conPlanIFRS row with code _cuenta, in
		/// all periods, and returns true whatever EjecutarSQL reports.
		/// </summary>
		public bool Borrar_IFRS()
		{
			bool resultado = false;
			string sql = " DELETE conPlanIFRS ";
			sql = sql + " WHERE  cuenta = '" + SqlTexto(_cuenta) + "'";
			_bd.EjecutarSQL(sql);
			resultado = true;
			return resultado;
		}

		/// <summary>
		/// Deletes a whole branch: every row of the chosen table whose naturaleza equals
		/// _naturaleza in the given period, headings and level-4 rows alike. tipo 1 targets
		/// conPlanCuentas and anything else targets conPlanIFRS. Unlike Borrar, the period comes
		/// from the argument, not from _periodo.
		/// </summary>
		public bool Eliminar_Naturaleza(int periodo, int tipo)
		{
			bool resultado = false;
			string sql;
			sql = (tipo == 1 ? " DELETE conPlanCuentas " : "DELETE conPlanIFRS ");
			sql = sql + " WHERE  Naturaleza = " + _naturaleza;
			sql = sql + " AND periodo = " + periodo;
			resultado = _bd.EjecutarSQL(sql);
			return resultado;
		}
		/// <summary>
		/// Deletes a narrower branch. With _naturaleza 1 and _clase 2 it removes the clase heading
		/// and every subclase and level-4 row beneath it, but not the naturaleza-1 heading, whose
		/// clase is 0.
		/// </summary>
		public bool Eliminar_Clase(int periodo, int tipo)
		{
			bool resultado = false;
			string sql;
			sql = (tipo == 1 ? " DELETE conPlanCuentas " : "DELETE conPlanIFRS ");
			sql = sql + " WHERE Naturaleza = " + _naturaleza;
			sql = sql + " AND Clase = " + _clase;
			sql = sql + " AND periodo = " + periodo;
			resultado = _bd.EjecutarSQL(sql);
			return resultado;
		}
		/// <summary>
		/// Deletes the narrowest branch: matching naturaleza, clase and subclase removes the
		/// subclase heading together with its level-4 rows.
		/// </summary>
		public bool Eliminar_Subclase(int periodo, int tipo)
		{
			bool resultado = false;
			string sql;
			sql = (tipo == 1 ? " DELETE conPlanCuentas " : "DELETE conPlanIFRS ");
			sql = sql + " WHERE Naturaleza = " + _naturaleza;
			sql = sql + " AND Clase = " + _clase;
			sql = sql + " AND SubClase = " + _subclase;
			sql = sql + " AND periodo = " + periodo;
			resultado = _bd.EjecutarSQL(sql);
			return resultado;
		}

		/// <summary>
		/// Reports whether the account is referenced. tipo 1 counts conComprobantes rows with this
		/// cuenta, and any other tipo counts conPlanCuentas rows whose IFRS column equals _cuenta;
		/// both are limited to _periodo. COUNT without GROUP BY always returns one row, so the
		/// result is true exactly when the count is above zero.
		/// </summary>
		public bool Uso(int tipo)
		{
			bool resultado = false;
			string sql;
			if (tipo == 1)
			{
				sql = " SELECT COUNT(numero) as Total FROM conComprobantes WHERE cuenta = '" + SqlTexto(_cuenta) + "'";
				// With _periodo 2023 this produces PERIODO =02023, which SQL Server reads as the
				// number 2023.
				sql = sql + " AND PERIODO =0" + _periodo;
			}
			else
			{
				sql = " SELECT COUNT(numero) as Total FROM conPlanCuentas WHERE IFRS = '" + SqlTexto(_cuenta) + "'";
				sql = sql + " AND PERIODO =0" + _periodo;
			}
			SqlDataReader oCmd = _bd.obtenerDatos(sql);
			if (oCmd.HasRows)
			{
				oCmd.Read();
				// isondatabase becomes true only for a positive count; a count of zero leaves it
				// as it was.
				if (Convert.ToInt32(oCmd["Total"]) > 0)
				{
					resultado = true;
					_isondatabase = true;
				}
			}
			else
			{
				_isondatabase = false;
				resultado = false;
			}
			oCmd.Close();
			_bd.CerrarBD();
			return resultado;
		}

		/// <summary>
		/// Returns true when the chosen table, conPlanCuentas for tipo 1 and conPlanifrs otherwise,
		/// has at least one row. A periodo argument of 0 checks the whole table; any other value
		/// only switches the filter on, and the filter value is _periodo rather than the argument.
		/// isondatabase is cleared when nothing is found and left alone otherwise.
		/// </summary>
		public bool Existen(int periodo, int tipo)
		{
			bool resultado = false;
			string sql;
			if (periodo == 0)
				sql = " SELECT top 1 cuenta FROM conPlanCuentas";
			if (tipo == 1)
			{
				if (periodo == 0)
					sql = " SELECT top 1 cuenta FROM conPlanCuentas";
				else
				{
					sql = " SELECT top 1 cuenta FROM conPlanCuentas WHERE periodo = " + _periodo;
				}
			}
			else if (periodo == 0)
				sql = " SELECT top 1 cuenta FROM conPlanifrs";
			else
			{
				sql = " SELECT top 1 cuenta FROM conPlanifrs WHERE periodo = " + _periodo;
			}
			SqlDataReader oCmd = _bd.obtenerDatos(sql);
			if (oCmd.HasRows)
				resultado = true;
			else
			{
				_isondatabase = false;
				resultado = false;
			}
			oCmd.Close();
			_bd.CerrarBD();
			return resultado;
		}

		/// <summary>
		/// Returns Tables[0] of what ObtenerDataset gives back for all level-4 (imputacion &gt; 0)
		/// rows of _periodo; unlike the readers, it changes no field or flag.
		/// </summary>
		public System.Data.DataTable LeerTodasCuentas(int nivel = 4)
		{
			string sql = " SELECT * FROM conPlanCuentas ";
			sql = sql + " WHERE  imputacion > 0 AND periodo = " + _periodo;
			_bd.SetSentencia(sql);
			return _bd.ObtenerDataset().Tables[0];
		}
		/// <summary>
		/// Returns true when conComprobantes has at least one row for the year año whose sistema is
		/// at most one character long. LEN ignores trailing spaces and returns NULL for a NULL
		/// sistema, so '' and 'A ' match while NULL and 'AB' do not. isondatabase is cleared on a
		/// miss.
		/// </summary>
		public bool conapertura(int año)
		{
			bool resul;
			string sql = "  SELECT TOP(1) periodo    FROM conComprobantes WHERE LEN(sistema) <=1 AND periodo = " + año;
			SqlDataReader oCmd = _bd.obtenerDatos(sql);
			if (oCmd.HasRows)
			{
				oCmd.Read();
				resul = true;
			}
			else
			{
				_isondatabase = false;
				resul = false;
			}
			oCmd.Close();
			_bd.CerrarBD();
			return resul;
		}


        /// <summary>
        /// Looks up a description using the cuenta and periodo arguments rather than the fields and
        /// stores it in _desBalanceClas. It still rewrites isondatabase and esimputacion. If it
        /// runs after Leer and the balance code is missing, isondatabase becomes false, and the
        /// next Grabar inserts instead of updating.
        /// </summary>
        public bool LeerDescBalance(string cuenta, int periodo)
        {
            bool resul;
            string sql = " SELECT * FROM ConPlanBalanceClasificado ";
            sql = sql + " WHERE cuenta  = '" + SqlTexto(cuenta) + "'";
            sql = sql + " AND   periodo = " + periodo;

            SqlDataReader oCmd = _bd.obtenerDatos(sql);
            _esimputacion = true;
            _isondatabase = false;
            resul = false;

            if (oCmd.Read())
            {
                if (!(oCmd["descripcion"] == DBNull.Value))
                    _desBalanceClas = Convert.ToString(oCmd["descripcion"]);
                resul = true;
                _isondatabase = true;
            }
            else
            {
                _esimputacion = false;
                _isondatabase = false;
                resul = false;
            }
            oCmd.Close();
            _bd.CerrarBD();
            return resul;
        }


        /// <summary>
        /// Follows the same pattern for ConPlanEstadoResultados and fills _desEstadoResul, with the
        /// same side effect on isondatabase.
        /// </summary>
        public bool LeerDescEstadoRe(string cuenta, int periodo)
        {
            bool resul;
            string sql = " SELECT * FROM ConPlanEstadoResultados ";
            sql = sql + " WHERE cuenta  = '" + SqlTexto(cuenta) + "'";
            sql = sql + " AND   periodo = " + periodo;

            SqlDataReader oCmd = _bd.obtenerDatos(sql);
            _esimputacion = true;
            _isondatabase = false;
            resul = false;

            if (oCmd.Read())
            {
                if (!(oCmd["descripcion"] == DBNull.Value))
                    _desEstadoResul = Convert.ToString(oCmd["descripcion"]);
                resul = true;
                _isondatabase = true;
            }
            else
            {
                _esimputacion = false;
                _isondatabase = false;
                resul = false;
            }
            oCmd.Close();
            _bd.CerrarBD();
            return resul;
        }
        /// <summary>
        /// Follows the same pattern for ConPlanIFRS and fills _descIfrs; apart from its property
        /// setter, this is the only place that sets that field.
        /// </summary>
        public bool LeerDescIFRS(string cuenta, int periodo)
        {
            bool resul;
            string sql = " SELECT * FROM ConPlanIFRS ";
            sql = sql + " WHERE cuenta  = '" + SqlTexto(cuenta) + "'";
            sql = sql + " AND   periodo = " + periodo;

            SqlDataReader oCmd = _bd.obtenerDatos(sql);
            _esimputacion = true;
            _isondatabase = false;
            resul = false;

            if (oCmd.Read())
            {
                if (!(oCmd["descripcion"] == DBNull.Value))
                    _descIfrs = Convert.ToString(oCmd["descripcion"]);
                resul = true;
                _isondatabase = true;
            }
            else
            {
                _esimputacion = false;
                _isondatabase = false;
                resul = false;
            }
            oCmd.Close();
            _bd.CerrarBD();
            return resul;
        }

        /// <summary>
        /// Counts the conComprobantes rows for the period into _Resultado. COUNT returns a row even
        /// for an empty period, so the method then returns true with _Resultado 0 and isondatabase
        /// true.
        /// </summary>
        public bool LeerConComprobante(int periodo)
        {
            bool resul;
            string sql = "Select count(periodo) as periodo  from conComprobantes where periodo=" + periodo;
            SqlDataReader oCmd = _bd.obtenerDatos(sql);
            resul = false;

            if (oCmd.Read())
            {
                if (!(oCmd["periodo"] == DBNull.Value))
                    _Resultado = Convert.ToInt32(oCmd["periodo"]);
                resul = true;
                _isondatabase = true;
            }
            else
            {
                _esimputacion = false;
                _isondatabase = false;
                resul = false;
            }
            oCmd.Close();
            _bd.CerrarBD();
            return resul;
        }

        // Método para obtener todos los pares {PERIODO, CUENTA} desde la tabla
        internal List<Tuple<int, string>> ObtenerTodosLosParesId(int Periodo)
        {
            // The list starts empty and is replaced by a new empty list on any exception, so an
            // error and a period with no accounts both yield an empty list.
            var resultado = new List<Tuple<int, string>>();

            try
            {
                // Crear una instancia de la conexión SQL
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                {
                    // Consulta SQL
                    string sql = string.Format("SELECT cuenta FROM conPlanCuentas WHERE periodo = {0} ORDER BY id", Periodo);

                    // Uses its own SqlConnection from MdlVariables.StrCon instead of _bd; the
                    // using blocks dispose the reader, then the command, then the connection.
                    using (SqlCommand cmd = new SqlCommand(sql, conn))
                    {
                        conn.Open();

                        // Leer los resultados de la consulta
                        using (SqlDataReader reader = cmd.ExecuteReader())
                        {
                            // Rows arrive in id order. Each tuple pairs the Periodo argument with
                            // the account code, and rows with a NULL cuenta are skipped.
                            while (reader.Read())
                            {
                                // Obtener los valores de PERIODO y CUENTA
                                if (!(reader["cuenta"] == DBNull.Value))
                                    resultado.Add(new Tuple<int, string>(Periodo, reader["cuenta"].ToString()));
                            }
                        }
                    }
                }
            }
            catch
            {
                resultado = new List<Tuple<int, string>>();
            }

            return resultado;
        }

        #endregion
    }
}
