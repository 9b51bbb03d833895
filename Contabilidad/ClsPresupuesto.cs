/*
 * Holds fields for two tables. LeerGrupo reads one preGrupos row, chosen by periodo and codigo,
 * into nomgrupo, ctaitem, activo, item and unineg. Grabar, Borrar and Uso work on conItem, keyed
 * by coditem. Grabar chooses UPDATE or INSERT from _isondatabase, which LeerGrupo, Grabar, Borrar
 * and the isondatabase property all set, so the flag has to match the conItem row before a save.
 * Saved rows get MdlVariables.login_id, and an update also gets the server time.
 */
using System;
using System.Data.SqlClient;
using System.Globalization;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public class ClsPresupuesto
    {
        /// <summary>
        /// Key of the conItem row used by Grabar, Borrar and Uso. LeerGrupo does not fill it.
        /// </summary>
        private string _coditem;
        private string _nomgrupo;
        private string _ctaitem;
        private string _activo;
        private BD _bd;
        private bool _isondatabase;
        /// <summary>
        /// codigo and periodo select the preGrupos row in LeerGrupo. The conItem statements do not
        /// use them.
        /// </summary>
        private string _codigo;
        private string _periodo;
        private string _item;
        private string _unineg;

        public ClsPresupuesto(string strCon)
        {
            _bd = new BD(strCon);
        }

        /// <summary>
        /// Numeric text is written as a bare number, any other text is quoted with its quotes
        /// doubled, and null or empty comes back unchanged.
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

        // La clase no trae lector de conItem: FrmItem marca aqui el item elegido de su lista para que Grabar actualice.
        public bool isondatabase
        {
            get => _isondatabase;
            set => _isondatabase = value;
        }

        public string coditem
        {
            get
            {
                return _coditem;
            }
            set
            {
                _coditem = value;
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

        public string ctaitem
        {
            get
            {
                return _ctaitem;
            }
            set
            {
                _ctaitem = value;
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

        public string codigo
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

        public string item
        {
            get
            {
                return _item;
            }
            set
            {
                _item = value;
            }
        }

        public string unineg
        {
            get
            {
                return _unineg;
            }
            set
            {
                _unineg = value;
            }
        }

        public string periodo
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

        public bool LeerGrupo()
        {
            bool LeerGrupo;
            string sql;
            // TOP (1) keeps a single row if several match. loging, fecing, logmod and fecmod are
            // selected but are not copied into fields.
            sql = " SELECT TOP (1) periodo, codigo, descripcion, cuenta, activo,item,unineg, loging, fecing, logmod, fecmod";
            sql += " FROM preGrupos";
            // The literal 0 comes before the value, so periodo 5 gives "periodo =05", which SQL
            // reads as 5, and an empty periodo gives "periodo =0". codigo is built the same way.
            sql = sql + " WHERE periodo =0" + NumeroSql(_periodo);
            sql = sql + " AND codigo =0" + NumeroSql(_codigo);
            SqlDataReader dr;
            dr = _bd.obtenerDatos(sql, 45);
            if (dr.Read())
            {
                if (!Information.IsDBNull(dr["descripcion"]))
                    _nomgrupo = Conversions.ToString(dr["descripcion"]);
                // A null column leaves the matching field as it was.
                if (!Information.IsDBNull(dr["cuenta"]))
                    _ctaitem = Conversions.ToString(dr["cuenta"]);
                if (!Information.IsDBNull(dr["activo"]))
                    _activo = Conversions.ToString(dr["activo"]);
                if (!Information.IsDBNull(dr["item"]))
                    _item = Conversions.ToString(dr["item"]);
                if (!Information.IsDBNull(dr["unineg"]))
                    _unineg = Conversions.ToString(dr["unineg"]);
                // A found row marks the record present, and Grabar then treats it as an existing
                // conItem row keyed by coditem.
                _isondatabase = true;
                LeerGrupo = true;
            }
            else
            {
                _isondatabase = false;
                LeerGrupo = false;
            }

            dr.Close();
            return LeerGrupo;
        }

        public bool Grabar(bool sincod = false)
        {
            string sql;
            bool Grabar;
            if (_isondatabase)
            {
                sql = " UPDATE conItem ";
                // descripcion and cuenta come from nomgrupo and ctaitem. activo goes through
                // NumeroSql, so "1" is written without quotes.
                sql = sql + " SET    descripcion = '" + _nomgrupo?.Replace("'", "''") + "'";
                sql = sql + ",       cuenta = '" + _ctaitem?.Replace("'", "''") + "'";
                sql = sql + ",       activo = " + NumeroSql(_activo);
                // logmod takes MdlVariables.login_id as quoted text, and fecmod takes the database
                // server's clock through GETDATE().
                sql = sql + ",       logmod = '" + MdlVariables.login_id + "'";
                sql += ",       fecmod = GETDATE()";
                sql = sql + " WHERE   codigo = " + NumeroSql(_coditem);
            }
            else
            {
                // The INSERT writes the login into both loging and logmod. fecing and fecmod are
                // not listed, so they take whatever the table supplies for omitted columns.
                sql = " INSERT INTO conitem (codigo,descripcion ";
                sql += "                   ,cuenta";
                sql += "                   ,activo";
                sql += "                   ,loging";
                sql += "                   ,logmod";
                sql += ")";
                sql = sql + " VALUES ( " + NumeroSql(_coditem);
                sql = sql + "         ,'" + _nomgrupo?.Replace("'", "''") + "'";
                sql = sql + "         ,'" + _ctaitem?.Replace("'", "''") + "'";
                sql = sql + "         ," + NumeroSql(_activo);
                sql = sql + "         ,'" + MdlVariables.login_id + "'";
                sql = sql + "         ,'" + MdlVariables.login_id + "'";
                sql += " )";
            }

            Grabar = _bd.EjecutarSQL(sql, false, true);
            // If the save fails, the record is marked absent, so the next Grabar inserts.
            _isondatabase = Grabar;
            return Grabar;
        }
        /// <summary>
        /// Sends the DELETE only when the record is marked present and returns true without reading
        /// its result. The flag is cleared in every case.
        /// </summary>
        public bool Borrar()
        {
            bool Borrar = default;
            if (_isondatabase)
            {
                string sql = " DELETE conitem ";
                sql = sql + " WHERE  codigo = " + NumeroSql(_coditem);
                _bd.EjecutarSQL(sql, false, true);
                Borrar = true;
            }

            _isondatabase = false;
            return Borrar;
        }
        /// <summary>
        /// True only when the count of conComprobantes rows with item equal to coditem is above
        /// zero. A null reader or a zero count gives false.
        /// </summary>
        public bool Uso()
        {
            bool Uso = false;
            var sql = " select COUNT(numero) as Total from conComprobantes";
            sql = sql + " WHERE item = " + NumeroSql(_coditem);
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
                            // Closes the reader before this early exit, because the later close is
                            // skipped.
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
