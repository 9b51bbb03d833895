/*
 * Reads, writes and deletes one row of the InvFamilia table through BD, using the instance fields
 * as the row's columns. The usual order is to set codfam or nomfam, call Leer to load the row,
 * change properties, then call Grabar or Borrar. _isondatabase is the shared state across these
 * calls: Leer sets it from whether the row was found, and Grabar uses it to choose between UPDATE
 * and INSERT. After each write or delete, NotificarSync sends a JSON summary of the family to
 * ClsSyncMaestros.Notificar. FamEnUso asks a stored procedure whether the code is referenced
 * elsewhere.
 */
using System;
using System.Data;
using Microsoft.VisualBasic;

namespace Contabilidad
{
    public class Familias
    {
        private string _codfam;
        private string _nomfam;
        private Int64 _facturable;
        private Int64 _controlstock;
        private Int64 _validastock;
        private Int64 _exento;
        private BD _bd;
        /// <summary>
        /// False on a new instance, so Grabar inserts unless Leer found the row first. Leer and
        /// Grabar set it to true, and Borrar sets it to false.
        /// </summary>
        private bool _isondatabase;
        private Int64 _MateriaPrima;
        private Int64 _ProdTerminado;
        private Int64 _Deparatamento;
        private Int64 _validastocknp;
        private string _ctaproductoterminado;

        /// <summary>
        /// Only creates the BD wrapper with the given connection string. No query runs until one of
        /// the methods below is called.
        /// </summary>
        public Familias(string strCon)
        {
            _bd = new BD(strCon);
        }
        public String codfam
        {
            get { return _codfam; }
            set { _codfam = value; }
        }
        public String nomfam
        {
            get { return _nomfam; }
            set { _nomfam = value; }
        }
        public Int64 facturable
        {
            get { return _facturable; }
            set { _facturable = value; }
        }

        public Int64 controlstock
        {
            get { return _controlstock; }
            set { _controlstock = value; }
        }
        public Int64 validastock
        {
            get { return _validastock; }
            set { _validastock = value; }
        }
        public Int64 validastockNP
        {
            get { return _validastocknp; }
            set { _validastocknp = value; }
        }
        public Int64 exento
        {
            get { return _exento; }
            set { _exento = value; }
        }
        public Int64 MateriaPrima
        {
            get
            { return _MateriaPrima; }
            set
            { _MateriaPrima = value; }
        }
        public Int64 ProdTerminado
        {
            get
            { return _ProdTerminado; }
            set
            { _ProdTerminado = value; }
        }
        public Int64 Deparatamento
        {
            get
            { return _Deparatamento; }
            set
            { _Deparatamento = value; }
        }
        public string ctaproductoterminado
        {
            get
            { return _ctaproductoterminado; }
            set
            { _ctaproductoterminado = value; }
        }

        int _idcategoria_jumpseller;
        public int idcategoria_jumpseller
        {
            get { return _idcategoria_jumpseller; }
            set { _idcategoria_jumpseller = value; }
        }

        int _idcategoria_woocommerce;
        public int idcategoria_woocommerce
        {
            get { return _idcategoria_woocommerce; }
            set { _idcategoria_woocommerce = value; }
        }

        int _activaWooCommerce;
        int _activaJumpSeller;
        /// <summary>
        /// The flag is stored as int and exposed as text. The setter converts with Convert.ToInt32,
        /// so "1" becomes 1, null becomes 0, and non-numeric text throws FormatException.
        /// </summary>
        public string activaJumpSeller
        {
            get { return _activaJumpSeller.ToString(); }
            set { _activaJumpSeller = Convert.ToInt32(value); }
        }
        public string activaWooCommerce
        {
            get { return _activaWooCommerce.ToString(); }
            set { _activaWooCommerce = Convert.ToInt32(value); }
        }

        /// <summary>
        /// Doubles each single quote so the value stays inside a quoted SQL literal, e.g. O'Neil
        /// becomes O''Neil. Null becomes an empty string, so the statement gets ''.
        /// </summary>
        private static string EscaparSql(string valor)
        {
            return valor == null ? "" : valor.Replace("'", "''");
        }

        /// <summary>
        /// Returns true when sp_InvBusca_Familia yields at least one row for the current code. Only
        /// the first Read is checked, so the number of rows does not matter.
        /// </summary>
        public Boolean FamEnUso()
        {
            Boolean retorno;
            string sentencia = "exec sp_InvBusca_Familia ";
            sentencia = sentencia + "'" + EscaparSql(_codfam) + "'";
            System.Data.SqlClient.SqlDataReader rdr = _bd.obtenerDatos(sentencia);
            if (rdr.Read())
                retorno = true;
            else
            {
                retorno = false;

            }
            rdr.Close();
            return retorno;
        }
        /// <summary>
        /// Looks the row up by codfam when it is set, otherwise by nomfam. If both are empty, the
        /// query matches nomfam = ''. On success it fills every other field and returns true.
        /// </summary>
        public Boolean Leer()
        {
            Boolean retorno;
            string sentencia = " SELECT * FROM InvFamilia ";
            if (!String.IsNullOrEmpty(_codfam))
                sentencia = sentencia + "WHERE codfam = '" + EscaparSql(_codfam) + "'";
            else
            {
                sentencia = sentencia + "WHERE nomfam = '" + EscaparSql(_nomfam) + "'";
            }
            System.Data.SqlClient.SqlDataReader rdr = _bd.obtenerDatos(sentencia);
            if (rdr.Read())
            {
                // Only the key that was not used in the lookup is filled from the row, so the one
                // the caller supplied keeps its exact text.
                if (!String.IsNullOrEmpty(_codfam))
                    _nomfam = Convert.ToString(rdr["nomfam"]);
                else
                {
                    _codfam = Convert.ToString(rdr["codfam"]);
                }
                // These five columns are converted without a DBNull check, so the code expects
                // them to hold values. Convert.ToInt64 on DBNull throws.
                _facturable = Convert.ToInt64(rdr["facturable"]);
                _controlstock = Convert.ToInt64(rdr["controlstock"]);
                _validastock = Convert.ToInt64(rdr["validastock"]);
                _validastocknp = Convert.ToInt64(rdr["validastockNP"]);
                _exento = Convert.ToInt64(rdr["exento"]);

                // For the nullable columns below, a NULL leaves the field with whatever value it
                // already had. It is not reset to zero.
                if (!Information.IsDBNull(rdr["materiaprima"]))
                    _MateriaPrima = Convert.ToInt64(rdr["materiaprima"]);

                if (!Information.IsDBNull(rdr["productoterminado"]))
                    _ProdTerminado = Convert.ToInt64(rdr["productoterminado"]);

                if (!Information.IsDBNull(rdr["departamento"]))
                    _Deparatamento = Convert.ToInt64(rdr["departamento"]);

                if (!Information.IsDBNull(rdr["ctaproductoterminado"]))
                    _ctaproductoterminado = Convert.ToString(rdr["ctaproductoterminado"]);

                if (!Information.IsDBNull(rdr["idcategoria_Jumpseller"]))
                    _idcategoria_jumpseller = Convert.ToInt32(rdr["idcategoria_Jumpseller"]);
                if (!Information.IsDBNull(rdr["idcategoria_WooCommerce"]))
                    _idcategoria_woocommerce = Convert.ToInt32(rdr["idcategoria_WooCommerce"]);
                if (!Information.IsDBNull(rdr["activaWooCommerce"]))
                    _activaWooCommerce = Convert.ToInt32(rdr["activaWooCommerce"]);
                if (!Information.IsDBNull(rdr["activaJumpSeller"]))
                    _activaJumpSeller = Convert.ToInt32(rdr["activaJumpSeller"]);




                // Marks the row as existing, so a following Grabar issues an UPDATE for this
                // codfam.
                _isondatabase = true;

                retorno = true;
            }
            else
            {
                _isondatabase = false;
                retorno = false;
            }
            rdr.Close();
            _bd.CerrarBD();
            return retorno;
        }

        /// <summary>
        /// Chooses UPDATE or INSERT from _isondatabase. The row is keyed by codfam, which is only
        /// used in the WHERE clause and is never changed by the UPDATE. Returns true whenever
        /// EjecutarSQL returns, and sends an "upsert" notification in both cases.
        /// </summary>
        public Boolean Grabar()
        {
            string sentencia;
            if (_isondatabase)
            {
                sentencia = " UPDATE InvFamilia ";
                sentencia = sentencia + " SET    nomfam       = '" + EscaparSql(_nomfam) + "'";
                sentencia = sentencia + "       ,facturable   = " + Convert.ToString(_facturable);
                sentencia = sentencia + "       ,controlstock = " + Convert.ToString(_controlstock);
                sentencia = sentencia + "       ,validastock = " + Convert.ToString(_validastock);
                sentencia = sentencia + "       ,validastockNP = " + Convert.ToString(_validastocknp);
                sentencia = sentencia + "       ,exento = " + Convert.ToString(_exento);
                sentencia = sentencia + "       ,materiaprima = " + Convert.ToString(_MateriaPrima);
                sentencia = sentencia + "       ,productoterminado = " + Convert.ToString(_ProdTerminado);
                sentencia = sentencia + "       ,departamento = " + Convert.ToString(_Deparatamento);
                sentencia = sentencia + ",       ctaproductoterminado = '" + EscaparSql(_ctaproductoterminado) + "'";
                // The integer category ids are written as quoted literals, e.g. 15 becomes '15'.
                sentencia = sentencia + ",       idcategoria_Jumpseller = '" + Convert.ToString(_idcategoria_jumpseller) + "'";
                sentencia = sentencia + ",       idcategoria_WooCommerce = '" + Convert.ToString(_idcategoria_woocommerce) + "'";
                sentencia = sentencia + "       ,activaJumpSeller  =  " + Convert.ToString(_activaJumpSeller);
                sentencia = sentencia + "       ,activaWooCommerce  =  " + Convert.ToString(_activaWooCommerce);
                // The WHERE clause uses the current codfam. If no row has that code, the UPDATE
                // changes nothing, yet the method still reports success.
                sentencia = sentencia + " WHERE  codfam = '" + EscaparSql(_codfam) + "'";
            }
            else
            {
                // Values below follow this column list order. Note that activaWooCommerce comes
                // before activaJumpSeller here, the reverse of the UPDATE.
                sentencia = " INSERT INTO InvFamilia (codfam, nomfam, facturable, controlstock,validastock,validastockNP,exento,materiaprima,productoterminado,departamento,ctaproductoterminado,idcategoria_Jumpseller,idcategoria_WooCommerce,activaWooCommerce,activaJumpSeller)";
                sentencia = sentencia + " VALUES ( '" + EscaparSql(_codfam) + "'";
                sentencia = sentencia + "         ,'" + EscaparSql(_nomfam) + "'";
                sentencia = sentencia + "         ," + Convert.ToString(_facturable);
                sentencia = sentencia + "         ," + Convert.ToString(_controlstock);
                sentencia = sentencia + "         ," + Convert.ToString(_validastock);
                sentencia = sentencia + "         ," + Convert.ToString(_validastocknp);
                sentencia = sentencia + "         ," + Convert.ToString(_exento);
                sentencia = sentencia + "         ," + Convert.ToString(_MateriaPrima);
                sentencia = sentencia + "         ," + Convert.ToString(_ProdTerminado);
                sentencia = sentencia + "         ," + Convert.ToString(_Deparatamento);
                sentencia = sentencia + "         ,'" + EscaparSql(_ctaproductoterminado) + "'";
                sentencia = sentencia + "         ,'" + Convert.ToString(_idcategoria_jumpseller) + "'";
                sentencia = sentencia + "         ,'" + Convert.ToString(_idcategoria_woocommerce) + "'";
                // A literal 0 is placed before each flag, so a flag of 1 is sent as 01 and 0 as
                // 00. Both read as numbers with the same value.
                sentencia = sentencia + "         ,0" + Convert.ToString(_activaWooCommerce);
                sentencia = sentencia + "         ,0" + Convert.ToString(_activaJumpSeller);

                sentencia += " )";
            }
            // The flag change and the notification run only after EjecutarSQL returns. An
            // exception there leaves _isondatabase unchanged and sends nothing.
            _bd.EjecutarSQL(sentencia, false);
            _isondatabase = true;
            NotificarSync("upsert");
            return true;
        }

        /// <summary>
        /// Builds the JSON by string concatenation. Text fields go through EscaparJson and integers
        /// are written with Convert.ToString, e.g.
        /// {"idContrato":5,"idEmpresa":1,"codFam":"A1","nomFam":"Bebidas","facturable":1,"controlStock":0,"exento":0,"operation":"upsert"}.
        /// Only these fields are sent; the stock, department, account and shop-category columns are
        /// not.
        /// </summary>
        private void NotificarSync(string operacion)
        {
            try
            {
                string cuerpo =
                    "{"
                    + "\"idContrato\":" + Convert.ToString(MdlVariables.idContrato) + ","
                    + "\"idEmpresa\":" + Convert.ToString(MdlVariables.idEmpresa) + ","
                    + "\"codFam\":\"" + ClsSyncMaestros.EscaparJson(_codfam) + "\","
                    + "\"nomFam\":\"" + ClsSyncMaestros.EscaparJson(_nomfam) + "\","
                    + "\"facturable\":" + Convert.ToString(_facturable) + ","
                    + "\"controlStock\":" + Convert.ToString(_controlstock) + ","
                    + "\"exento\":" + Convert.ToString(_exento) + ","
                    + "\"operation\":\"" + operacion + "\""
                    + "}";
                // The bool result is ignored. Notificar itself skips publishing when this base is
                // not the master or when the URL or token is missing. The surrounding empty catch
                // means building the body can never make Grabar or Borrar fail.
                ClsSyncMaestros.Notificar("familia", cuerpo);
            }
            catch
            {
            }
        }
        /// <summary>
        /// Deletes only when _isondatabase is true, i.e. after a successful Leer or Grabar.
        /// Otherwise it returns false without touching the database or notifying. The "delete"
        /// notification carries the field values still held in memory.
        /// </summary>
        public Boolean Borrar()
        {
            Boolean retorno = false;
            if (_isondatabase)
            {
                string sentencia = " DELETE InvFamilia ";
                sentencia = sentencia + " WHERE  codfam = '" + EscaparSql(_codfam) + "'";

                _bd.EjecutarSQL(sentencia, false);
                NotificarSync("delete");
                retorno = true;
            }
            // Set to false after Borrar, so a later Grabar issues an INSERT rather than an UPDATE
            // against a row that no longer exists.
            _isondatabase = false;
            return retorno;
        }
    }
}
