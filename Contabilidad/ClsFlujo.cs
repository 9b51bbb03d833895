/*
 * Keeps one conflujo row in memory and moves it to and from the database through BD. Leer finds
 * the row by codigo and codtipoflujo. Grabar then sends an UPDATE or an INSERT, chosen by
 * _isondatabase, which Leer, LeerCuentaFlujo, Grabar and Borrar all set. So codflujo and tipo must
 * be set, and Leer called, before Grabar can update an existing row. LeerCuentaFlujo takes a
 * description from conPlanFlujoEfectivo instead, and Uso counts conComprobantes rows that point at
 * the code.
 */
using System;
using System.Data.SqlClient;
using System.Globalization;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public class ClsFlujo
    {
        private string _codflujo;
        private string _nomflujo;
        private string _ctaflujo;
        private string _tipo;
        private BD _bd;
        /// <summary>
        /// True once a lookup finds a row or Grabar succeeds, and false after a failed lookup, a
        /// failed save or Borrar. It is the only thing that makes Grabar choose UPDATE over INSERT.
        /// </summary>
        private bool _isondatabase;

        public ClsFlujo(string strCon)
        {
            _bd = new BD(strCon);
        }

        /// <summary>
        /// Turns a value into a SQL literal. Text that parses as an invariant-culture decimal is
        /// written back as a bare number, so " 007 " becomes 7 and "1e3" becomes 1000. Other text
        /// is wrapped in single quotes with each quote doubled, so A'B becomes 'A''B'. Null or
        /// empty input comes back unchanged and adds nothing to the statement.
        /// </summary>
        private static string NumeroSql(string valor)
        {
            if (string.IsNullOrEmpty(valor))
                return valor;
            decimal numero;
            if (decimal.TryParse(valor.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, out numero))
                return numero.ToString(CultureInfo.InvariantCulture);
            return "'" + valor.Replace("'", "''") + "'";
        }

        public string codflujo
        {
            get
            {
                return _codflujo;
            }
            set
            {
                _codflujo = value;
            }
        }

        public string nomflujo
        {
            get
            {
                return _nomflujo;
            }
            set
            {
                _nomflujo = value;
            }
        }

        public string ctaflujo
        {
            get
            {
                return _ctaflujo;
            }
            set
            {
                _ctaflujo = value;
            }
        }

        public string tipo
        {
            get
            {
                return _tipo;
            }
            set
            {
                _tipo = value;
            }
        }

        public bool Leer()
        {
            bool Leer;
            string sql;
            sql = " SELECT * FROM Conflujo ";
            sql = sql + " WHERE codigo = " + NumeroSql(_codflujo);
            sql = sql + " AND codtipoflujo = " + NumeroSql(_tipo);
            // Both filters come from the current fields, and only the first row returned is read.
            SqlDataReader dr = _bd.obtenerDatos(sql, 45);
            if (dr.Read())
            {
                // A null column leaves the previous value of _nomflujo or _ctaflujo in place
                // instead of clearing it.
                if (!Information.IsDBNull(dr["descripcion"]))
                    _nomflujo = Conversions.ToString(dr["descripcion"]);
                if (!Information.IsDBNull(dr["cuenta"]))
                    _ctaflujo = Conversions.ToString(dr["cuenta"]);
                _isondatabase = true;
                Leer = true;
            }
            else
            {
                _isondatabase = false;
                Leer = false;
            }

            dr.Close();
            return Leer;
        }
        /// <summary>
        /// Uses the text in codflujo as an account, quoted with quotes doubled, and takes its
        /// description from conPlanFlujoEfectivo. ctaflujo is left unchanged. A hit also marks the
        /// record as present for Grabar.
        /// </summary>
        public bool LeerCuentaFlujo()
        {
            bool Leer;
            string sql = default;
            sql += " SELECT      descripcion ";
            sql += " FROM conPlanFlujoEfectivo ";
            sql = sql + " WHERE  cuenta='" + _codflujo?.Replace("'", "''") + "'";
            SqlDataReader dr = _bd.obtenerDatos(sql, 45);
            if (dr.Read())
            {
                if (!Information.IsDBNull(dr["descripcion"]))
                    _nomflujo = Conversions.ToString(dr["descripcion"]);
                _isondatabase = true;
                Leer = true;
            }
            else
            {
                _isondatabase = false;
                Leer = false;
            }

            dr.Close();

            return Leer;
        }

        public bool Grabar(bool sincod = false)
        {
            string sql;
            bool Grabar;
            // The UPDATE keys on codigo alone and rewrites descripcion and codtipoflujo. Neither
            // branch writes ctaflujo.
            if (_isondatabase)
            {
                sql = " UPDATE conflujo ";
                sql = sql + " SET    descripcion = '" + _nomflujo?.Replace("'", "''") + "'";
                sql = sql + ",       codtipoflujo = " + NumeroSql(_tipo);
                sql = sql + " WHERE   codigo = " + NumeroSql(_codflujo);
            }
            else
            {
                sql = " INSERT INTO conflujo (codigo,descripcion ";
                sql += "                   ,codtipoflujo";
                sql += ")";
                sql = sql + " VALUES ( " + NumeroSql(_codflujo);
                sql = sql + "         ,'" + _nomflujo?.Replace("'", "''") + "'";
                // In the INSERT the type is written as quoted text, while the other statements
                // pass it through NumeroSql.
                sql = sql + "         ,'" + _tipo?.Replace("'", "''") + "'";
                sql += " )";
            }

            Grabar = _bd.EjecutarSQL(sql, false, true);
            // If the statement fails, the record is marked absent, so the next Grabar sends an
            // INSERT.
            _isondatabase = Grabar;
            return Grabar;
        }
        /// <summary>
        /// Deletes by codigo and codtipoflujo only when the record is marked present. The DELETE's
        /// result is not read, so true means the statement was sent. In every case the record ends
        /// marked absent.
        /// </summary>
        public bool Borrar()
        {
            bool Borrar = default;
            if (_isondatabase)
            {
                string sql = " DELETE conflujo ";
                sql = sql + " WHERE  codigo = " + NumeroSql(_codflujo);
                sql = sql + " AND codtipoflujo = " + NumeroSql(_tipo);
                _bd.EjecutarSQL(sql, false, true);
                Borrar = true;
            }

            _isondatabase = false;
            return Borrar;
        }
        /// <summary>
        /// True only when the count of conComprobantes rows with flujo equal to this code is above
        /// zero. A null reader, an empty result or a zero count all give false.
        /// </summary>
        public bool Uso()
        {
            bool Uso = false;
            var sql = " select COUNT(numero) as Total from conComprobantes";
            sql = sql + " WHERE flujo = " + NumeroSql(_codflujo);
            SqlDataReader dr = _bd.obtenerDatos(sql, 45);
            Uso = false;
            if (Information.IsNothing(dr))
            {
            }
            else
            {
                if (dr.HasRows)
                    if (dr.Read())
                    {
                        if (Conversions.ToInteger(dr["Total"]) > 0)
                        {
                            Uso = true;
                            // The early return closes the reader itself, because the close after
                            // the if block is skipped on this path.
                            dr.Close();
                            return Uso;
                        }
                    }

                dr.Close();
            }
            return Uso;
        }
    }
}
