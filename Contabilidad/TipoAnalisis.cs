/*
 * Holds one conAnalisis row and moves it through BD. Leer finds the row by codigoAnalisis and
 * LeerNombre by descripcion. Grabar then sends an UPDATE or an INSERT, chosen by _isondatabase.
 * Uso asks sp_ConAnalisis_uso where the code is referenced and returns those places as lines of
 * text. Carga_Combo binds every row to a ComboBox. Values reach the SQL text through NumeroSql or
 * quote doubling.
 */
using System;
using System.Data.SqlClient;
using System.Globalization;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public class TipoAnalisis
    {
        private string _codana;
        private string _nomana;
        private string _ctacontable;
        private BD _bd;
        /// <summary>
        /// Set by Leer, Grabar and Borrar; LeerNombre leaves it unchanged.
        /// </summary>
        private bool _isondatabase;

        public TipoAnalisis(string strCon)
        {
            _bd = new BD(strCon);
        }

        /// <summary>
        /// Numeric text is written as a bare number, other text is quoted with its quotes doubled,
        /// and null or empty comes back unchanged.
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

        public string codana
        {
            get
            {
                return _codana;
            }
            set
            {
                _codana = value;
            }
        }

        public string nomana
        {
            get
            {
                return _nomana;
            }
            set
            {
                _nomana = value;
            }
        }

        public string ctacontable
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

        public bool Leer()
        {
            bool Leer = default;
            string sql = " SELECT * FROM ConAnalisis ";
            sql = sql + "WHERE codigoAnalisis = " + NumeroSql(_codana);
            // An empty code skips the query and returns false, leaving the fields and
            // _isondatabase untouched.
            if (!string.IsNullOrEmpty(_codana))
            {
                SqlDataReader dr;
                dr = _bd.obtenerDatos(sql, 45);
                if (dr.Read())
                {
                    // Defaults are set before reading, so null columns give account "0" and an
                    // empty name instead of keeping the previous record's values.
                    _ctacontable = Conversions.ToString(0);
                    _nomana = "";
                    if (!Information.IsDBNull(dr["descripcion"]))
                        _nomana = Conversions.ToString(dr["descripcion"]);
                    if (!Information.IsDBNull(dr["ctacontable"]))
                        _ctacontable = Conversions.ToString(dr["ctacontable"]);
                    _isondatabase = true;
                    Leer = true;
                }
                else
                {
                    _isondatabase = false;
                    Leer = false;
                }

                dr.Close();
            }

            return Leer;
        }
        /// <summary>
        /// Takes the first row whose description equals nombre and copies its code, description and
        /// account. It does not set _isondatabase, so whether a later Grabar updates or inserts
        /// depends on the last Leer, Grabar or Borrar.
        /// </summary>
        public bool LeerNombre(string nombre)
        {
            bool Leer = false;
            string sql = " SELECT * FROM ConAnalisis ";
            sql = sql + "WHERE descripcion = '" + nombre?.Replace("'", "''") + "'";
            SqlDataReader dr;
            dr = _bd.obtenerDatos(sql, 45);
            if (dr.Read())
            {
                if (!Information.IsDBNull(dr["codigoAnalisis"]))
                    _codana = Conversions.ToString(dr["codigoAnalisis"]);
                if (!Information.IsDBNull(dr["descripcion"]))
                    _nomana = Conversions.ToString(dr["descripcion"]);
                if (!Information.IsDBNull(dr["ctacontable"]))
                    _ctacontable = Conversions.ToString(dr["ctacontable"]);
                Leer = true;
            }
            dr.Close();

            return Leer;
        }
        public bool Grabar(bool sincod = false)
        {
            string sql;
            if (_isondatabase)
            {
                sql = " UPDATE conAnalisis ";
                sql += " SET    descripcion = '" + _nomana?.Replace("'", "''") + "'";
                // ctacontable goes through NumeroSql, so an account held as numeric text is
                // written unquoted.
                sql += "          ,ctacontable = " + NumeroSql(_ctacontable);
                sql += " WHERE  codigoAnalisis = " + NumeroSql(_codana);
            }
            else
            {
                sql = " INSERT INTO conAnalisis (tipoAnalisis,codigoAnalisis ";
                sql += "                   ,descripcion ";
                sql += "                   ,ctacontable ";
                sql += ")";
                // tipoAnalisis is 1 for every new row. With sincod true, SQL computes the code as
                // the largest existing code plus one, so with codes 1, 2 and 7 the new row gets 8.
                sql += " VALUES ( 1," + Interaction.IIf(sincod, "(SELECT MAX(codigoAnalisis)+1 FROM conAnalisis)", NumeroSql(_codana));
                sql += "         ,'" + _nomana?.Replace("'", "''") + "'";
                sql += "         ," + NumeroSql(_ctacontable);
                sql += " )";
            }

            // The statement's result is not used: the record is marked present and the method
            // returns true in every case.
            _bd.EjecutarSQL(sql, false, true);
            _isondatabase = true;
            return true;
        }
        /// <summary>
        /// Sends the DELETE only when the record is marked present and returns true without reading
        /// its result. The flag is cleared either way.
        /// </summary>
        public bool Borrar()
        {
            bool Borrar = default;
            if (_isondatabase)
            {
                string sql = " DELETE conAnalisis ";
                sql = sql + " WHERE  codigoAnalisis = " + NumeroSql(_codana);
                _bd.EjecutarSQL(sql, false, true);
                Borrar = true;
            }

            _isondatabase = false;
            return Borrar;
        }
        public string Uso()
        {
            string Mensaje;
            // The 0 prefix turns code 15 into 015, which reads as 15, and turns an empty code into
            // 0.
            var sql = "exec sp_ConAnalisis_uso 0" + NumeroSql(_codana);
            SqlDataReader dr = _bd.obtenerDatos(sql, 45);
            Mensaje = "";
            if (Information.IsNothing(dr))
            {
            }
            else
            {
                if (dr.HasRows)
                    if (dr.Read())
                    {
                        // Each non-zero total adds one line ending in a carriage return and line
                        // feed, so use in sales and inventory gives two lines. An empty string
                        // means no use was reported or the reader was null.
                        if (Conversions.ToInteger(dr["TOTVEN"]) > 0)
                            Mensaje += "* Sistema de Ventas\r" + "\n";
                        if (Conversions.ToInteger(dr["TOTCOT"]) > 0)
                            Mensaje += "* Cotizaciones\r" + "\n";
                        if (Conversions.ToInteger(dr["TOTINV"]) > 0)
                            Mensaje += "* Sistema de Inventario\r" + "\n";
                    }

                dr.Close();
            }

            return Mensaje;
        }
        /// <summary>
        /// Loads every conAnalisis row through SetSentencia and ObtenerDataset and binds the first
        /// table to cmb. The combo shows descripcion and uses codigoAnalisis as its value.
        /// Exceptions are swallowed.
        /// </summary>
        public bool Carga_Combo(ComboBox cmb)
        {
            bool Carga_Combo = false;
            try
            {
                string strsql;
                strsql = " SELECT     tipoAnalisis, codigoAnalisis, descripcion, ctacontable";
                strsql += " FROM conAnalisis";
                _bd.SetSentencia(strsql);
                var ds = _bd.ObtenerDataset();
                if (ds.Tables.Count >= 1)
                {
                    var cbo = cmb;
                    cbo.DataSource = ds.Tables[0];
                    cbo.DisplayMember = "descripcion";
                    cbo.ValueMember = "codigoAnalisis";
                    // Only the local reference is cleared; cmb keeps its binding.
                    cbo = null;
                }
            }
            catch (Exception ex)
            {
                Carga_Combo = false;
            }

            return Carga_Combo;
        }
    }
}
