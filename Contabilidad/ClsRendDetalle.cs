/*
 * Holds one rendDetalle row and turns its fields into SQL text, which runs through a BD built from
 * the constructor's connection string. Callers fill the properties and then call guardar to send
 * one line to sp_rendDetalle_Ins. CargaDetalle, EliminarDetalle and Eliminar read or delete by the
 * codigorendicion key, and grilla_Detalle reads through a filter dictionary. Every value is
 * spliced into the statement text, so TextoSql and ValorSql decide how each value is quoted.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using Microsoft.VisualBasic;

namespace Contabilidad
{
    public class ClsRendDetalle
    {
        private string _codigorendicion;
        private int _linea;
        private int _tipodoc;
        private long _numdoc;
        private int _concepto;
        private string _nomconcepto;
        private string _uninegocio;
        private string _item;
        private decimal _monto;
        private string _cuenta;
        private string _nomcuenta;
        private string _loging;
        private DateTime _fecing;
        private string _logmod;
        private DateTime _fecmod;
        private int _nuevo;
        private string _idlinea;
        private int _rutdoc;
        private string _urlImagen;
        private int _numot;
        private string _titulo;
        private bool _reembolsable;
        /// <summary>
        /// Created once per instance; every method sends its statement through it.
        /// </summary>
        private BD _bd;
        private bool _isondatabase;
        public ClsRendDetalle(string strCon) => _bd = new BD(strCon);

        /// <summary>
        /// Doubles each apostrophe so the value can sit inside a quoted SQL literal: a'b becomes
        /// a''b. A null input returns null, which concatenation writes as nothing.
        /// </summary>
        private static string TextoSql(string valor) => valor?.Replace("'", "''");

        /// <summary>
        /// Chooses the quoting for each value. Trimmed text that parses as a plain invariant
        /// decimal (sign and point allowed, no thousands separator or exponent) goes in bare, and
        /// the word NULL in any letter case becomes the null literal. Anything else is escaped and
        /// quoted. So ' -12.5 ' gives -12.5, null gives NULL, 1,5 gives '1,5', and 007 passes bare
        /// as 007.
        /// </summary>
        private static string ValorSql(string valor)
        {
            var texto = Strings.Trim(valor);
            if (decimal.TryParse(texto, NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, out _)) return texto;
            if (string.Equals(texto, "NULL", StringComparison.OrdinalIgnoreCase)) return "NULL";
            return "'" + TextoSql(texto) + "'";
        }

        public string codigorendicion
        {
            get => _codigorendicion;
            set => _codigorendicion = value;
        }

        public int linea
        {
            get => _linea;
            set => _linea = value;
        }

        public int tipodoc
        {
            get => _tipodoc;
            set => _tipodoc = value;
        }

        public long numdoc
        {
            get => _numdoc;
            set => _numdoc = value;
        }

        public int concepto
        {
            get => _concepto;
            set => _concepto = value;
        }

        public string nomconcepto
        {
            get => _nomconcepto;
            set => _nomconcepto = value;
        }

        public string uninegocio
        {
            get => _uninegocio;
            set => _uninegocio = value;
        }

        public string item
        {
            get => _item;
            set => _item = value;
        }

        public decimal monto
        {
            get => _monto;
            set => _monto = value;
        }

        public string cuenta
        {
            get => _cuenta;
            set => _cuenta = value;
        }

        public string nomcuenta
        {
            get => _nomcuenta;
            set => _nomcuenta = value;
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

        public string idlinea
        {
            get => _idlinea;
            set => _idlinea = value;
        }

        public int rutdoc
        {
            get => _rutdoc;
            set => _rutdoc = value;
        }

        public string urlImagen
        {
            get => _urlImagen;
            set => _urlImagen = value;
        }

        public int numot
        {
            get => _numot;
            set => _numot = value;
        }

        public string titulo
        {
            get => _titulo;
            set => _titulo = value;
        }
        public bool reembolsable
        {
            get => _reembolsable;
            set => _reembolsable = value;
        }

        /// <summary>
        /// Returns what sp_rendDetalle_sel yields for the current codigorendicion, which must be
        /// set first; a numeric-looking code is sent unquoted.
        /// </summary>
        public DataSet CargaDetalle()
        {
            var sqlDetalle = "sp_rendDetalle_sel " + ValorSql(_codigorendicion);
            _bd.SetSentencia(sqlDetalle);
            return _bd.ObtenerDataset();
        }

        /// <summary>
        /// Sends the fields as one positional argument list to sp_rendDetalle_Ins, so the order of
        /// the appends must match the procedure's parameters. Any exception from building or
        /// running the statement is swallowed and reported as false, and only a run that does not
        /// throw marks the record as stored.
        /// </summary>
        public bool guardar()
        {
            bool guardar;
            try
            {
                string sqlDetalle;

                sqlDetalle = "sp_rendDetalle_Ins ";
                sqlDetalle += ValorSql(_codigorendicion);
                sqlDetalle += ", " + Convert.ToString(_linea);
                sqlDetalle += ", " + Convert.ToString(_tipodoc);
                sqlDetalle += ", " + Convert.ToString(_numdoc);
                sqlDetalle += ", " + Convert.ToString(_concepto);
                sqlDetalle += ", " + ValorSql(_uninegocio);
                sqlDetalle += ", " + ValorSql(_item);
                sqlDetalle += ", " + PrixusUtiles.DefaultValuesExtensions.F2_FormattedValue(_monto);
                sqlDetalle += ", '" + TextoSql(_cuenta) + "'";
                sqlDetalle += ", '" + TextoSql(_nomcuenta) + "'";
                sqlDetalle += ", '" + TextoSql(_idlinea) + "'";
                // DateTime values are written with the current culture's default text, here and
                // for fecmod, so the server must accept that format.
                sqlDetalle += ", '" + Convert.ToString(_fecing).Trim() + "'";
                // The user written here is the global MdlVariables.login_id, not the loging
                // property.
                sqlDetalle += ", '" + TextoSql(Strings.Trim(MdlVariables.login_id)) + "'";
                sqlDetalle += ", '" + Convert.ToString(_fecmod).Trim() + "'";
                sqlDetalle += ", " + Convert.ToString(_nuevo).Trim();
                sqlDetalle += ", " + Convert.ToString(_rutdoc).Trim();
                sqlDetalle += ", '" + TextoSql(Strings.Trim(_urlImagen)) + "'";
                // The leading 0 is prepended to the number's text: numot 45 becomes 045, and 0
                // becomes 00.
                sqlDetalle += ", 0" + Convert.ToString(_numot).Trim();
                // A bool converts to True or False and is written without quotes.
                sqlDetalle += ", " + Convert.ToString(_reembolsable);
                sqlDetalle += ", '" + TextoSql(Strings.Trim(_titulo)) + "'";

                _bd.EjecutarSQL(sqlDetalle, false, true);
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
        /// Removes every line stored under the current codigorendicion. It returns true once
        /// EjecutarSQL returns without throwing, because that call's result is not checked.
        /// </summary>
        public bool EliminarDetalle()
        {
            bool Eliminar = false;
            var Sqldetalle = "DELETE FROM rendDetalle WHERE codigorendicion= " + ValorSql(_codigorendicion);

            _bd.EjecutarSQL(Sqldetalle, false, true);
            Eliminar = true;
            _isondatabase = true;
            return Eliminar;
        }

        /// <summary>
        /// Keeps only the first lines of the report: lineas 3 deletes rows with linea 4 and above
        /// and keeps 1 to 3, while lineas 0 deletes all positive line numbers. Like
        /// EliminarDetalle, it returns true whatever EjecutarSQL reports.
        /// </summary>
        public bool Eliminar(int lineas)
        {
            bool Eliminar = false;
            var Sqldetalle = "DELETE FROM rendDetalle WHERE codigorendicion= " + ValorSql(_codigorendicion);
            Sqldetalle = Sqldetalle + " AND linea > " + lineas;
            _bd.EjecutarSQL(Sqldetalle, false, true);
            Eliminar = true;
            _isondatabase = true;
            return Eliminar;
        }

        /// <summary>
        /// All ten keys must be present with this exact spelling, including FecFin with a capital
        /// F, or the indexer throws KeyNotFoundException. Each value is sent as quoted text in the
        /// order sp_rend_grillaRendicionDet expects.
        /// </summary>
        public DataSet grilla_Detalle(Dictionary<string, string> filtro)
        {
            var sql = "  sp_rend_grillaRendicionDet ";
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
