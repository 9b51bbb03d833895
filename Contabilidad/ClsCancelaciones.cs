/*
 * Records one payment against a sales document and reads balances back, using SQL text that is
 * built by string concatenation from the object's fields and run through a single BD instance.
 * Callers set the properties first and then call one operation. Grabar and Borrar call insert and
 * delete stored procedures, update adds an amount to an existing cobPagoDocumentos row, and
 * updatefpago changes the form of payment. pago_con_anticipo and pagoconexcedentes may first write
 * deposit data, then call a procedure and copy the returned debe and saldo into fields. Failures
 * are caught and reported as false, or as 0 from the two query methods.
 */
using System;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad {
    public class ClsCancelaciones {
        private string _id;
        private decimal _saldo;
        private int _rut;
        private decimal _excedente;
        private int _fpago;
        private decimal _monto;
        private string _serie;
        private int _ndocumento;
        private DateTime _fecha;
        private string _dv;
        private int _tippag;
        private string _banco;
        private int _tipo;
        private DateTime _fechamov;

        private string _c;
        private int _tipondcto;

        private int _id_excedente;
        private decimal _debe;
        private decimal _saldoexcedente;
        private decimal _totpag;

        private string _numerodep;
        private DateTime _fechadep;
        private int _bancodep;
        private string _cdeposito;
        private string _foliodep;

        /// <summary>
        /// Backing text for the due date; it is sent quoted and as-is by Grabar, so it must already
        /// be in a format the database accepts.
        /// </summary>
        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)] private string _FechaVencimiento;

        /// <summary>
        /// Created once in the constructor from the connection string and shared by every query and
        /// command in the class.
        /// </summary>
        private BD _bd;

        // Variable para guardar el valor de la fecha venc
        public string FechaVencimiento {
            get { return _FechaVencimiento; }
            set { _FechaVencimiento = value; }
        }

        public ClsCancelaciones(string strCon) {
            // Default due date, so Grabar always has a value to send when the caller never sets
            // FechaVencimiento.
            this.FechaVencimiento = "1900-01-01 00:00:00"; // Inicializar fechavenc
            _bd = new BD(strCon);
        }

        /// <summary>
        /// Doubles each single quote so the value can sit inside a '...' SQL literal; for example
        /// O'Higgins becomes O''Higgins. Null is returned unchanged.
        /// </summary>
        private static string Texto(string valor) {
            return valor == null ? null : valor.Replace("'", "''");
        }

        /// <summary>
        /// Passes the text through unchanged only if it parses as a decimal in invariant culture,
        /// allowing surrounding spaces, a sign and a '.' point but no thousands separator or
        /// exponent. " -12.5 " passes as written, while "1,5" or "1e3" throws InvalidCastException,
        /// which every caller catches and turns into false or 0. Null or empty is returned
        /// unchanged without a check.
        /// </summary>
        private static string Numero(string valor) {
            if (string.IsNullOrEmpty(valor)) {
                return valor;
            }
            decimal n;
            var estilo = System.Globalization.NumberStyles.AllowLeadingWhite | System.Globalization.NumberStyles.AllowTrailingWhite | System.Globalization.NumberStyles.AllowLeadingSign | System.Globalization.NumberStyles.AllowDecimalPoint;
            if (!decimal.TryParse(valor, estilo, System.Globalization.CultureInfo.InvariantCulture, out n)) {
                throw new InvalidCastException();
            }
            return valor;
        }

        public string c {
            get { return _c; }
            set { _c = value; }
        }

        public int tipondcto {
            get { return _tipondcto; }
            set { _tipondcto = value; }
        }

        // para guardar

        public int tipo {
            get { return _tipo; }
            set { _tipo = value; }
        }

        public int tippag {
            get { return _tippag; }
            set { _tippag = value; }
        }

        public string banco {
            get { return _banco; }
            set { _banco = value; }
        }

        public string ID {
            get { return _id; }
            set { _id = value; }
        }

        // datos que se guardan 
        public string rut {
            // Kept as an int: the setter converts with Conversions.ToInteger, so non-numeric text
            // throws when it is assigned, not when SQL is built. The getter gives back only the
            // digits, and after borrarmemoria it returns "0".
            get { return Conversions.ToString(_rut); }
            set { _rut = Conversions.ToInteger(value); }
        }

        public decimal saldo {
            get { return _saldo; }
            set { _saldo = value; }
        }

        public string dv {
            get { return _dv; }
            set { _dv = value; }
        }

        public decimal excedente {
            get { return _excedente; }
            set { _excedente = value; }
        }

        public int fpago {
            get { return _fpago; }
            set { _fpago = value; }
        }

        public decimal monto {
            get { return _monto; }
            set { _monto = value; }
        }

        public string serie {
            get { return _serie; }
            set { _serie = value; }
        }

        public int ndocumento {
            get { return _ndocumento; }
            set { _ndocumento = value; }
        }

        public DateTime fecha {
            get { return _fecha; }
            set { _fecha = value; }
        }

        public DateTime fechamov {
            get { return _fechamov; }
            set { _fechamov = value; }
        }

        public int id_excedente {
            get { return _id_excedente; }
            set { _id_excedente = value; }
        }

        public decimal saldoexcedente {
            get { return _saldoexcedente; }
            set { _saldoexcedente = value; }
        }

        public decimal debe {
            get { return _debe; }
            set { _debe = value; }
        }

        public decimal totpag {
            get { return _totpag; }
            set { _totpag = value; }
        }

        // anticipos

        public string numerodep {
            get { return _numerodep; }
            set { _numerodep = value; }
        }

        public DateTime fechadep {
            get { return _fechadep; }
            set { _fechadep = value; }
        }

        public int bancodep {
            get { return _bancodep; }
            set { _bancodep = value; }
        }

        public string cdeposito {
            get { return _cdeposito; }
            set { _cdeposito = value; }
        }

        public string foliodep {
            get { return _foliodep; }
            set { _foliodep = value; }
        }

        /// <summary>
        /// Needs _id_excedente, _ndocumento, _rut, _tipo and _fechamov to be set. When a deposit
        /// bank is given, the anticipos row is updated first, and a failure there stops the method
        /// before the procedure runs. The first returned row overwrites _debe and _saldoexcedente;
        /// a DBNull column leaves the previous value in place. A result with no rows still returns
        /// true.
        /// </summary>
        public bool pago_con_anticipo() {
            bool functionReturnValue;

            // primero debe venir del panico de anticipos
            // y enseguia actualizar estos datos en la tabla de anticipos

            functionReturnValue = false;

            // The deposit update is a separate statement and is not undone if the procedure call
            // that follows fails.
            if (_bancodep > 0) {
                if (!actualiza_anticipo()) {
                    return functionReturnValue;
                }
            }

            try {
                string sql = ("sp_Pago_con_Anticipo");
                sql = sql + " " + Conversions.ToString(_id_excedente);
                sql = sql + " ," + Conversions.ToString(_ndocumento);
                sql = sql + ", " + Conversions.ToString(_rut);
                sql = sql + ", " + Conversions.ToString(_tipo);
                // The movement date is quoted text from Conversions.ToString, not the fixed
                // pattern that Grabar uses for _fecha.
                sql = sql + ", '" + Conversions.ToString(_fechamov) + "' ";
                SqlDataReader datos = _bd.obtenerDatos(sql, 45);

                if (datos.Read()) {
                    if (!Information.IsDBNull(datos["debe"])) {
                        _debe = Conversions.ToDecimal(datos["debe"]);
                    }
                    if (!Information.IsDBNull(datos["saldo"])) {
                        _saldoexcedente = Conversions.ToDecimal(datos["saldo"]);
                    }
                }

                datos.Close();
                functionReturnValue = true;

            }
            catch (Exception ex) {
                functionReturnValue = false;

            }

            return functionReturnValue;
        }

        /// <summary>
        /// Writes the deposit fields to the anticipos row whose id_anticipo equals _id_excedente.
        /// The same field serves as the excedente id in actualiza_excedente.
        /// </summary>
        private bool actualiza_anticipo() {
            bool functionReturnValue;

            functionReturnValue = false;

            try {

                string sql = ("update anticipos set ");
                sql = sql + " bancodep = " + Conversions.ToString(_bancodep);
                sql = sql + ", numerodep = '" + Texto(_numerodep) + "' ";
                sql = sql + ", fechadep = '" + Conversions.ToString(_fechadep) + "' ";
                sql = sql + ", cdeposito = '" + Texto(_cdeposito) + "' ";
                sql = sql + ", depositado = '" + Texto(cdeposito) + "' ";
                sql = sql + " where id_anticipo = " + Conversions.ToString(_id_excedente);

                // The update goes through obtenerDatos, and the reader is closed straight away
                // because no rows are expected.
                SqlDataReader datos = _bd.obtenerDatos(sql, 45);
                datos.Close();
                functionReturnValue = true;

            }
            catch (Exception ex) {
                functionReturnValue = false;

            }

            return functionReturnValue;
        }



        /// <summary>
        /// Follows the same steps as pago_con_anticipo but targets excedentes: deposit data goes to
        /// pagodocumentos, and sp_pagoconexcedentes also receives _dv. Its argument order is
        /// different: document number first, then rut, dv, tipo, id_excedente and fechamov.
        /// </summary>
        public bool pagoconexcedentes() {
            bool functionReturnValue;

            functionReturnValue = false;

            if (_bancodep > 0) {
                if (!actualiza_excedente()) {
                    return functionReturnValue;
                }
            }

            try {
                string sql = ("sp_pagoconexcedentes");
                // Arguments are positional, so this order has to match the procedure's parameter
                // list.
                sql = sql + " " + Conversions.ToString(_ndocumento);
                sql = sql + ", " + Conversions.ToString(_rut);
                sql = sql + ", '" + Texto(_dv) + "' ";
                sql = sql + ", " + Conversions.ToString(_tipo);
                sql = sql + " , " + Conversions.ToString(_id_excedente);
                sql = sql + " , '" + Conversions.ToString(_fechamov) + "' ";
                SqlDataReader datos = _bd.obtenerDatos(sql, 45);


                if (datos.Read()) {
                    if (!Information.IsDBNull(datos["debe"])) {
                        _debe = Conversions.ToDecimal(datos["debe"]);
                    }
                    if (!Information.IsDBNull(datos["saldo"])) {
                        _saldoexcedente = Conversions.ToDecimal(datos["saldo"]);
                    }
                }

                datos.Close();
                functionReturnValue = true;

            }
            catch (Exception ex) {
                functionReturnValue = false;

            }

            return functionReturnValue;
        }

        /// <summary>
        /// Like actualiza_anticipo, but it targets pagodocumentos by id and also stores foliodep,
        /// which is checked by Numero before it is inserted unquoted.
        /// </summary>
        private bool actualiza_excedente() {
            bool functionReturnValue;

            functionReturnValue = false;

            try {

                string sql = ("UPDATE pagodocumentos SET ");
                sql = sql + " bancodep = " + Conversions.ToString(_bancodep);
                sql = sql + ", numerodep = '" + Texto(_numerodep) + "' ";
                sql = sql + ", fechadep = '" + Conversions.ToString(_fechadep) + "' ";
                sql = sql + ", cdeposito = '" + Texto(_cdeposito) + "' ";
                sql = sql + ", foliodep = " + Numero(_foliodep);
                sql = sql + " WHERE id = " + Conversions.ToString(_id_excedente);

                SqlDataReader datos = _bd.obtenerDatos(sql, 45);
                functionReturnValue = true;
                datos.Close();

            }
            catch (Exception ex) {
                functionReturnValue = false;

            }

            return functionReturnValue;
        }

        /// <summary>
        /// Adds _monto to the stored amount instead of replacing it, so calling this twice adds the
        /// amount twice. It returns true whenever EjecutarSQL does not throw, whatever number of
        /// rows matched.
        /// </summary>
        public bool update() {
            bool functionReturnValue;

            functionReturnValue = false;

            try {

                // y el segundo update haraa la actualizacion de la tabla de cobPagoDocumentos

                // En resumen el debo del pago se guardara en cobpagodocumentos y si existe 
                // excedente el guardado estaria en Pagodocumentos y su excedente se actualizaria aca

                string sql = ("UPDATE cobPagoDocumentos SET");
                // Invariant culture keeps '.' as the decimal point: 1500.75 is written as 1500.75
                // whatever the machine's culture is.
                sql = sql + " monto = monto + " + _monto.ToString(System.Globalization.CultureInfo.InvariantCulture);
                sql = sql + " WHERE serie = '" + Texto(_serie) + "' ";
                sql = sql + " AND banco = " + Numero(_banco);
                sql = sql + " AND ndcto = " + Conversions.ToString(_ndocumento);
                // The row's tipondcto column is matched against _tipo, not against the tipondcto
                // property.
                sql = sql + " AND tipondcto = " + Conversions.ToString(_tipo);
                sql = sql + " AND rut = " + Conversions.ToString(_rut);

                _bd.EjecutarSQL(sql, false, true);
                functionReturnValue = true;

            }
            catch (Exception ex) {
                functionReturnValue = false;

            }

            return functionReturnValue;
        }

        /// <summary>
        /// Runs the select through EjecutarSQL and keeps no result in any field; true means only
        /// that no exception was thrown.
        /// </summary>
        public bool leer() {
            bool functionReturnValue;

            try {

                string sql = ("select monto, serie, banco, ndcto, tipondcto, rut from  cobPagoDocumentos ");


                _bd.EjecutarSQL(sql, false, true);
                functionReturnValue = true;

            }
            catch (Exception ex) {
                functionReturnValue = false;

            }

            return functionReturnValue;
        }

        /// <summary>
        /// Needs _id, which must pass Numero, and _fpago. Only the fpago column of that one row is
        /// changed.
        /// </summary>
        public bool updatefpago() {
            bool functionReturnValue;

            try {

                string sql = ("UPDATE cobpagodocumentos SET");
                sql = sql + " fpago = " + Conversions.ToString(_fpago);
                sql = sql + " WHERE id = " + Numero(_id);
                _bd.EjecutarSQL(sql, false, true);
                functionReturnValue = true;

            }
            catch (Exception ex) {
                functionReturnValue = false;

            }

            return functionReturnValue;
        }


        /// <summary>
        /// Inserts a payment row through sp_Venpagodocumentos_ins with positional arguments, so the
        /// order of the concatenations must follow the procedure's parameters. It uses every
        /// payment field plus the deposit fields and FechaVencimiento.
        /// </summary>
        public bool Grabar() {
            bool functionReturnValue;

            try {
                string sql = ("sp_Venpagodocumentos_ins ");
                sql = sql + "" + Numero(_id);
                sql = sql + " , " + Conversions.ToString(_ndocumento);
                sql = sql + " , " + Conversions.ToString(_fpago);
                // Amounts always use two decimals with '.': 1234.5 becomes 1234.50.
                sql = sql + " , " + _monto.ToString("F2", new System.Globalization.CultureInfo("en-US"));
                sql = sql + " , '" + Texto(_serie) + "' ";
                // Pattern year, month, day, then time, built with invariant culture, so the text
                // does not depend on the machine's regional settings.
                sql = sql + " , '" + _fecha.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) + "' ";
                sql = sql + ", " + Conversions.ToString(_rut);
                sql = sql + ", '" + Texto(_dv) + "' ";
                sql = sql + ", " + Conversions.ToString(_tippag);
                sql = sql + ", " + Numero(_banco);
                sql = sql + ", " + Conversions.ToString(_tipo);
                sql = sql + ", '" + Conversions.ToString(_fechamov) + "'";
                sql = sql + ", " + _totpag.ToString("F2", new System.Globalization.CultureInfo("en-US"));
                // anticipos
                sql = sql + ", " + Conversions.ToString(_bancodep);
                sql = sql + ", '" + Texto(_numerodep) + "' ";
                sql = sql + ", '" + Conversions.ToString(_fechadep) + "' ";
                sql = sql + ", '" + Texto(_cdeposito) + "' ";
                // A literal 0 comes before the folio: a null or empty foliodep sends 0, and "15"
                // sends 015, which SQL reads as 15.
                sql = sql + ", 0" + Numero(_foliodep);
                sql = sql + ", '" + Texto(this.FechaVencimiento) + "'"; // Nuevo campo para guardar la fecha de venc.

                _bd.EjecutarSQL(sql, false, true);
                functionReturnValue = true;

            }
            catch (Exception ex) {
                functionReturnValue = false;

            }

            return functionReturnValue;
        }

        /// <summary>
        /// Deletes through sp_Venpagodocumentos_del, keyed by id, banco, serie, rut and _fecha.
        /// Here _fecha is sent through Conversions.ToString, not through Grabar's fixed pattern.
        /// </summary>
        public bool Borrar() {
            bool functionReturnValue;

            try {
                string sql = ("sp_Venpagodocumentos_del ");
                sql = sql + " " + Numero(_id);
                sql = sql + ", " + Numero(banco);
                sql = sql + ", '" + Texto(serie) + "' ";
                sql = sql + ", " + Conversions.ToString(_rut);
                sql = sql + ", '" + Conversions.ToString(_fecha) + "' ";
                _bd.EjecutarSQL(sql, false, true);
                functionReturnValue = true;

            }
            catch (Exception ex) {
                functionReturnValue = false;

            }

            return functionReturnValue;
        }

        /// <summary>
        /// Clears only the core payment fields so the object can hold the next payment. tipo,
        /// fechamov, the excedente, debe and totpag fields, the deposit fields, c, tipondcto and
        /// FechaVencimiento keep their values. It always returns true.
        /// </summary>
        public bool borrarmemoria() {
            _id = null;
            _saldo = 0m;
            _excedente = 0m;
            _fpago = 0;
            _ndocumento = 0;
            _monto = 0m;
            _serie = null;
            _fecha = DateTime.MinValue;
            _rut = 0;
            _dv = null;
            _tippag = 0;
            _banco = null;
            return true;
        }

        /// <summary>
        /// Works from its arguments, not from the fields. The subquery subtracts the sum of
        /// pagodocumentos amounts for the same document, rut and type from debe. When there are no
        /// payments, SUM is null, so the difference is null and coalesce falls back to debe.
        /// Example: debe 1000 with payments of 300 and 200 gives 500; with no payments it gives
        /// 1000. The result is converted to int, so a fractional part is not kept.
        /// </summary>
        public int Leesaldo(int documento, int ltipo, int lrut, string ldv) {
            try {
                // documentos VENTAS
                string sql = (" SELECT coalesce(documentos.debe - (SELECT SUM(monto) FROM pagodocumentos WHERE ndcto = " + Conversions.ToString(documento));
                sql = sql + " AND rut = " + Conversions.ToString(lrut);
                sql = sql + " AND tipondcto = " + Conversions.ToString(ltipo) + "  ),documentos.debe) FROM VenDocumentos WHERE numero = " + Conversions.ToString(documento);
                sql = sql + " AND tipo = " + Conversions.ToString(ltipo);
                sql = sql + " AND rut = " + Conversions.ToString(lrut);
                sql = sql + " AND dv = '" + Texto(ldv) + "'";

                var datos = _bd.obtenerDatos(sql, 45);

                // The reader is closed on both paths before returning. A missing row, a null value
                // or any exception all end in 0, the same value as a real zero balance.
                if (datos.Read())
                    if (!Information.IsDBNull(datos[0])) {
                        var resultado = Conversions.ToInteger(datos[0]);
                        datos.Close();
                        return resultado;
                    }

                datos.Close();

            }
            catch (Exception ex) {
            }

            return 0;
        }

        /// <summary>
        /// Counts pagodocumentos rows with the given serie, banco and rut. It returns 0 both when
        /// none exist and when the query fails.
        /// </summary>
        public int Leepagos(string serie, int banco, int rut) {
            try {

                string sql = "SELECT COUNT(*) FROM pagodocumentos WHERE serie = '" + Texto(serie) + "' AND banco = " + Conversions.ToString(banco) + " AND rut = " + Conversions.ToString(rut);
                var datos = _bd.obtenerDatos(sql, 45);

                if (datos.Read())
                    if (!Information.IsDBNull(datos[0])) {
                        var resultado = Conversions.ToInteger(datos[0]);
                        datos.Close();
                        return resultado;
                    }

                datos.Close();

            }
            catch (Exception ex) {
            }

            return 0;
        }
    }

}
