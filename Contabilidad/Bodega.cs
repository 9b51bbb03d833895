/*
 * Maps one row of the InvBodega table, keyed by codbod, onto an object through a BD instance. Leer
 * loads it and marks it as stored. Grabar updates or inserts depending on that mark, and Borrar
 * deletes it. Uso asks a stored procedure where the code is referenced and returns a readable
 * list. Unlike the bank class, success here comes from the boolean that EjecutarSQL returns, not
 * from catching exceptions.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Data.SqlClient;

namespace Contabilidad
{
    public class Bodega
    {
        public Bodega(string strCon)
        {
            _bd = new BD(strCon);
        }

        public string codbod
        {
            get { return _codbod; }
            set { _codbod = value; }
        }
        public string nombod
        {
            get { return _nombod; }
            set { _nombod = value; }
        }
        public int tipo
        {
            get { return _tipo; }
            set { _tipo = value; }
        }

        private static string EscaparTexto(string valor)
        {
            return valor == null ? null : valor.Replace("'", "''");
        }

        /// <summary>
        /// Returns false without querying when codbod is null or empty, since
        /// Operators.CompareString treats null as equal to "", and in that case it leaves
        /// _isondatabase as it was.
        /// </summary>
        public bool Leer()
        {
            bool functionReturnValue = false;
            var strSql = " SELECT * FROM InvBodega ";
            strSql += "WHERE codbod = '" + EscaparTexto(_codbod) + "'";

            if (Operators.CompareString(_codbod, "", false) != 0)
            {
                var dr = _bd.obtenerDatos(strSql);
                if (dr.Read())
                {
                    _nombod = Conversions.ToString(dr["nombod"]);
                    _tipo = Conversions.ToInteger(dr["tipo"]);
                    _isondatabase = true;
                    functionReturnValue = true;
                }
                else
                {
                    _isondatabase = false;
                    functionReturnValue = false;
                }
                dr.Close();
                // The reader is closed and then the connection through CerrarBD after each lookup.
                _bd.CerrarBD();
            }
            return functionReturnValue;
        }
        /// grabar

        public bool Grabar()
        {
            string strSql;

            if (_isondatabase)
            {
                strSql = " UPDATE InvBodega ";
                strSql += " SET    nombod = '" + EscaparTexto(_nombod) + "'";
                strSql += ",        tipo = " + Conversions.ToString(_tipo);
                strSql += " WHERE  codbod = " + _codbod;

            }
            else
            {
                strSql = " INSERT INTO InvBodega (codbod ";
                strSql += "                   ,nombod ";
                strSql += "                   ,tipo ";
                strSql += ")";
                strSql += " VALUES ( " + _codbod;
                strSql += "         ,'" + EscaparTexto(_nombod) + "'";
                strSql += "         ," + Conversions.ToString(_tipo);
                strSql += " )";
            }

            if (_bd.EjecutarSQL(strSql))
            {
                _isondatabase = true;
                return true;
            }
            else
            {
                _isondatabase = false;
                return false;
            }
        }

        /// borrar


        public bool Borrar()
        {
            bool functionReturnValue = false;
            if (_isondatabase)
            {
                string strSql = " DELETE InvBodega ";
                strSql += " WHERE  codbod = " + _codbod;

                functionReturnValue = _bd.EjecutarSQL(strSql);
            }
            // The flag stays true only when the object was stored and the delete failed. A
            // successful delete or an object never stored leaves it false.
            _isondatabase = _isondatabase && !functionReturnValue;
            return functionReturnValue;
        }
        /// <summary>
        /// Returns one line ending in CRLF for each area whose count is above zero; for TOTVEN 3,
        /// TOTCOT 0 and TOTINV 1 it returns the Ventas line followed by the Inventario line.
        /// </summary>
        public string Uso(int codcon)
        {
            string functionReturnValue;
            string strSql = "exec sp_InvBodega_uso 0" + _codbod;
            var dr = _bd.obtenerDatos(strSql);
            functionReturnValue = "";
            // A null reader or an empty result yields "", which callers can take as the code being
            // unused.
            if (dr == null)
            {
            }
            else
            {
                if (dr.HasRows){
                    if (dr.Read()){
                    if (Conversions.ToInteger(dr["TOTVEN"]) > 0) functionReturnValue += "* Sistema de Ventas\r\n";
                    if (Conversions.ToInteger(dr["TOTCOT"]) > 0) functionReturnValue += "* Cotizaciones\r\n";
                        if (Conversions.ToInteger(dr["TOTINV"]) > 0) functionReturnValue += "* Sistema de Inventario\r\n";
                    }
                }
                dr.Close();
                _bd.CerrarBD();
            }
            return functionReturnValue;
        }

        private string _codbod;
        private string _nombod;
        private int _tipo;


        // Base de datos
        private BD _bd;
        private bool _isondatabase;
    }
}
