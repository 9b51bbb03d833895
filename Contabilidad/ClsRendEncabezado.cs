/*
 * Loads, saves and deletes one rendEncabezado row, keyed by codigo. Leer fills the fields from the
 * table, guardar sends them to sp_rendEncabezado_Ins, and ultimaRendicion loads the highest stored
 * codigo into the same field. The _isondatabase flag ties these steps together: a successful Leer
 * or guardar sets it, and both delete methods issue their statement only while it is true. Values
 * are spliced into SQL text through the TextoSql and ValorSql helpers.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using Microsoft.VisualBasic;

namespace Contabilidad
{
    public class ClsRendEncabezado
    {
        private string _codigo;
        private DateTime _fecha;
        private string _descripcion;
        private string _fondo;
        private string _rutcolaborador;
        private string _tipofondo;
        private decimal _saldoporrendir;
        private decimal _totalrendicion;
        private decimal _diferencia;
        private string _estado;
        private string _loging;
        private DateTime _fecing;
        private string _logmod;
        private DateTime _fecmod;
        private int _nuevo;
        private int _tipoCompro;
        private int _numCompro;
        private DateTime _fecCompro;
        private int _contabilizado;
        /// <summary>
        /// Read from the idrindeonline column and sent as the last argument to
        /// sp_rendEncabezado_Ins.
        /// </summary>
        private string _idRindeOnline;

        private BD _bd;
        /// <summary>
        /// True after a Leer that found a row or a guardar that did not throw, and false after a
        /// Leer that found none. EliminarEncabezado and Eliminar only run their statements while it
        /// is true.
        /// </summary>
        private bool _isondatabase;
        public ClsRendEncabezado(string strCon) => _bd = new BD(strCon);

        /// <summary>
        /// Doubles apostrophes so a'b becomes a''b; null stays null.
        /// </summary>
        private static string TextoSql(string valor) => valor?.Replace("'", "''");

        /// <summary>
        /// Trimmed numeric text such as 42 or -3.50 goes bare, NULL in any letter case becomes the
        /// null literal, and everything else is escaped and quoted. So a tipofondo of 12 is sent as
        /// a number while AB is sent as 'AB'.
        /// </summary>
        private static string ValorSql(string valor)
        {
            var texto = Strings.Trim(valor);
            if (decimal.TryParse(texto, NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, out _)) return texto;
            if (string.Equals(texto, "NULL", StringComparison.OrdinalIgnoreCase)) return "NULL";
            return "'" + TextoSql(texto) + "'";
        }

        public string idRindeOnline
        {
            get => _idRindeOnline;
            set => _idRindeOnline = value;
        }
        public string codigo
        {
            get => _codigo;
            set => _codigo = value;
        }

        public DateTime fecha
        {
            get => _fecha;
            set => _fecha = value;
        }

        public string descripcion
        {
            get => _descripcion;
            set => _descripcion = value;
        }

        public string fondo
        {
            get => _fondo;
            set => _fondo = value;
        }

        public string rutcolaborador
        {
            get => _rutcolaborador;
            set => _rutcolaborador = value;
        }

        public string tipofondo
        {
            get => _tipofondo;
            set => _tipofondo = value;
        }

        public decimal saldoporrendir
        {
            get => _saldoporrendir;
            set => _saldoporrendir = value;
        }

        public decimal totalrendicion
        {
            get => _totalrendicion;
            set => _totalrendicion = value;
        }

        public decimal diferencia
        {
            get => _diferencia;
            set => _diferencia = value;
        }

        public string estado
        {
            get => _estado;
            set => _estado = value;
        }

        public string loging
        {
            get => _loging;
            set => _loging = value;
        }

        public DateTime fecing
        {
            get => _fecing;
            set => _fecing = value;
        }

        public string logmod
        {
            get => _logmod;
            set => _logmod = value;
        }

        public DateTime fecmod
        {
            get => _fecmod;
            set => _fecmod = value;
        }

        public int nuevo
        {
            get => _nuevo;
            set => _nuevo = value;
        }

        public int tipoCompro
        {
            get => _tipoCompro;
            set => _tipoCompro = value;
        }

        public int numCompro
        {
            get => _numCompro;
            set => _numCompro = value;
        }

        public DateTime fecCompro
        {
            get => _fecCompro;
            set => _fecCompro = value;
        }

        public int contabilizado
        {
            get => _contabilizado;
            set => _contabilizado = value;
        }

        /// <summary>
        /// Returns false without querying when codigo is null or empty, although the query text is
        /// built first. Otherwise it reads the first matching row. A DBNull column leaves its field
        /// at the earlier value instead of clearing it. The reader and the connection are closed on
        /// both the found and the not-found paths.
        /// </summary>
        public bool Leer()
        {
            bool Leer = false;
            string sqlencabezado = "SELECT * FROM rendEncabezado WHERE codigo = " + ValorSql(_codigo);
            if (!string.IsNullOrEmpty(_codigo))
            {
                SqlDataReader rdr;
                rdr = _bd.obtenerDatos(sqlencabezado, 45);
                if (rdr.Read())
                {
                    if (!Information.IsDBNull(rdr["fecha"])) _fecha = Convert.ToDateTime(rdr["fecha"]);
                    if (!Information.IsDBNull(rdr["descripcion"])) _descripcion = Convert.ToString(rdr["descripcion"]);
                    if (!Information.IsDBNull(rdr["fondo"])) _fondo = Convert.ToString(rdr["fondo"]);
                    if (!Information.IsDBNull(rdr["rutcolaborador"])) _rutcolaborador = Convert.ToString(rdr["rutcolaborador"]);
                    if (!Information.IsDBNull(rdr["tipofondo"])) _tipofondo = Convert.ToString(rdr["tipofondo"]);
                    if (!Information.IsDBNull(rdr["saldoporrendir"])) _saldoporrendir = Convert.ToDecimal(rdr["saldoporrendir"]);
                    if (!Information.IsDBNull(rdr["totalrendicion"])) _totalrendicion = Convert.ToDecimal(rdr["totalrendicion"]);
                    if (!Information.IsDBNull(rdr["diferencia"])) _diferencia = Convert.ToDecimal(rdr["diferencia"]);
                    if (!Information.IsDBNull(rdr["estado"])) _estado = Convert.ToString(rdr["estado"]);
                    // The tipcom, numcom and feccom columns feed the tipoCompro, numCompro and
                    // fecCompro fields.
                    if (!Information.IsDBNull(rdr["tipcom"])) _tipoCompro = Convert.ToInt32(rdr["tipcom"]);
                    if (!Information.IsDBNull(rdr["numcom"])) _numCompro = Convert.ToInt32(rdr["numcom"]);
                    if (!Information.IsDBNull(rdr["feccom"])) _fecCompro = Convert.ToDateTime(rdr["feccom"]);
                    if (!Information.IsDBNull(rdr["contabilizado"])) _contabilizado = Convert.ToInt32(rdr["contabilizado"]);
                    if (!Information.IsDBNull(rdr["idrindeonline"])) _idRindeOnline = Convert.ToString(rdr["idrindeonline"]);
                    if (!Information.IsDBNull(rdr["loging"])) _loging = Convert.ToString(rdr["loging"]);
                    if (!Information.IsDBNull(rdr["fecing"])) _fecing = Convert.ToDateTime(rdr["fecing"]);
                    if (!Information.IsDBNull(rdr["logmod"])) _logmod = Convert.ToString(rdr["logmod"]);
                    if (!Information.IsDBNull(rdr["fecmod"])) _fecmod = Convert.ToDateTime(rdr["fecmod"]);

                    _isondatabase = true;
                    Leer = true;
                }
                else
                {
                    _isondatabase = false;
                    Leer = false;
                }
                rdr.Close();
                _bd.CerrarBD();
            }
            return Leer;
        }

        /// <summary>
        /// Stores MAX(codigo) into codigo and returns a boxed bool. An aggregate without GROUP BY
        /// always yields one row, so the result is true even on an empty table. In that case the
        /// value is DBNull and codigo keeps its previous value.
        /// </summary>
        public object ultimaRendicion()
        {
            object ultRendicion;
            string sqlencabezado = "SELECT MAX(codigo) as codigo";
            sqlencabezado += " FROM rendEncabezado ";
            SqlDataReader rdr;
            rdr = _bd.obtenerDatos(sqlencabezado, 45);
            if (rdr.Read())
            {
                if (!Information.IsDBNull(rdr["codigo"])) _codigo = Convert.ToString(rdr["codigo"]);
                ultRendicion = true;
            }
            else
            {
                ultRendicion = false;
            }

            rdr.Close();
            _bd.CerrarBD();
            return ultRendicion;
        }

        /// <summary>
        /// Sends the header as positional arguments to sp_rendEncabezado_Ins, in the order the
        /// appends run. Exceptions become a false result, and only a run that does not throw marks
        /// the record as stored.
        /// </summary>
        public bool guardar()
        {
            bool guardar;
            try
            {
                string sqlencabezado;

                sqlencabezado = "sp_rendEncabezado_Ins ";
                sqlencabezado += ValorSql(_codigo);
                // The fecha property is concatenated directly, so it uses the current culture's
                // date text, as fecing and fecmod do below.
                sqlencabezado += ", '" + fecha + "'";
                sqlencabezado += ", '" + TextoSql(Strings.Trim(_descripcion)) + "'";
                sqlencabezado += ", " + ValorSql(_fondo);
                sqlencabezado += ", " + ValorSql(_rutcolaborador);
                sqlencabezado += ", " + ValorSql(_tipofondo);
                sqlencabezado += ", " + PrixusUtiles.DefaultValuesExtensions.F2_FormattedValue(_saldoporrendir);
                sqlencabezado += ", " + PrixusUtiles.DefaultValuesExtensions.F2_FormattedValue(_totalrendicion);
                sqlencabezado += ", " + PrixusUtiles.DefaultValuesExtensions.F2_FormattedValue(_diferencia);
                sqlencabezado += ", '" + Convert.ToString(_fecing).Trim() + "'";
                // The user comes from the global MdlVariables.login_id rather than the loging
                // field.
                sqlencabezado += ", '" + TextoSql(Strings.Trim(MdlVariables.login_id)) + "'";
                sqlencabezado += ", '" + Convert.ToString(_fecmod).Trim() + "'";
                sqlencabezado += ", " + Convert.ToString(_nuevo).Trim();
                // estado and idRindeOnline go through ValorSql, so a numeric value is sent
                // unquoted and the text NULL as a SQL null.
                sqlencabezado += ", " + ValorSql(_estado);
                sqlencabezado += ", " + ValorSql(_idRindeOnline);

                _bd.EjecutarSQL(sqlencabezado, false, true);
                _isondatabase = true;
                guardar = true;
            }
            catch (Exception ex)
            {
                guardar = false;
            }

            return guardar;
        }
        /// <summary>
        /// Deletes the row straight from rendEncabezado, bypassing sp_rendEncabezado_del, and only
        /// when a prior Leer or guardar marked it as stored. The flag is set true afterwards in
        /// every case, so a second call runs the delete even when the first did not.
        /// </summary>
        public bool EliminarEncabezado()
        {
            bool Eliminar = false;
            if (_isondatabase)
            {
                var Sqlencabezado = "DELETE FROM rendEncabezado WHERE codigo= " + ValorSql(_codigo);
                _bd.EjecutarSQL(Sqlencabezado, false, true);
                Eliminar = true;
            }
            _isondatabase = true;
            return Eliminar;
        }
        /// <summary>
        /// Uses the same gating as EliminarEncabezado but deletes through sp_rendEncabezado_del, so
        /// what else goes with the header is decided on the server. Returns true only when the
        /// statement was issued.
        /// </summary>
        public bool Eliminar()
        {
            bool Eliminar = false;
            if (_isondatabase)
            {
                var Sqlencabezado = "sp_rendEncabezado_del " + ValorSql(_codigo);
                _bd.EjecutarSQL(Sqlencabezado, false, true);
                Eliminar = true;
            }
            _isondatabase = true;
            return Eliminar;
        }

        /// <summary>
        /// Takes the same ten filter keys as ClsRendDetalle.grilla_Detalle, all required and all
        /// sent as quoted text, so one dictionary can drive both the header and the detail grids.
        /// </summary>
        public DataSet grilla_Encabezado(Dictionary<string, string> filtro)
        {
            var sql = "  sp_rend_grillaRendicionEnc ";
            sql += " '" + TextoSql(filtro["fecIni"]) + "'";
            sql += ", '" + TextoSql(filtro["FecFin"]) + "'";
            sql += ", '" + TextoSql(filtro["rut"]) + "'";
            sql += ", '" + TextoSql(filtro["fondo"]) + "'";
            sql += ", '" + TextoSql(filtro["tipofondo"]) + "'";
            sql += ", '" + TextoSql(filtro["estadoConta"]) + "'";
            sql += ", '" + TextoSql(filtro["estado"]) + "'";
            sql += ", '" + TextoSql(filtro["cuenta"]) + "'";
            sql += ", '" + TextoSql(filtro["uninegocio"]) + "'";
            sql += ", '" + TextoSql(filtro["item"]) + "'";

            _bd.SetSentencia(sql);
            return _bd.ObtenerDataset();
        }

    }
}
