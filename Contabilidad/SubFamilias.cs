/*
 * Loads, saves and deletes one subfamily row of InvSubFamilia, keyed by family and subfamily code,
 * through a BD helper that runs SQL text built by concatenation. Each string value goes through
 * Texto before it is placed between quotes. Leer and LeerNombre fill the fields and set
 * _isondatabase, and Grabar reads that flag to choose between UPDATE and INSERT, so a caller
 * updating an existing row should read it first. Grabar and Borrar post a JSON notice through
 * ClsSyncMaestros after their SQL has run.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data.SqlClient;
namespace Contabilidad
{
    public class SubFamilias
    {
        private string _codfam;
        private string _codsub;
        private string _nomsub;
        private string _ctacontable;
        private string _ctaproductoterminado;
        private string _ctamateriaprima;
        private BD _bd;
        /// <summary>
        /// True after a successful Leer, LeerNombre or Grabar, and false after a failed read or any
        /// Borrar; a new instance starts false, so its first Grabar inserts.
        /// </summary>
        private bool _isondatabase;
        /// <summary>
        /// Written into the SQL unquoted as codgrupo, so it goes out as 0 when it was never read or
        /// set.
        /// </summary>
        private Int64 _Grupo;
        private int _idcategoria_woocommerce;
        private int _activaWooCommerce;

        public SubFamilias(string strCon)
        {
            // Each instance holds its own BD, built from the connection string it was given.
            _bd = new BD(strCon);
        }
        public string codfam
        {
            get { return _codfam; }
            set { _codfam = value; }
        }
        public string codsub
        {
            get { return _codsub; }
            set { _codsub = value; }
        }
        public string nomsub
        {
            get { return _nomsub; }
            set { _nomsub = value; }
        }
        public string ctacontable
        {
            get { return _ctacontable; }
            set { _ctacontable = value; }
        }
        public string ctaproductoterminado
        {
            get { return _ctaproductoterminado; }
            set { _ctaproductoterminado = value; }
        }
        public string ctamateriaprima
        {
            get { return _ctamateriaprima; }
            set { _ctamateriaprima = value; }
        }
        public Int64 Grupo
        {
            get { return _Grupo; }
            set { _Grupo = value; }
        }
        public int idcategoria_woocommerce
        {
            get { return _idcategoria_woocommerce; }
            set { _idcategoria_woocommerce = value; }
        }
        public int activaWooCommerce
        {
            get { return _activaWooCommerce; }
            set { _activaWooCommerce = value; }
        }
        /// <summary>
        /// Doubles every single quote so the value can sit inside a SQL string literal, and turns
        /// null into an empty string; for example d'oro becomes d''oro.
        /// </summary>
        private static string Texto(string valor)
        {
            return valor == null ? "" : valor.Replace("'", "''");
        }
        /// <summary>
        /// Runs sp_invBusca_SubFamilia with the family and subfamily codes and returns true when it
        /// yields at least one row; what the procedure checks lives in the database.
        /// </summary>
        public bool SubEnUso()
        {
            bool flag;
            string str = "exec sp_invBusca_SubFamilia ";
            str = str + "'" + Texto(this._codfam) + "'";
            str = str + ", '" + Texto(this._codsub) + "'";
            SqlDataReader drd = _bd.obtenerDatos(str, 45);
            if (drd.Read())
            {
                flag = true;
            }
            else
            {
                flag = false;
            }
            drd.Close();
            return flag;
        }
        public bool Leer()
        {
            bool flag;
            string str = " SELECT * FROM InvSubFamilia ";
            str = str + "WHERE codfam = '" + Texto(this._codfam) + "'";
            if (Operators.CompareString(_codfam, "", false) != 0)
            {
                str = str + " AND codsub = '" + Texto(this._codsub) + "'";
            }
            else
            {
                str = str + " AND nomsub = '" + Texto(this._nomsub) + "'";
            }
            SqlDataReader drd = _bd.obtenerDatos(str, 45);
            // Only the first row is read; any further matches are ignored.
            if (drd.Read())
            {
                // A NULL column leaves the matching field as it was, so values from earlier calls
                // can survive a read.
                if (!Information.IsDBNull(drd["nomsub"]))
                    this._nomsub = drd["nomsub"].ToString();
                if (!Information.IsDBNull(drd["codsub"]))
                    this._codsub = drd["codsub"].ToString();
                if (!Information.IsDBNull(drd["ctacontable"]))
                    this._ctacontable = drd["ctacontable"].ToString();
                // codgrupo is converted with Conversions.ToLong to fit the 64-bit Grupo.
                if (!Information.IsDBNull(drd["codgrupo"]))
                    this._Grupo = Conversions.ToLong(drd["codgrupo"]);
                if (!Information.IsDBNull(drd["ctaproductoterminado"]))
                    this._ctaproductoterminado = drd["ctaproductoterminado"].ToString();
                if (!Information.IsDBNull(drd["ctamateriaprima"]))
                    this._ctamateriaprima = drd["ctamateriaprima"].ToString();
                if (!Information.IsDBNull(drd["idWooCommerce"]))
                    this._idcategoria_woocommerce = Conversions.ToInteger(drd["idWooCommerce"]);
                if (!Information.IsDBNull(drd["activaWooCommerce"]))
                    this._activaWooCommerce = Conversions.ToInteger(drd["activaWooCommerce"]);
                // Marks the row as stored so a following Grabar runs an UPDATE.
                this._isondatabase = true;
                flag = true;
            }
            else
            {
                // A miss leaves the fields untouched but clears the flag, so a following Grabar
                // would INSERT them.
                this._isondatabase = false;
                flag = false;
            }
            drd.Close();
            // Unlike SubEnUso and LeerNombre, this read ends by calling CerrarBD on the helper.
            _bd.CerrarBD();
            return flag;
        }
        /// <summary>
        /// Writes the current fields and returns true once EjecutarSQL returns; nothing here
        /// catches an error from the write.
        /// </summary>
        public bool Grabar()
        {
            // Null or blank account codes are replaced with the text 0, and the replacement stays
            // in the object's fields afterwards.
            if ((_ctacontable == null) || string.IsNullOrWhiteSpace(_ctacontable))
            {
                _ctacontable = "0";
            }
            if ((_ctaproductoterminado == null) || string.IsNullOrWhiteSpace(_ctaproductoterminado))
            {
                _ctaproductoterminado = "0";
            }
            if ((_ctamateriaprima == null) || string.IsNullOrWhiteSpace(_ctamateriaprima))
            {
                _ctamateriaprima = "0";
            }
            string str;
            // codfam and codsub appear only in the WHERE clause, so an update cannot change the
            // key.
            if (_isondatabase)
            {
                str = " UPDATE InvSubFamilia ";
                str = (((((str + " SET    nomsub = '" + Texto(this._nomsub) + "'") +
                            ",       codgrupo = " + Conversions.ToString(_Grupo)) +
                            ",       ctacontable = '" + Texto(this._ctacontable) + "'") +
                            ",       ctaproductoterminado = '" + Texto(this._ctaproductoterminado) + "'") +
                            ",       ctamateriaprima = '" + Texto(this._ctamateriaprima) + "'") +
                            ",       idWooCommerce = '" + Conversions.ToString(_idcategoria_woocommerce) + "'";
                str = (str + "       ,activaWooCommerce  =  " + Conversions.ToString(_activaWooCommerce));
                str = (str + " WHERE  codfam = '" + Texto(this._codfam) + "'");
                str = (str + " AND    codsub = '" + Texto(this._codsub) + "'");
            }
            else
            {
                str = " INSERT INTO InvSubFamilia (codfam, codsub, nomsub, ctacontable,codgrupo,ctaproductoterminado,ctamateriaprima,idWooCommerce,activaWooCommerce)";
                str = (((((((str + " VALUES ( '" + Texto(this._codfam) + "'") +
                            "         ,'" + Texto(this._codsub) + "'") +
                            "         ,'" + Texto(this._nomsub) + "'") +
                            "         ,'" + Texto(this._ctacontable) + "'") +
                            "         ," + Conversions.ToString(_Grupo)) +
                            "         ,'" + Texto(this._ctaproductoterminado) + "'") +
                            "         ,'" + Texto(this._ctamateriaprima) + "'") +
                            "         ,'" + Conversions.ToString(_idcategoria_woocommerce) + "'";
                // The value is appended right after a literal 0, so 1 becomes the SQL text 01,
                // which the server reads as the number 1.
                str += "         ,0" + Conversions.ToString(_activaWooCommerce);
                str += " )";
            }
            _bd.EjecutarSQL(str, false, true);
            // From here the object counts as stored, so a second Grabar updates the row just
            // inserted.
            _isondatabase = true;
            // The notice follows the write, and NotificarSync swallows its own errors, so a failed
            // notice neither undoes nor fails the save.
            NotificarSync("upsert");
            return true;
        }
        /// <summary>
        /// Builds the JSON by hand from the contract and company ids in MdlVariables, the three
        /// subfamily fields escaped by ClsSyncMaestros.EscaparJson, and the operation name, then
        /// hands it to ClsSyncMaestros.Notificar under the entity name subfamilia. operacion is
        /// inserted without escaping; the calls shown pass only upsert or delete.
        /// </summary>
        private void NotificarSync(string operacion)
        {
            try
            {
                string json = "{\"idContrato\":" + Conversions.ToString(MdlVariables.idContrato)
                    + ",\"idEmpresa\":" + Conversions.ToString(MdlVariables.idEmpresa)
                    + ",\"codFam\":\"" + ClsSyncMaestros.EscaparJson(_codfam) + "\""
                    + ",\"codSub\":\"" + ClsSyncMaestros.EscaparJson(_codsub) + "\""
                    + ",\"nomSub\":\"" + ClsSyncMaestros.EscaparJson(_nomsub) + "\""
                    + ",\"operation\":\"" + operacion + "\"}";
                ClsSyncMaestros.Notificar("subfamilia", json);
            }
            catch (Exception ex)
            {
                // Any exception is recorded and cleared at once through the Visual Basic runtime's
                // ProjectData, so notifying never throws into Grabar or Borrar.
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }
        /// <summary>
        /// Deletes only when the object is marked as stored; the result tells whether a DELETE was
        /// sent, not whether a row was actually removed.
        /// </summary>
        public bool Borrar()
        {
            bool flag = false;
            if (_isondatabase)
            {
                string str = " DELETE InvSubFamilia ";
                str = str + " WHERE  codfam = '" + Texto(this._codfam) + "'";
                str = str + " AND    codsub = '" + Texto(this._codsub) + "'";
                _bd.EjecutarSQL(str, false, true);
                // The delete notice carries the fields still held in memory, which the delete does
                // not clear.
                NotificarSync("delete");
                flag = true;
            }
            // Set to false whether or not a delete happened. A following Grabar on this object will
            // therefore attempt an INSERT.
            _isondatabase = false;
            return flag;
        }
        /// <summary>
        /// Same lookup as Leer but copies only nomsub, codsub and ctacontable, so the other fields
        /// keep what they held. It still sets _isondatabase, so a Grabar after it writes those
        /// other fields exactly as they are in memory.
        /// </summary>
        public bool LeerNombre()
        {
            bool flag;
            string str = " SELECT * FROM InvSubFamilia ";
            str = str + "WHERE codfam = '" + Texto(this._codfam) + "'";
            if (Operators.CompareString(_codfam, "", false) != 0)
            {
                str = str + " AND codsub = '" + Texto(this._codsub) + "'";
            }
            else
            {
                str = str + " AND nomsub = '" + Texto(this._nomsub) + "'";
            }
            SqlDataReader drd = _bd.obtenerDatos(str, 45);
            if (drd.Read())
            {
                if (!Information.IsDBNull(drd["nomsub"]))
                    this._nomsub = Conversions.ToString(drd["nomsub"]);
                if (!Information.IsDBNull(drd["codsub"]))
                    this._codsub = Conversions.ToString(drd["codsub"]);
                if (!Information.IsDBNull(drd["ctacontable"]))
                    this._ctacontable = Conversions.ToString(drd["ctacontable"]);
                this._isondatabase = true;
                flag = true;
            }
            else
            {
                this._isondatabase = false;
                flag = false;
            }
            drd.Close();
            return flag;
        }
    }
}
