/*
 * Holds one analysis code row of ConAnalisis, or one analysis type row of ConTipoAnalisis, and
 * moves it between its fields and the database as SQL text built by concatenation and handed to
 * _bd. Leer and LeerTipo fill the fields and set _isondatabase. Grabar and GrabarTipo then use
 * that flag to choose between UPDATE and INSERT, and Borrar and BorrarTipo use it to decide
 * whether to delete at all. Numbers pass through ValorNumerico and text through EscaparTexto
 * before they go into the SQL. The analysis and type methods share the same fields and flag, so a
 * read of one kind steers the next write of the other kind.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Globalization;
using System.Data.SqlClient;

namespace Contabilidad
{
    public class Analisis
    {
        private string _codana;
        private string _nomana;
        private string _ctacontable;
        private string _tipo;
        private BD _bd;
        /// <summary>
        /// True once a read found the row or a save ran; false at construction and after any delete
        /// call.
        /// </summary>
        private bool _isondatabase = false;

        public Analisis(string strCon)
        {
            _bd = new BD(strCon);
        }

        public string codana
        {
            get => _codana;
            set => _codana = value;
        }

        public string nomana
        {
            get => _nomana;
            set => _nomana = value;
        }

        public string ctacontable
        {
            get => _ctacontable;
            set => _ctacontable = value;
        }

        public string tipo
        {
            get => _tipo;
            set => _tipo = value;
        }

        /// <summary>
        /// Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
        /// becomes O''Neil; null stays null, which the callers' concatenation turns into an empty
        /// literal ''.
        /// </summary>
        private static string EscaparTexto(string texto)
        {
            return texto?.Replace("'", "''");
        }

        /// <summary>
        /// Accepts only plain invariant-culture decimals with optional sign, point and surrounding
        /// spaces, so " -12.5 " passes while "1,000", "1e3" or null throw ArgumentException before
        /// any SQL is built.
        /// </summary>
        private static string ValorNumerico(string valor)
        {
            decimal numero;
            var estilos = NumberStyles.AllowLeadingWhite | NumberStyles.AllowTrailingWhite | NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint;
            if (valor == null || !decimal.TryParse(valor, estilos, CultureInfo.InvariantCulture, out numero))
                throw new ArgumentException("Valor numérico no válido: " + valor);
            // Returns the trimmed input text rather than the parsed decimal, so " -12.5 " becomes
            // "-12.5" and "+5" stays "+5".
            return valor.Trim();
        }

        /// <summary>
        /// Needs _codana and _tipo set to numeric text; on a miss the fields keep their old values
        /// and only the flag is cleared.
        /// </summary>
        public bool Leer()
        {
            var sql = " SELECT * FROM ConAnalisis ";
            sql = sql + " WHERE codigoAnalisis = " + ValorNumerico(_codana);
            sql = sql + " AND tipoanalisis = " + ValorNumerico(_tipo);
            var rs = _bd.obtenerDatos(sql, 45);
            if (rs.Read())
            {
                // Defaults are set first so a NULL column gives "0" and "" instead of values left
                // over from an earlier read.
                _ctacontable = Conversions.ToString(0);
                _nomana = "";
                if (!Information.IsDBNull(rs["descripcion"]))
                    _nomana = Conversions.ToString(rs["descripcion"]);
                if (!Information.IsDBNull(rs["ctacontable"]))
                    _ctacontable = Conversions.ToString(rs["ctacontable"]);
                _isondatabase = true;
            }
            else
            {
                _isondatabase = false;
            }

            rs.Close();
            return _isondatabase;
        }

        public bool LeerTipo()
        {
            var sql = " SELECT * FROM ConTipoAnalisis ";
            sql = sql + "WHERE tipoanalisis= " + ValorNumerico(_tipo);
            var rs = _bd.obtenerDatos(sql, 45);
            if (rs.Read())
            {
                // A type row has no account to read here, so the account is reset to "0"; a later
                // Grabar would write that value.
                _ctacontable = Conversions.ToString(0);
                _nomana = "";
                if (!Information.IsDBNull(rs["descripcion"]))
                    _nomana = Conversions.ToString(rs["descripcion"]);
                _isondatabase = true;
            }
            else
            {
                _isondatabase = false;
            }

            rs.Close();
            return _isondatabase;
        }

        /// <summary>
        /// Looks up by description, takes only the first row returned, and leaves _tipo and
        /// _isondatabase untouched; NULL columns keep their previous values.
        /// </summary>
        public bool LeerNombre(string nombre)
        {
            var blnResult = false;
            var sql = " SELECT * FROM ConAnalisis ";
            sql = sql + "WHERE descripcion = '" + EscaparTexto(nombre) + "'";
            var rs = _bd.obtenerDatos(sql, 45);
            if (rs.Read())
            {
                if (!Information.IsDBNull(rs["codigoAnalisis"]))
                    _codana = Conversions.ToString(rs["codigoAnalisis"]);
                if (!Information.IsDBNull(rs["descripcion"]))
                    _nomana = Conversions.ToString(rs["descripcion"]);
                if (!Information.IsDBNull(rs["ctacontable"]))
                    _ctacontable = Conversions.ToString(rs["ctacontable"]);
                blnResult = true;
            }

            rs.Close();
            return blnResult;
        }

        /// <summary>
        /// Returns true whenever no exception occurs; a null or non-numeric _ctacontable, _codana
        /// or _tipo throws before anything is executed.
        /// </summary>
        public bool Grabar(bool sincod = false)
        {
            string sql;
            if (_isondatabase)
            {
                sql = " UPDATE conAnalisis ";
                sql = sql + " SET    descripcion = '" + EscaparTexto(_nomana) + "'";
                sql = sql + ",       ctacontable = " + ValorNumerico(_ctacontable);
                sql = sql + " WHERE  codigoAnalisis = " + ValorNumerico(_codana);
                sql = sql + " AND  tipoanalisis = " + ValorNumerico(_tipo);
            }
            else
            {
                sql = " INSERT INTO conAnalisis (tipoAnalisis,codigoanalisis ";
                sql = sql + "                   ,descripcion,ctacontable";
                sql = sql + ")";
                sql = sql + " VALUES ( " + ValorNumerico(_tipo);
                sql = sql + "         ," + ValorNumerico(_codana);
                sql = sql + "         ,'" + EscaparTexto(_nomana) + "'";
                sql = sql + "         ," + ValorNumerico(_ctacontable);
                sql = sql + " )";
            }

            _bd.EjecutarSQL(sql, false, true);
            // Marks the record as stored so a second Grabar on the same instance updates instead
            // of inserting again.
            _isondatabase = true;
            return true;
        }

        public bool GrabarTipo(bool sincod = false)
        {
            string sql;
            if (_isondatabase)
            {
                // Only the description changes on update; the type number itself is the key.
                sql = " UPDATE contipoAnalisis ";
                sql = sql + " SET    descripcion = '" + EscaparTexto(_nomana) + "'";
                sql = sql + " WHERE tipoanalisis = " + ValorNumerico(_tipo);
            }
            else
            {
                sql = " INSERT INTO contipoAnalisis (tipoAnalisis,descripcion) ";
                sql = sql + " VALUES ( " + ValorNumerico(_tipo);
                sql = sql + "         ,'" + EscaparTexto(_nomana) + "'";
                sql = sql + " )";
            }

            _bd.EjecutarSQL(sql, false, true);
            _isondatabase = true;
            return true;
        }

        public bool Borrar()
        {
            // Returns false without touching the database when the record was not read or saved
            // first.
            var blnResult = default(bool);
            if (_isondatabase)
            {
                var sql = " DELETE conAnalisis ";
                // The delete filters by code and analysis type, so only the row read by Leer is
                // removed.
                sql = sql + " WHERE  codigoAnalisis = " + ValorNumerico(_codana);
                sql = sql + " AND  tipoanalisis = " + ValorNumerico(_tipo);
                _bd.EjecutarSQL(sql, false, true);
                blnResult = true;
            }

            // After the delete the record is no longer stored, so a following Grabar inserts it.
            _isondatabase = false;
            return blnResult;
        }

        public bool BorrarTipo()
        {
            var blnResult = default(bool);
            if (_isondatabase)
            {
                var sql = " DELETE conTipoAnalisis ";
                // The type to delete is taken from _tipo.
                sql = sql + " WHERE  tipoanalisis = " + ValorNumerico(_tipo);
                _bd.EjecutarSQL(sql, false, true);
                blnResult = true;
            }

            _isondatabase = false;
            return blnResult;
        }

        /// <summary>
        /// Builds a list of the modules the usage procedure reports for this code, one line ending
        /// in CRLF per module with a count above zero; returns an empty string when no row comes
        /// back.
        /// </summary>
        public string Uso()
        {
            var tmps = "";
            // The leading "0" turns a null or empty code into "0" and leaves a positive code
            // unchanged in value, e.g. "15" becomes "015"; a negative code such as "-3" becomes
            // "0-3" and throws.
            var sql = "exec sp_ConAnalisis_uso " + ValorNumerico("0" + _codana);
            var rs = _bd.obtenerDatos(sql, 45);
            tmps = "";
            if (rs != null)
            {
                if (rs.HasRows)
                {
                    if (rs.Read())
                    {
                        if (Conversions.ToInteger(rs["TOTVEN"]) > 0)
                            tmps += "* Sistema de Ventas" + "\r\n";
                        if (Conversions.ToInteger(rs["TOTCOT"]) > 0)
                            tmps += "* Cotizaciones" + "\r\n";
                        if (Conversions.ToInteger(rs["TOTINV"]) > 0)
                            tmps += "* Sistema de Inventario" + "\r\n";
                    }
                }

                rs.Close();
            }

            return tmps;
        }
    }
}
