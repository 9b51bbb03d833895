/*
 * Keeps one business-unit row of conUnidadNegocio in memory and moves it to and from the database.
 * Most work goes through a BD helper built from the constructor's connection string. Leer loads
 * the row identified by codcen, and Grabar writes it back. The _isondatabase flag links them: a
 * successful Leer or Grabar sets it, and Borrar clears it. Grabar uses that flag to choose between
 * UPDATE and INSERT, so call Leer first for an existing unit. SQL is built by string
 * concatenation, with each text value run through Escapar.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Contabilidad
{
    public class UniNeg
    {
        public UniNeg(string strCon) => _bd = new BD(strCon);

        private string _codcen;
        private string _nomcen;
        private string _coment;
        private BD _bd;
        /// <summary>
        /// Choice between UPDATE and INSERT in Grabar, and the guard for Borrar. It starts false,
        /// so a fresh instance inserts.
        /// </summary>
        private bool _isondatabase;
        private string _ctacontable;
        private string _activo;
        private string _tipoAnalisis;
        private string _Analisis;
        private int _uninegRindeOnline;

        /// <summary>
        /// Doubles single quotes so a value can sit inside a '...' literal, for example O'Brien
        /// becomes O''Brien. A null stays null, and concatenation then turns it into an empty
        /// literal ''.
        /// </summary>
        private static string Escapar(string valor) => valor?.Replace("'", "''");

        public string codcen
        {
            get
            {
                return _codcen;
            }

            set
            {
                _codcen = value;
            }
        }

        public string nomcen
        {
            get
            {
                return _nomcen;
            }

            set
            {
                _nomcen = value;
            }
        }

        public string coment
        {
            get
            {
                return _coment;
            }

            set
            {
                _coment = value;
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

        public string activo
        {
            get
            {
                return _activo;
            }

            set
            {
                _activo = value;
            }
        }

        public string tipoAnalisis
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

        public string Analisis
        {
            get
            {
                return _Analisis;
            }

            set
            {
                _Analisis = value;
            }
        }

        public int uninegRindeOnline
        {
            get
            {
                return _uninegRindeOnline;
            }

            set
            {
                _uninegRindeOnline = value;
            }
        }

        /// <summary>
        /// Looks up codcen and copies the row into the fields. It returns true and marks the record
        /// as stored when a row is found, and false otherwise. The BD connection is closed in every
        /// case.
        /// </summary>
        public bool Leer()
        {
            bool function = default;
            string sql = " SELECT * FROM conUnidadNegocio ";
            sql = sql + "WHERE idunineg = '" + Escapar(_codcen) + "'";
    
            // When codcen is the empty string, no query runs and the method returns false.
            // _isondatabase is left unchanged.
            if (_codcen != "")
            {
                var dr = _bd.obtenerDatos(sql, 45);
                if (dr.Read())
                {
                    _nomcen = Conversions.ToString(dr["descripcion"]);
                    _coment = Conversions.ToString(dr["comentario"]);
                    // For these nullable columns, a NULL leaves the field at its previous value
                    // instead of clearing it.
                    if (!Information.IsDBNull(dr["ctacontable"]))
                        _ctacontable = Conversions.ToString(dr["ctacontable"]);
                    if (!Information.IsDBNull(dr["activo"]))
                        _activo = Conversions.ToString(dr["activo"]);
                    if (!Information.IsDBNull(dr["tipoAnalisis"]))
                        _tipoAnalisis = Conversions.ToString(dr["tipoAnalisis"]);
                    if (!Information.IsDBNull(dr["Analisis"]))
                        _Analisis = Conversions.ToString(dr["Analisis"]);

                    if (!Information.IsDBNull(dr["idUniNegRindeOnline"]))
                        _uninegRindeOnline = Conversions.ToInteger(dr["idUniNegRindeOnline"]);

                    _isondatabase = true;
                    function = true;
                }
                else
                {
                    _isondatabase = false;
                    function = false;
                }

                dr.Close();
            }

        _bd.CerrarBD();
            return function;
        }

        /// <summary>
        /// Sends an UPDATE when the record is known to be stored and an INSERT otherwise. A
        /// successful write sets _isondatabase, so a second Grabar on the same object updates
        /// instead of inserting again.
        /// </summary>
        public bool Grabar()
        {
            bool function;
            string sql;
            if (_isondatabase == true)
            {
                sql = " UPDATE conUnidadNegocio ";
                sql = sql + " SET    descripcion  = '" + Escapar(_nomcen) + "'";
                sql = sql + "       ,comentario  = '" + Escapar(_coment) + "'";
                sql = sql + ",       activo = '" + Escapar(_activo) + "'";
                sql = sql + ",      tipoanalisis = '" + Escapar(_tipoAnalisis) + "'";
                sql = sql + ",       analisis = '" + Escapar(_Analisis) + "'";
                // The UPDATE stamps the current login and GETDATE() as the modification data.
                sql = sql + "       ,logmod  = '" + Escapar(MdlVariables.login_id) + "'";
                sql += "       ,fecmod  = GETDATE()";
                // The unit id is written as an unquoted number, for example 7 becomes
                // "idUniNegRindeOnline = 7".
                sql = sql + ",       idUniNegRindeOnline = " + Conversions.ToString(_uninegRindeOnline) + "";
                sql = sql + " WHERE  idunineg  = '" + Escapar(_codcen) + "'";
            }
            else
            {
                sql = " INSERT INTO conUnidadNegocio (idunineg ";
                sql += "                   ,descripcion ";
                sql += "                   ,comentario ";
                sql += "                   ,activo";
                sql += "                   ,analisis";
                sql += "                   ,tipoanalisis";
                // A new row records the same login as both creator and modifier.
                sql += "                   ,loging ";
                sql += "                   ,logmod ";
                sql += "                   ,idUniNegRindeOnline ";
                sql += ")";
                sql = sql + " VALUES ( '" + Escapar(_codcen) + "'";
                sql = sql + "        ,'" + Escapar(_nomcen) + "'";
                sql = sql + "        ,'" + Escapar(_coment) + "'";
                sql = sql + "         ,'" + Escapar(_activo) + "'";
                sql = sql + "         ,'" + Escapar(_Analisis) + "'";
                sql = sql + "         ,'" + Escapar(_tipoAnalisis) + "'";
                sql = sql + "        ,'" + Escapar(MdlVariables.login_id) + "'";
                sql = sql + "        ,'" + Escapar(MdlVariables.login_id) + "'";
                sql = sql + "         ," + Conversions.ToString(_uninegRindeOnline) + "";
                sql += " )";
            }

            if (_bd.EjecutarSQL(sql, false, true) == true)
            {
                function = true;
                _isondatabase = true;
            }
            else
            {
                function = false;
            }

            return function;
        }

        /// <summary>
        /// A DELETE is sent only for a record marked as stored. The flag is then cleared either
        /// way, so a later Grabar inserts the unit again.
        /// </summary>
        public bool Borrar()
        {
            bool function = false;
            if (_isondatabase == true)
            {
                string sql;
                sql = " DELETE conUnidadNegocio ";
                sql = sql + " WHERE  idunineg = '" + Escapar(_codcen) + "'";
                _bd.EjecutarSQL(sql, false, true);
                function = true;
            }
            _isondatabase = false;
            return function;
        }

        /// <summary>
        /// Returns a list of the modules that use this unit, one "* name" line each. An empty
        /// string means no use was found or no reader came back.
        /// </summary>
        public string Uso()
        {
            string function;
            string sql;
            // The procedure receives "0" followed by the code, so codcen "12" is sent as '012'.
            sql = "exec sp_conUnidadNegocio_uso '0" + Escapar(_codcen) + "'";
            var dr = _bd.obtenerDatos(sql, 45);
            function = "";
            if (Information.IsNothing(dr))
            {
            }

            else
            {
                if (dr.HasRows)
                {
                    if (dr.Read())
                    {
                        // For example, TOTVEN 3, TOTCOT 0 and TOTINV 1 give "* Sistema de
                        // Ventas\r\n* Sistema de Inventario\r\n".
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

        /// <summary>
        /// Binds every unit, ordered by code, to the combo. The combo shows descripcion and returns
        /// idunineg as its selected value. Nothing is bound when the dataset holds no table.
        /// </summary>
        public bool Carga_Combo(ComboBox cmb)
        {
            bool function = default;
            string sql = "SELECT idunineg,descripcion FROM [conUnidadNegocio] ORDER BY idunineg";

            _bd.SetSentencia(sql);
            DataSet ds = _bd.ObtenerDataset();
            if ((ds.Tables.Count >= 1))
            {
                var withBlock = cmb;
                withBlock.DataSource = ds.Tables[0];
                withBlock.DisplayMember = "descripcion";
                withBlock.ValueMember = "idunineg";
            }
            return function;
        }


        /// <summary>
        /// Opens its own connection with MdlVariables.StrCon instead of the constructor's string,
        /// and returns every idunineg as an int in ascending order.
        /// </summary>
        internal List<int> ObtenerTodosLosIds()
        {
            List<int> lista = new List<int>();

            try
            {
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                {
                    string sql = @"SELECT idunineg FROM conUnidadNegocio ORDER BY idunineg";

                    using (SqlCommand cmd = new SqlCommand(sql, conn))
                    {
                        conn.Open();
                        using (SqlDataReader dr = cmd.ExecuteReader())
                        {
                            while (dr.Read())
                            {
                                // NULL ids are skipped. Each remaining id must convert to an int.
                                if (!Information.IsDBNull(dr["idunineg"]))
                                    lista.Add(Convert.ToInt32(dr["idunineg"]));
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Any error, including a non-numeric id, discards the ids already collected and
                // returns an empty list.
                lista = new List<int>();
            }

            return lista;
        }
    }
}
