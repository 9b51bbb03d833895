/*
 * Loads, saves and deletes one tax row in the VenImpuestos table through the BD helper built from
 * the connection string, keyed by its string code. Leer sets the flag that says whether the row
 * exists, Grabar reads that flag to choose UPDATE or INSERT, and Borrar clears it, so Leer is
 * normally called before Grabar on an existing code. Every value placed in the SQL passes through
 * SqlTexto.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public class ClsImpuestos
    {

        string _codigo;
        string _descripcion;
        string _valor;

        // Funciones de BD 
        BD _bd;
        /// <summary>
        /// True after Leer finds the row or after Grabar, false after a Leer that finds nothing or
        /// after Borrar; a new instance starts false, so Grabar on it inserts.
        /// </summary>
        bool _isondatabase;

        //Inicializar la base de datos
        public ClsImpuestos(string strCon)
        {
            _bd = new BD(strCon);
        }

        public string codigo
        {
            get { return _codigo; }
            set { _codigo = value; }
        }

        public string valor
        {
            get { return _valor; }
            set { _valor = value; }
        }

        public string descripcion
        {
            get { return _descripcion; }
            set { _descripcion = value; }
        }

        /// <summary>
        /// Returns true and fills descripcion and valor when a row with the current codigo exists;
        /// when codigo is null or empty it returns false without querying, and the existence flag
        /// keeps its previous value.
        /// </summary>
        public Boolean Leer()
        {
            Boolean retVal = default(Boolean);

            string SQL = " SELECT * FROM VenImpuestos ";
            // The statement is built even when codigo is empty, but it is only sent after the
            // check below.
            SQL = SQL + "WHERE codigo = '" + SqlTexto(_codigo) + "'";

            if (!string.IsNullOrEmpty(_codigo))
            {
                System.Data.SqlClient.SqlDataReader myReader = _bd.obtenerDatos(SQL, 45);

                if (myReader.Read())
                {
                    // A NULL column leaves the field as it was, so values set before the call, or
                    // read by an earlier Leer, survive.
                    if (!Information.IsDBNull(myReader["descripcion"]))
                        _descripcion = Conversions.ToString(myReader["descripcion"]);

                    if (!Information.IsDBNull(myReader["valor"]))
                        _valor = Conversions.ToString(myReader["valor"]);


                    _isondatabase = true;
                    retVal = true;
                }
                else
                {
                    _isondatabase = false;
                    retVal = false;
                }
                // The reader is closed before CerrarBD, and both run only on the path that opened
                // them.
                myReader.Close();
                _bd.CerrarBD();
            }

            return retVal;
        }

        public bool Grabar()
        {
            string SQL;

            // Without a prior successful Leer the flag is false, and an existing codigo is sent as
            // an INSERT rather than an UPDATE.
            if (_isondatabase)
            {
                SQL = " UPDATE VenImpuestos ";
                SQL = SQL + " SET    descripcion = '" + SqlTexto(_descripcion) + "'";
                SQL = SQL + "       ,valor = '" + SqlTexto(_valor) + "'";
                SQL = SQL + " WHERE  codigo = '" + SqlTexto(_codigo) + "'";
            }
            else
            {
                SQL = " INSERT INTO VenImpuestos (codigo ";
                SQL += "                   ,descripcion ";
                SQL += "                   ,valor ";
                SQL += ")";
                SQL = SQL + " VALUES ( '" + SqlTexto(_codigo) + "'";
                SQL = SQL + "         ,'" + SqlTexto(_descripcion) + "'";
                SQL = SQL + "         ,'" + SqlTexto(_valor) + "'";
                SQL += " )";
            }

            // The flag is set whatever EjecutarSQL reports, so a second Grabar on the same
            // instance issues an UPDATE; the method always returns true.
            _bd.EjecutarSQL(SQL, false, true);
            _isondatabase = true;

            return true;
        }

        /// <summary>
        /// Deletes the row only when it is known to exist, and returns whether a delete was sent.
        /// After the call _isondatabase is false either way, so a following Grabar takes the INSERT
        /// path.
        /// </summary>
        public bool Borrar()
        {
            bool retVal = default(bool);
            if (_isondatabase)
            {
                string SQL = " DELETE VenImpuestos ";
                SQL = SQL + " WHERE  codigo = '" + SqlTexto(_codigo) + "'";
                _bd.EjecutarSQL(SQL, false, true);
                retVal = true;
            }
            _isondatabase = false;

            return retVal;
        }

        /// <summary>
        /// Doubles each single quote so the text can sit inside a quoted SQL literal, and turns
        /// null into an empty string; for example a'b becomes a''b, giving 'a''b' in the statement.
        /// </summary>
        private static string SqlTexto(string valor)
        {
            return valor == null ? "" : valor.Replace("'", "''");
        }

    }
}
