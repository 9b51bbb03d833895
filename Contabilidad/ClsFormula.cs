/*
 * Loads one row by numeric code into the object's properties. The row comes either from
 * ConResultadoIfrsEnc, filtered also by the tipodatos type, or from ConResultadoIfrsNotas. Callers
 * set codigo first (and tipodatos for Leer), call a read, then take Descripcion, resultado and
 * flujo; a false return means no row matched. The BD helper is built from the shared
 * MdlVariables.StrCon connection string, and each read closes its reader and calls CerrarBD.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data.SqlClient;
using System.Runtime.CompilerServices;
namespace Contabilidad
{
    public class ClsFormula
    {
        #region [ DECLARACION DE VARIABLES ]
	    private bool _errorbd;
	    private string _mensaje;
	    private BD _bd;
        private bool _isondatabase;
	    /// <summary>
	    /// Only Leer loads this; LeerNota leaves it as it was.
	    /// </summary>
	    private int _flujo;
	    private int _idIsapre;
	    private int _codigo;
	    private string _descripcion;
	    /// <summary>
	    /// Leer fills this from the idConcepto column.
	    /// </summary>
	    private int _resultado;
	    private string _ctacontable;
	    private string _loging;
	    private DateTime _fecing;
	    private string _logmod;
	    private DateTime _fecmod;
	    /// <summary>
	    /// Leer matches this against the tipo column. A null is sent as an empty string literal.
	    /// </summary>
	    private string _tipodatos;
	    private int _periodo;
	    private int _mes;
        /// <summary>
        /// The connection string comes from the global MdlVariables.StrCon and not from a
        /// parameter, so it must be set before construction.
        /// </summary>
        public ClsFormula()
	     {
		     _bd = new BD(MdlVariables.StrCon);
	    }
	    public virtual bool errorbd
	    {
		    get
		    {
			    return _errorbd;
		    }
		    set
		    {
			    _errorbd = value;
		    }
	    }
	    public virtual string Mensaje
	    {
		    get
		    {
			    return _mensaje;
		    }
		    set
		    {
			    _mensaje = value;
		    }
	    }
	    public virtual int IdIsapre
	    {
		    get
		    {
			    return _idIsapre;
		    }
		    set
		    {
			    _idIsapre = value;
		    }
	    }
	    public virtual int codigo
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
	    public virtual int resultado
	    {
		    get
		    {
			    return _resultado;
		    }
		    set
		    {
			    _resultado = value;
		    }
	    }
	    public virtual string Ctacontable
	    {
		    get
		    {
			    return _ctacontable;
		    }
		    set
		    {
			    _ctacontable = value;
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
	    public virtual string tipodatos
	    {
		    get
		    {
			    return _tipodatos;
		    }
		    set
		    {
			    _tipodatos = value;
		    }
	    }
	    public virtual int periodo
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
	    public virtual int mes
	    {
		    get
		    {
			    return _mes;
		    }
		    set
		    {
			    _mes = value;
		    }
	    }
	    public virtual int flujo
	    {
		    get
		    {
			    return _flujo;
		    }
		    set
		    {
			    _flujo = value;
		    }
	    }
	    #endregion
        #region [ METODOS DE LA CLASE ]   
        /// <summary>
        /// Doubles single quotes so the text stays inside one T-SQL literal. A null becomes an
        /// empty string.
        /// </summary>
        private static string EscaparTexto(string valor)
        {
            if (valor == null)
                return "";
            return valor.Replace("\'", "\'\'");
        }
        public bool Leer()
        {
            // The flag is cleared first, so a failed lookup leaves it false even after an earlier
            // success.
            _isondatabase = false;

            bool _Leer;
            string _cadena = "  SELECT      " +
                                 "codigo, descripcion, idConcepto,flujo " +
                                 "FROM   ConResultadoIfrsEnc";
            // codigo is numeric and goes in unquoted, while tipo is text and is escaped and
            // quoted. For example, codigo 12 with tipodatos A gives WHERE codigo = 12 AND tipo =
            // 'A'.
            _cadena = _cadena + " WHERE codigo = " + Conversions.ToString(_codigo);
            _cadena = _cadena + " AND tipo = \'" + EscaparTexto(_tipodatos) + "\'";
            SqlDataReader _sqlReader = _bd.obtenerDatos(_cadena);
            // Only the first row is used. A NULL column keeps the previous field value; it is not
            // cleared.
            if (_sqlReader.Read())
            {
                if (!Convert.IsDBNull(_sqlReader["codigo"]))
                    _codigo = Conversions.ToInteger(_sqlReader["codigo"]);
                if (!Convert.IsDBNull(_sqlReader["descripcion"]))
                    _descripcion = Conversions.ToString(_sqlReader["descripcion"]);
                if (!Convert.IsDBNull(_sqlReader["idConcepto"]))
                    resultado= Conversions.ToInteger(_sqlReader["idConcepto"]);
                if (!Convert.IsDBNull(_sqlReader["flujo"]))
                    flujo = Conversions.ToInteger(_sqlReader["flujo"]);

                _Leer = true;
                _isondatabase = true;
            }
            else
            {
                _Leer = false;
            }
            if (!(_sqlReader is null))
                _sqlReader.Close();
            _bd.CerrarBD();
            return _Leer;
        }
        /// <summary>
        /// Looks up the notes table by codigo alone, with no type filter, and loads only codigo and
        /// Descripcion. resultado and flujo keep their earlier values.
        /// </summary>
        public bool LeerNota()
        {
            _isondatabase = false;

            bool _Leer;
            string _cadena = "  SELECT   " +
                             "codigo, descripcion, idConcepto " +
                             "FROM  ConResultadoIfrsNotas";
           _cadena = _cadena + " WHERE codigo = " + Conversions.ToString(_codigo);
            SqlDataReader _sqlReader = _bd.obtenerDatos(_cadena);
            if (_sqlReader.Read())
            {
                if (!Convert.IsDBNull(_sqlReader["codigo"]))
                    _codigo = Conversions.ToInteger(_sqlReader["codigo"]);
                if (!Convert.IsDBNull(_sqlReader["descripcion"]))
                    _descripcion = Conversions.ToString(_sqlReader["descripcion"]);
                _Leer = true;
                _isondatabase = true;
            }
            else
            {
                _Leer = false;
            }
            if (!(_sqlReader is null))
                _sqlReader.Close();
            _bd.CerrarBD();
            return _Leer;
        }
        #endregion
    }
}
