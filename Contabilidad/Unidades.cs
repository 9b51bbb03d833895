/*
 * Reads, saves and deletes one row of InvUnidadMedida keyed by coduni, and reports which modules
 * use that unit. Leer fills nomuni and abruni and records in _isondatabase whether the row exists.
 * Grabar and Borrar read that flag to choose UPDATE or INSERT and to decide whether to delete, so
 * the expected order is: set coduni, call Leer, change the other properties, then call Grabar or
 * Borrar. Every statement is built as text, run through the BD object, with each value passed
 * through Escapar.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data.SqlClient;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Contabilidad
{
    public class Unidades
    {
        /// <summary>
        /// Each instance keeps its own BD built from the given connection string, and every query
        /// and statement below runs through it.
        /// </summary>
        public Unidades(string strCon) => _bd = new BD(strCon);

        private string _coduni;
        private string _nomuni;
        private string _abruni;
        private BD _bd;
        /// <summary>
        /// True after Leer finds the row or after Grabar runs, and false after a failed Leer or any
        /// Borrar. It starts false, so Grabar on a new instance inserts.
        /// </summary>
        private bool _isondatabase;

        /// <summary>
        /// Doubles single quotes so a value stays inside its quoted literal: 12' becomes 12'' and
        /// the SQL reads '12'''. A null stays null and concatenates as an empty literal.
        /// </summary>
        private static string Escapar(string valor) => valor?.Replace("'", "''");

        /// <summary>
        /// The setter leaves _isondatabase untouched, so changing coduni after a successful Leer
        /// makes the next Grabar run an UPDATE against the new code.
        /// </summary>
        public string coduni
        {
            get
            {
                return _coduni;
            }

            set
            {
                _coduni = value;
            }
        }

        public string abruni
        {
            get
            {
                return _abruni;
            }

            set
            {
                _abruni = value;
            }
        }

        public string nomuni
        {
            get
            {
                return _nomuni;
            }

            set
            {
                _nomuni = value;
            }
        }

        public bool Leer()
        {
            bool function = false;
            string sql = " SELECT * FROM InvUnidadMedida ";
            sql = sql + "WHERE coduni = '" + Escapar(_coduni) + "'";

            var dr = _bd.obtenerDatos(sql, 45);
            if (dr.Read())
            {
                _nomuni = Conversions.ToString(dr["nomuni"]);
                _abruni = Conversions.ToString(dr["abruni"]);
                _isondatabase = true;
                function = true;
            }
            else
            {
                _isondatabase = false;
                function = false;
            }
    
            dr.Close();
            return function;
        }

        public bool Grabar()
        {
            string sql;
            if (_isondatabase)
            {
                sql = " UPDATE InvUnidadMedida ";
                sql = sql + " SET    nomuni      = '" + Escapar(_nomuni) + "'";
                sql = sql + "        ,abruni      = '" + Escapar(_abruni) + "'";
                sql = sql + " WHERE  coduni = '" + Escapar(_coduni) + "'";
            }
            else
            {
                sql = " INSERT INTO InvUnidadMedida (coduni, ";
                sql += "                      nomuni, ";
                sql += "                      abruni";
                sql += ")";
                sql = sql + " VALUES ( '" + Escapar(_coduni) + "'";
                sql = sql + "         ,'" + Escapar(_nomuni) + "'";
                sql = sql + "         ,'" + Escapar(_abruni) + "'";
                sql += " )";
            }

            // Grabar returns true whenever this call returns. The flag is set afterwards so that a
            // second Grabar updates the row instead of inserting it again.
            _bd.EjecutarSQL(sql, false, true);
            _isondatabase = true;
            return true;
        }

        public bool Borrar()
        {
            bool function = false;
            if (_isondatabase == true)
            {
                string sql;
                sql = " DELETE InvUnidadMedida ";
                sql = sql + " WHERE  coduni = '" + Escapar(_coduni) + "'";
                _bd.EjecutarSQL(sql, false, true);
                function = true;
            }
            // Cleared even when nothing was deleted, so a later Grabar inserts.
            _isondatabase = false;
            return function;
        }

        internal string Uso(int codcon)
        {
            string function;
            string sql;
            sql = "exec sp_InvUnidad_uso '0" + Escapar(_coduni) + "'";
            var dr = _bd.obtenerDatos(sql, 45);
            function = "";
            if (Information.IsNothing(dr))
            {
            }

            else
            {
                // Adds one bullet line for each module whose count in the first row is above zero.
                // For example, TOTVEN 3, TOTCOT 0 and TOTINV 1 give the Ventas line followed by
                // the Inventario line. A null reader or no rows gives an empty string.
                if (dr.HasRows)
                {
                    if (dr.Read())
                    {
                        if ((Conversions.ToInteger(dr["TOTVEN"]) > 0))
                            function += "* Sistema de Ventas\r\n";
                        if ((Conversions.ToInteger(dr["TOTCOT"]) > 0))
                            function += "* Cotizaciones\r\n";
                        if ((Conversions.ToInteger(dr["TOTINV"]) > 0))
                            function += "* Sistema de Inventario\r\n";
                     
                    }
                }

                dr.Close();
            }
            return function;
        }
    }
}
