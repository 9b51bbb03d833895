/*
 * Keeps one congrupo row and moves it through BD. Leer finds the row by codigo and fills the
 * description and account. Grabar writes both fields back with an UPDATE or an INSERT, Borrar
 * deletes the row, and Uso counts conComprobantes rows whose grupo matches. Leer, Grabar and
 * Borrar all set _isondatabase, so Leer must succeed before Grabar will update rather than insert.
 */
using System;
using System.Data.SqlClient;
using System.Globalization;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public class ClsGrupo
    {
        private string _codgrupo;
        private string _nomgrupo;
        private string _ctagrupo;
        private string _tipo;
        private BD _bd;
        /// <summary>
        /// True after a Leer that finds a row or a Grabar that succeeds; it chooses UPDATE or
        /// INSERT.
        /// </summary>
        private bool _isondatabase;

        public ClsGrupo(string strCon)
        {
            _bd = new BD(strCon);
        }

        /// <summary>
        /// "10.0" stays 10.0 and is not quoted, ABC becomes 'ABC', and null or empty adds nothing.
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

        public string codgrupo
        {
            get
            {
                return _codgrupo;
            }
            set
            {
                _codgrupo = value;
            }
        }

        public string nomgrupo
        {
            get
            {
                return _nomgrupo;
            }
            set
            {
                _nomgrupo = value;
            }
        }

        public string ctagrupo
        {
            get
            {
                return _ctagrupo;
            }
            set
            {
                _ctagrupo = value;
            }
        }

        public bool Leer()
        {
            bool Leer;
            string sql;
            sql = " SELECT * FROM Congrupo ";
            sql = sql + " WHERE codigo = " + NumeroSql(_codgrupo);
            SqlDataReader dr = _bd.obtenerDatos(sql, 45);
            if (dr.Read())
            {
                // A null column keeps the value already held in the field.
                if (!Information.IsDBNull(dr["descripcion"]))
                    _nomgrupo = Conversions.ToString(dr["descripcion"]);
                if (!Information.IsDBNull(dr["cuenta"]))
                    _ctagrupo = Conversions.ToString(dr["cuenta"]);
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
            // Both branches write descripcion and cuenta; the UPDATE finds its row by codigo only.
            if (_isondatabase)
            {
                sql = " UPDATE congrupo ";
                sql = sql + " SET    descripcion = '" + _nomgrupo?.Replace("'", "''") + "'";
                sql = sql + ",       cuenta = '" + _ctagrupo?.Replace("'", "''") + "'";
                sql = sql + " WHERE   codigo = " + NumeroSql(_codgrupo);
            }
            else
            {
                sql = " INSERT INTO congrupo (codigo,descripcion ";
                sql += "                   ,cuenta";
                sql += ")";
                sql = sql + " VALUES ( " + NumeroSql(_codgrupo);
                sql = sql + "         ,'" + _nomgrupo?.Replace("'", "''") + "'";
                sql = sql + "         ,'" + _ctagrupo?.Replace("'", "''") + "'";
                sql += " )";
            }

            Grabar = _bd.EjecutarSQL(sql, false, true);
            // If the statement fails, the record is marked absent, so a later call sends an
            // INSERT.
            _isondatabase = Grabar;
            return Grabar;
        }
        /// <summary>
        /// Returns the DELETE's own result. False means either that the record was not marked
        /// present or that the statement failed. The flag is cleared in both cases.
        /// </summary>
        public bool Borrar()
        {
            bool Borrar = default;
            if (_isondatabase)
            {
                string sql = " DELETE congrupo ";
                sql = sql + " WHERE  codigo = " + NumeroSql(_codgrupo);
                Borrar = _bd.EjecutarSQL(sql, false, true);
            }

            _isondatabase = false;
            return Borrar;
        }
        /// <summary>
        /// True only when at least one conComprobantes row has grupo equal to this code. A null
        /// reader or a zero count gives false.
        /// </summary>
        public bool Uso()
        {
            bool Uso = false;
            var sql = " select COUNT(numero) as Total from conComprobantes";
            sql = sql + " WHERE grupo = " + NumeroSql(_codgrupo);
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
                            // Closes the reader before the early return, because the close below
                            // it is skipped on this path.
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
