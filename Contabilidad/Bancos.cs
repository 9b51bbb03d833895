/*
 * Maps one row of the cobMisBancos table, keyed by bank code and account number, onto an in-memory
 * object and moves it to and from SQL Server through a single BD instance. Leer fills the fields
 * from the database and sets _isondatabase when a row is found. Grabar uses that flag to choose
 * between UPDATE and INSERT, and Borrar deletes only when it is set. The code builds every
 * statement by string concatenation, and text values pass through EscaparTexto first. Leer, Grabar
 * and Borrar catch all exceptions and report them as a false return, while PrimerRegistro lets
 * them propagate.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Data.SqlClient;

namespace Contabilidad
{
    public class Bancos
    {
        /// <summary>
        /// Every instance owns its own BD, built from the given connection string and shared by all
        /// the read and write methods below.
        /// </summary>
        public Bancos(string strCon)
        {
            _bd = new BD(strCon);
        }

        public string ctacorriente
        {
            get { return _ctacorriente; }
            set { _ctacorriente = value; }
        }

        public string nomejecutivo
        {
            get { return _nomejecutivo; }
            set { _nomejecutivo = value; }
        }
        public string fonoejecutivo
        {
            get { return _fonoejecutivo; }
            set { _fonoejecutivo = value; }
        }
        public string codban
        {
            get { return _codban; }
            set { _codban = value; }
        }
        /// <summary>
        /// Held only in memory; none of the SQL in this class reads or writes this value.
        /// </summary>
        public string codsbif
        {
            get { return _codsbif; }
            set { _codsbif = value; }
        }
        public string cuenta
        {
            get { return _cuenta; }
            set { _cuenta = value; }
        }
        public string cuentaafecha
        {
            get { return _cuentaafecha; }
            set { _cuentaafecha = value; }
        }
        public string nomban
        {
            get { return _nomban; }
            set { _nomban = value; }
        }
        public Int32 ndepositos
        {
            get { return _ndepositos; }
            set { _ndepositos = value; }
        }
        public string mes
        {
            get { return _mes; }
            set { _mes = value; }
        }
        public string agno
        {
            get { return _agno; }
            set { _agno = value; }
        }
        /// <summary>
        /// Used only as the lookup key when Leer is called with porid true; Grabar never writes it.
        /// </summary>
        public string id_misbancos
        {
            get { return _id_misbancos; }
            set { _id_misbancos = value; }
        }
        public string itemgasto
        {
            get { return _itemgasto; }
            set { _itemgasto = value; }
        }
        public string tipodocto
        {
            get { return _tipodocto; }
            set { _tipodocto = value; }
        }
        public Int32 unineg
        {
            get { return _unineg; }
            set { _unineg = value; }
        }
        public decimal SaldoInicial
        {
            get { return _saldoInicial; }
            set { _saldoInicial = value; }
        }

        /// <summary>
        /// Doubles each single quote so the text can sit inside a quoted SQL literal, for example
        /// a'b becomes a''b; null stays null and concatenates as empty text.
        /// </summary>
        private static string EscaparTexto(string valor)
        {
            return valor == null ? null : valor.Replace("'", "''");
        }

        /// <summary>
        /// Loads one bank account row, either by id_misbancos (porid true) or by the codban plus
        /// ctacorriente pair, and returns true only when a row was read.
        /// </summary>
        public bool Leer(bool porid = false)
        {
            // Cleared first, so a lookup that finds nothing or throws leaves the object treated as
            // not yet stored, and the next Grabar inserts.
            _isondatabase = false;
            bool functionReturnValue = false;
            try
            {
                string strSql = " SELECT * FROM cobMisBancos ";
                if (porid)
                    strSql += " WHERE id_MisBancos = '" + EscaparTexto(_id_misbancos) + "'";
                else
                {
                    strSql += " WHERE codban = '" + EscaparTexto(_codban) + "'";
                    strSql += " AND ctacorriente = '" + EscaparTexto(_ctacorriente) + "'";
                }

                SqlDataReader dr = _bd.obtenerDatos(strSql);

                // Only the first matching row is used. A column that is DBNull leaves the current
                // field value untouched, so values set before Leer survive for those columns.
                if (dr.Read())
                {
                    if ((dr["codban"] != DBNull.Value))
                        _codban = Conversions.ToString(dr["codban"]);
                    if ((dr["ctacorriente"] != DBNull.Value))
                        _ctacorriente = Conversions.ToString(dr["ctacorriente"]);
                    if ((dr["nomban"] != DBNull.Value))
                        _nomban = Conversions.ToString(dr["nomban"]);
                    if ((dr["ndepositos"] != DBNull.Value))
                        _ndepositos = Conversions.ToInteger(dr["ndepositos"]);
                    if ((dr["ctacontable"] != DBNull.Value))
                        _cuenta = Conversions.ToString(dr["ctacontable"]);
                    if ((dr["nomejecutivo"] != DBNull.Value))
                        _nomejecutivo = Conversions.ToString(dr["nomejecutivo"]);
                    if ((dr["fonoejecutivo"] != DBNull.Value))
                        _fonoejecutivo = Conversions.ToString(dr["fonoejecutivo"]);
                    if ((dr["saldoInicial"] != DBNull.Value))
                        _saldoInicial = Conversions.ToDecimal(dr["saldoInicial"]);
                    if ((dr["mes"] != DBNull.Value))
                        _mes = Conversions.ToString(dr["mes"]);
                    if ((dr["agno"] != DBNull.Value))
                        _agno = Conversions.ToString(dr["agno"]);
                    if ((dr["cuentaafecha"] != DBNull.Value))
                        _cuentaafecha = Conversions.ToString(dr["cuentaafecha"]);
                    if ((dr["unineg"] != DBNull.Value))
                        _unineg = Conversions.ToInteger(dr["unineg"]);
                    if ((dr["itemgasto"] != DBNull.Value))
                        _itemgasto = Conversions.ToString(dr["itemgasto"]);
                    if ((dr["tipodocto"] != DBNull.Value))
                        _tipodocto = Conversions.ToString(dr["tipodocto"]);
                    
                    // Setting the flag makes the next Grabar issue an UPDATE and lets Borrar run
                    // its DELETE.
                    _isondatabase = true;
                    functionReturnValue = true;
                }
                dr.Close();
                return functionReturnValue;
            }
            catch (Exception)
            {
                // Any exception, including one raised while opening the reader, ends up here and
                // returns false, with the flag still false from the start of the method.
                functionReturnValue = false;
            }

            return functionReturnValue;
        }

        // grabacion
        public bool Grabar()
        {
            bool functionReturnValue = false;
            try
            {
                string strSql = null;
                if (_isondatabase)
                {
                    strSql = " UPDATE cobMisBancos ";
                    strSql += " SET    nomban = '" + EscaparTexto(_nomban) + "'";
                    strSql += "        , ndepositos = " + Conversions.ToString(_ndepositos);
                    strSql += "        , ctacontable = '" + EscaparTexto(_cuenta) + "'";
                    strSql += "        , nomejecutivo = '" + EscaparTexto(_nomejecutivo) + "'";
                    strSql += "        , fonoejecutivo = '" + EscaparTexto(_fonoejecutivo) + "'";
                    // decimal.ToString follows the current culture, so a comma decimal separator
                    // is turned into a dot for SQL; under such a culture 1500.75 prints as
                    // "1500,75" and is sent as 1500.75.
                    strSql += "        , saldoInicial = " + _saldoInicial.ToString().Replace(",", ".");
                    strSql += "        , mes = '" + EscaparTexto(_mes) + "'";
                    strSql += "        , agno = '" + EscaparTexto(_agno) + "'";
                    strSql += "        , cuentaafecha = '" + EscaparTexto(_cuentaafecha) + "'";
                    strSql += "        , unineg = " + Conversions.ToString(_unineg);
                    strSql += "        , itemgasto = '" + EscaparTexto(_itemgasto) + "'";
                    strSql += "        , tipodocto = '" + EscaparTexto(_tipodocto) + "'";

                    // The row is matched on codban and ctacorriente, so changing either after Leer
                    // points the UPDATE at a different row. codban is concatenated without quotes
                    // here and in the INSERT, so it must hold numeric text for the statement to
                    // parse.
                    strSql += " WHERE codban = " + _codban;
                    strSql += " AND ctacorriente = '" + EscaparTexto(_ctacorriente) + "'";
                }
                else
                {
                    strSql = " INSERT INTO cobMisBancos (codban ";
                    strSql += "                   ,ctacorriente ";
                    strSql += "                   ,nomban ";
                    strSql += "                   ,ndepositos ";
                    strSql += "                   ,ctacontable ";
                    strSql += "                   ,nomejecutivo ";
                    strSql += "                   ,fonoejecutivo ";
                    strSql += "                   ,saldoInicial ";
                    strSql += "                   ,mes ";
                    strSql += "                   ,agno ";
                    strSql += "                   ,cuentaafecha ";
                    strSql += "                   ,unineg ";
                    strSql += "                   ,itemgasto ";
                    strSql += "                   ,tipodocto ";
                    strSql += ")";
                    strSql += " VALUES ( " + _codban;
                    strSql += "         ,'" + EscaparTexto(_ctacorriente) + "'";
                    strSql += "         ,'" + EscaparTexto(_nomban) + "'";
                    strSql += "        , " + Conversions.ToString(_ndepositos);
                    strSql += "         ,'" + EscaparTexto(_cuenta) + "'";
                    strSql += "         ,'" + EscaparTexto(_nomejecutivo) + "'";
                    strSql += "         ,'" + EscaparTexto(_fonoejecutivo) + "'";
                    strSql += "         ," + _saldoInicial.ToString().Replace(",", ".");
                    strSql += "         ,'" + EscaparTexto(_mes) + "'";
                    strSql += "         ,'" + EscaparTexto(_agno) + "'";
                    strSql += "         ,'" + EscaparTexto(_cuentaafecha) + "'";
                    strSql += "         ," + Conversions.ToString(_unineg);
                    strSql += "        ,'" + EscaparTexto(_itemgasto) + "'";
                    strSql += "        ,'" + EscaparTexto(_tipodocto) + "'";

                    strSql += " )";
                }

                // Success is judged only by the absence of an exception. Setting the flag
                // afterwards means a second Grabar on the same object updates instead of inserting
                // again.
                _bd.EjecutarSQL(strSql);

                _isondatabase = true;
                functionReturnValue = true;
            }
            catch (Exception)
            {
                functionReturnValue = false;
            }

            return functionReturnValue;
        }

        // Borrar
        public bool Borrar()
        {
            bool functionReturnValue = false;
            try
            {
                if (_isondatabase)
                {
                    string strSql = " DELETE cobMisBancos ";
                    strSql += " WHERE  codban = " + _codban;
                    strSql += " AND ctacorriente = '" + EscaparTexto(_ctacorriente) + "'";
                    _bd.EjecutarSQL(strSql);
                    functionReturnValue = true;
                }
                // Cleared even when nothing was deleted, so a later Grabar inserts. If EjecutarSQL
                // throws, this line is skipped and the flag keeps its value.
                _isondatabase = false;
            }
            catch (Exception)
            {
                functionReturnValue = false;
            }
            return functionReturnValue;
        }

        /// <summary>
        /// Returns the id_MisBancos of the row with the lowest codban, as a starting point for
        /// browsing.
        /// </summary>
        public int PrimerRegistro()
        {
            int retorno = 0;
            string strSql = " SELECT TOP (1) id_MisBancos FROM cobMisBancos ORDER BY codban";
            SqlDataReader dr = _bd.obtenerDatos(strSql);
            // Returns 0 when the table is empty or the id is null. This method has no try block,
            // so database errors reach the caller.
            if (dr.Read())
            {
                if ((dr["id_MisBancos"] != DBNull.Value))
                    retorno = Conversions.ToInteger(dr["id_MisBancos"]);
            }
            dr.Close();
            return retorno;
        }

        private string _codban;
        private string _nomban;
        private string _codsbif;
        private string _cuenta;
        private Int32 _ndepositos;
        private string _ctacorriente;
        private string _nomejecutivo;
        private string _fonoejecutivo;
        private decimal _saldoInicial;
        private string _mes;
        private string _agno;
        private string _cuentaafecha;
        private Int32 _unineg;
        private string _id_misbancos;
        private string _itemgasto;
        private string _tipodocto;

        // Base de datos
        private BD _bd;
        /// <summary>
        /// True when the fields correspond to an existing row; Leer and Grabar set it, and Borrar
        /// and a failed Leer clear it.
        /// </summary>
        private bool _isondatabase;
    }
}
