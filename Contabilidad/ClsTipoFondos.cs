/*
 * Wraps a fund-type record and runs its database reads and writes through one BD object created
 * from the connection string. Public properties hold the record's fields, and each Leer method
 * copies one matching row into those fields and returns whether a row was found. Callers set the
 * key first: codigo for the fund type, codigo2 for item and business-unit lookups, and cuenta for
 * the account name. guardarTipoFondo sends the current fields to an insert procedure,
 * grillaTipoFondo returns the full list as a DataSet, and ultimoTipoFondo loads the highest
 * existing code into codigo.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Runtime.CompilerServices;

namespace Contabilidad
{
    public class ClsTipoFondos
    {
        /// <summary>
        /// Every query in the class goes through this single BD instance, and each reader method
        /// closes its connection before returning.
        /// </summary>
        public ClsTipoFondos(string strCon) => _bd = new BD(strCon);

        private string _codigo;
        private string _descripcion;
        private string _loging;
        private string _fecing;
        private string _logmod;
        private string _fecmod;
        private string _tiponuevo;
        private string _cuenta;
        private string _nomcuenta;
        private string _uninegocio;
        private string _nomUninegocio;
        private string _item;
        private string _nomItem;
        private string _codItem;
        private string _nomItem2;
        /// <summary>
        /// Input key shared by LeerTipoFondoNuevo, LeerItem, LeerUnidadNegocio and LeerUniNegocio;
        /// those methods fill the item and business-unit fields from it.
        /// </summary>
        private string _codigo2;
        private string _tipodoc;
        private BD _bd;
        /// <summary>
        /// Set by each successful lookup or save and cleared by a failed lookup; an empty key
        /// leaves it unchanged.
        /// </summary>
        private bool _isondatabase;

        /// <summary>
        /// Doubles each single quote so the value can sit inside a quoted SQL literal; for example,
        /// O'Neil becomes O''Neil. Null stays null, and concatenating null adds nothing, so the
        /// literal becomes ''.
        /// </summary>
        private static string Escapar(string valor) => valor?.Replace("'", "''");

        /// <summary>
        /// Exposes the flag as a string: the getter returns "True" or "False", and the setter
        /// parses the text with the Visual Basic conversion rules.
        /// </summary>
        public string isondatabase
        {
            get
            {
                return _isondatabase.ToString();
            }

            set
            {
                _isondatabase = Conversions.ToBoolean(value);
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

        public string descripcion
        {
            get
            {
                return _descripcion;
            }

            set
            {
                _descripcion = value;
            }
        }

        public string loging
        {
            get
            {
                return _loging;
            }

            set
            {
                _loging = value;
            }
        }

        public string fecing
        {
            get
            {
                return _fecing;
            }

            set
            {
                _fecing = value;
            }
        }

        public string logmod
        {
            get
            {
                return _logmod;
            }

            set
            {
                _logmod = value;
            }
        }

        public string fecmod
        {
            get
            {
                return _fecmod;
            }

            set
            {
                _fecmod = value;
            }
        }

        /// <summary>
        /// Kept as a string internally so guardarTipoFondo can append it to the SQL text without
        /// quotes, as a numeric argument.
        /// </summary>
        public int tiponuevo
        {
            get
            {
                return Conversions.ToInteger(_tiponuevo);
            }

            set
            {
                _tiponuevo = Conversions.ToString(value);
            }
        }

        public string cuenta
        {
            get
            {
                return _cuenta;
            }

            set
            {
                _cuenta = value;
            }
        }

        public string nomcuenta
        {
            get
            {
                return _nomcuenta;
            }

            set
            {
                _nomcuenta = value;
            }
        }

        public string uninegocio
        {
            get
            {
                return _uninegocio;
            }

            set
            {
                _uninegocio = value;
            }
        }

        public string nomUninegocio
        {
            get
            {
                return _nomUninegocio;
            }

            set
            {
                _nomUninegocio = value;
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

        public string nomItem
        {
            get
            {
                return _nomItem;
            }

            set
            {
                _nomItem = value;
            }
        }

        public string codItem
        {
            get
            {
                return _codItem;
            }

            set
            {
                _codItem = value;
            }
        }

        public string nomItem2
        {
            get
            {
                return _nomItem2;
            }

            set
            {
                _nomItem2 = value;
            }
        }

        public string codigo2
        {
            get
            {
                return _codigo2;
            }

            set
            {
                _codigo2 = value;
            }
        }

        public string tipodoc
        {
            get
            {
                return _tipodoc;
            }

            set
            {
                _tipodoc = value;
            }
        }

        /// <summary>
        /// Loads description, account, business unit, item and document type for _codigo. A column
        /// holding DBNull leaves the existing field value untouched, so values from an earlier load
        /// can remain. An empty code skips the query and returns false without changing any state,
        /// while a null code is not equal to "" and is still queried.
        /// </summary>
        public bool LeerTipoFondo()
        {
            bool function = default;
            string sql = "sp_rendTipoFondos_Sel '" + Escapar(_codigo) + "'";
            if (_codigo != "")
            {
                // Only the first row is read; any further rows the procedure returns are ignored.
                var dr = _bd.obtenerDatos(sql, 45);
                if (dr.Read())
                {

                    if (!Information.IsDBNull(dr["descTipoFondo"]))
                        _descripcion = Conversions.ToString(dr["descTipoFondo"]);
                    if (!Information.IsDBNull(dr["cuentaTipoFondo"]))
                        _cuenta = Conversions.ToString(dr["cuentaTipoFondo"]);
                    if (!Information.IsDBNull(dr["descCuenta"]))
                        _nomcuenta = Conversions.ToString(dr["descCuenta"]);
                    if (!Information.IsDBNull(dr["uninegocioTipoFondo"]))
                        _uninegocio = Conversions.ToString(dr["uninegocioTipoFondo"]);
                    if (!Information.IsDBNull(dr["nomUninegocio"]))
                        _nomUninegocio = Conversions.ToString(dr["nomUninegocio"]);
                    if (!Information.IsDBNull(dr["itemTipoFondo"]))
                        _item = Conversions.ToString(dr["itemTipoFondo"]);
                    if (!Information.IsDBNull(dr["nomItem"]))
                        _nomItem = Conversions.ToString(dr["nomItem"]);
                    if (!Information.IsDBNull(dr["tipodoc"]))
                        _tipodoc = Conversions.ToString(dr["tipodoc"]);

                    _isondatabase = true;
                    function = true;
                }
                else
                {
                    _isondatabase = false;
                    function = false;
                }

                // Runs whether or not a row was found, so the connection is released on both
                // outcomes.
                dr.Close();
                _bd.CerrarBD();
            }
            return function;
        }

        /// <summary>
        /// Looks up an item by _codigo2 through a stored procedure and fills _codItem and
        /// _nomItem2.
        /// </summary>
        public bool LeerTipoFondoNuevo()
        {
            bool function = default;
            string sql = "sp_conMuestraItemFondos '" + Escapar(_codigo2) + "'";
            if (_codigo2 != "")
            {
                var dr = _bd.obtenerDatos(sql, 45);
                if (dr.Read())
                {

                    if (!Information.IsDBNull(dr["itemFondo"]))
                        _codItem = Conversions.ToString(dr["itemFondo"]);
                    if (!Information.IsDBNull(dr["nomItem2"]))
                        _nomItem2 = Conversions.ToString(dr["nomItem2"]);

                    _isondatabase = true;
                    function = true;
                }
                else
                {
                    // Only this lookup clears the name on a miss, so a caller showing nomItem2
                    // sees an empty string rather than the last match. _codItem keeps its previous
                    // value.
                    _nomItem2 = "";
                    _isondatabase = false;
                    function = false;
                }

                dr.Close();
                _bd.CerrarBD();
            }
            return function;
        }

        /// <summary>
        /// Similar to LeerTipoFondoNuevo, but it reads the conItem table directly. Because of the
        /// activo = 1 filter, an inactive item counts as not found.
        /// </summary>
        public bool LeerItem()
        {
            bool function = default;
            string sql = "select * from conItem where codigo = '" + Escapar(_codigo2) + "' ";
            sql = sql + "AND activo = 1 ";
            if (_codigo2 != "")
            {
                var dr = _bd.obtenerDatos(sql, 45);
                if (dr.Read())
                {

                    if (!Information.IsDBNull(dr["codigo"]))
                        _codItem = Conversions.ToString(dr["codigo"]);
                    if (!Information.IsDBNull(dr["descripcion"]))
                        _nomItem2 = Conversions.ToString(dr["descripcion"]);

                    _isondatabase = true;
                    function = true;
                }
                else
                {
                    _isondatabase = false;
                    function = false;
                }

                dr.Close();
                _bd.CerrarBD();
            }
            return function;
        }

        /// <summary>
        /// Fills the business-unit code and name for _codigo2 from a stored procedure. On a miss
        /// the two fields are left as they were.
        /// </summary>
        public bool LeerUnidadNegocio()
        {
            bool function = default;
            string sql = "sp_conMuestraIUniNegocio '" + Escapar(_codigo2) + "'";
            if (_codigo2 != "")
            {
                var dr = _bd.obtenerDatos(sql, 45);
                if (dr.Read())
                {

                    if (!Information.IsDBNull(dr["uninegocio"]))
                        _uninegocio = Conversions.ToString(dr["uninegocio"]);
                    if (!Information.IsDBNull(dr["nomUninegocio"]))
                        _nomUninegocio = Conversions.ToString(dr["nomUninegocio"]);

                    _isondatabase = true;
                    function = true;
                }
                else
                {
                    _isondatabase = false;
                    function = false;
                }

                dr.Close();
                _bd.CerrarBD();
            }
            return function;
        }

        /// <summary>
        /// Table-based version of LeerUnidadNegocio. It matches idUniNeg against _codigo2 and skips
        /// inactive units, so an inactive unit returns false.
        /// </summary>
        public bool LeerUniNegocio()
        {
            bool function = default;
            string sql = "select * from conUnidadNegocio where idUniNeg = '" + Escapar(_codigo2) + "' ";
            sql = sql + "AND activo = 1 ";
            if (_codigo2 != "")
            {
                var dr = _bd.obtenerDatos(sql, 45);
                if (dr.Read())
                {

                    if (!Information.IsDBNull(dr["idUniNeg"]))
                        _uninegocio = Conversions.ToString(dr["idUniNeg"]);
                    if (!Information.IsDBNull(dr["descripcion"]))
                        _nomUninegocio = Conversions.ToString(dr["descripcion"]);

                    _isondatabase = true;
                    function = true;
                }
                else
                {
                    _isondatabase = false;
                    function = false;
                }

                dr.Close();
                _bd.CerrarBD();
            }
            return function;
        }

        /// <summary>
        /// Resolves only the account description into _nomcuenta. The query does not filter by
        /// period, so if several periods hold the same account, whichever row comes first is used.
        /// </summary>
        public bool LeerCuenta()
        {
            bool function = default;
            string sql = " SELECT descripcion FROM conPlanCuentas WHERE cuenta = '" + Escapar(_cuenta) + "'";
            if (_cuenta != "")
            {
                var dr = _bd.obtenerDatos(sql, 45);
                if (dr.Read())
                {

                    if (!Information.IsDBNull(dr["descripcion"]))
                        _nomcuenta = Conversions.ToString(dr["descripcion"]);

                    _isondatabase = true;
                    function = true;
                }
                else
                {
                    _isondatabase = false;
                    function = false;
                }

                dr.Close();
                _bd.CerrarBD();
            }
            return function;
        }

        /// <summary>
        /// Builds the list of fund types with their account descriptions. The inner join matches
        /// the plan account whose periodo equals the year of the fund type's fecmod. A fund type
        /// modified in a year with no matching account row is therefore left out of the grid.
        /// </summary>
        public DataSet grillaTipoFondo()
        {
            string sql = "SELECT rend.codigo as codTipoFondo, rend.descripcion as descTipoFondo, rend.cuenta as cuentaTipoFondo,  PC.descripcion as descCuenta,\t ";
            sql += "rend.uni_negocio as uninegocioTipoFondo, rend.item as itemTipoFondo, rend.tipodoc ";
            sql += " FROM rendTipoFondo as rend";
            sql += " INNER JOIN conPlanCuentas as PC ON  rend.cuenta = PC.cuenta AND year(rend.fecmod) = PC.periodo";
            // The statement must be set on the BD object before ObtenerDataset is called, since
            // the dataset call takes no SQL of its own.
            _bd.SetSentencia(sql);
            return _bd.ObtenerDataset();
        }

        /// <summary>
        /// Sends the fields to the insert procedure as positional arguments in this order: codigo,
        /// descripcion, fecing, login, fecmod, tiponuevo, cuenta, uninegocio, item, tipodoc.
        /// Reordering the lines changes which parameter receives which value.
        /// </summary>
        public bool guardarTipoFondo()
        {
            bool function;

            try
            {
                string sql = "sp_rendTipoFondo_Ins ";
                sql += "'" + Escapar(Strings.Trim(_codigo)) + "'";
                sql += ", '" + Escapar(Strings.Trim(_descripcion)) + "'";
                sql += ", '" + Escapar(Strings.Trim(_fecing)) + "'";
                // The login argument is taken from MdlVariables.login_id, not from the loging
                // property.
                sql += ", '" + Escapar(Strings.Trim(MdlVariables.login_id)) + "'";
                sql += ", '" + Escapar(Strings.Trim(_fecmod)) + "'";
                // Appended without quotes or escaping. For example, a stored "1" produces ", 1",
                // and an empty value leaves the argument missing between commas.
                sql += ", " + Strings.Trim(_tiponuevo);
                sql += ", '" + Escapar(Strings.Trim(_cuenta)) + "'";
                sql += ", '" + Escapar(Strings.Trim(_uninegocio)) + "'";
                sql += ", '" + Escapar(Strings.Trim(_item)) + "'";
                sql += ", '" + Escapar(Strings.Trim(_tipodoc)) + "'";
                _bd.EjecutarSQL(sql, false, true);
                _isondatabase = true;
                function = true;
            }
            catch (Exception ex)
            {
                function = false;
            }

            return function;
        }


        /// <summary>
        /// Puts the highest existing fund-type code into _codigo and returns a boxed bool. MAX
        /// without GROUP BY yields one row even on an empty table, so this normally returns true.
        /// On an empty table the value is NULL, and _codigo keeps whatever it held before.
        /// </summary>
        public object ultimoTipoFondo()
        {
            object function;
            // MAX compares codigo with that column's own ordering. If the column is text, "9"
            // sorts above "10".
            string sql = "SELECT MAX(codigo) as codigo";
            sql += " FROM rendTipoFondo ";
            var dr = _bd.obtenerDatos(sql, 45);
            if (dr.Read())
            {
                if (!Information.IsDBNull(dr["codigo"]))
                    _codigo = Conversions.ToString(dr["codigo"]);

                function = true;
            }
            else
            {
                function = false;
            }

            dr.Close();
            _bd.CerrarBD();
            return function;
        }
    }
}
