/*
 * Reads, inserts, updates and deletes rows of conTipoComprobante keyed by an integer codigo,
 * through a BD helper that runs SQL text. Leer, Grabar and Borrar take the key and values as ref
 * parameters rather than from the fields, and Grabar lets the caller choose between INSERT and
 * UPDATE through existe.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data.SqlClient;
namespace Contabilidad
{
    public class TiposComprobantes
    {
        private string _codigo;
        private string _descripcion;
        private string _codsbif;
        private BD _bd;
        private bool _isondatabase;

        public TiposComprobantes(string strCon)
        {
            _bd = new BD(strCon);
        }
        public string codigo
        {
            get => _codigo;
            set => _codigo = value;
        }
        public string codsbif
        {
            get => _codsbif;
            set => _codsbif = value;
        }
        public string descripcion
        {
            get => _descripcion;
            set => _descripcion = value;
        }
        /// <summary>
        /// codigo is numeric and placed unquoted in the SQL; on a hit only descripcion is copied
        /// into the object, and the ref parameter is never changed.
        /// </summary>
        public bool Leer(ref int codigo)
        {
            bool flag = false;
            string str = " SELECT * FROM conTipoComprobante ";
            str = str + "WHERE codigo = " + Conversions.ToString(codigo);
            SqlDataReader drd = _bd.obtenerDatos(str, 45);
            if (drd.Read())
            {
                if (!Information.IsDBNull(drd["descripcion"]))
                    _descripcion = Conversions.ToString(drd["descripcion"]);
                flag = true;
            }
            drd.Close();
            return flag;
        }
        public bool Grabar(ref int codigo, ref string descripcion, ref bool existe)
        {
            bool flag = false;
            string str;
            // Quotes are doubled and null becomes an empty string, so the text can sit inside a
            // SQL literal.
            string descripcionSql = descripcion == null ? "" : descripcion.Replace("'", "''");
            // The caller chooses the statement: true gives an UPDATE of descripcion for that
            // codigo, false an INSERT of both columns.
            if (existe)
            {
                str = " UPDATE conTipoComprobante ";
                str = str + " SET    descripcion = '" + descripcionSql + "'";
                str = str + " WHERE  codigo = " + Conversions.ToString(codigo);
            }
            else
            {
                str = " INSERT INTO conTipoComprobante (codigo ";
                str += "                   ,descripcion ";
                str += ")";
                str = str + " VALUES ( " + Conversions.ToString(codigo);
                str = str + "         ,'" + descripcionSql + "'";
                str += " )";
            }
            // No row count is checked, so an UPDATE that matches nothing still returns true.
            _bd.EjecutarSQL(str, false, true);
            flag = true;
            return flag;
        }
        public bool Borrar(ref int codigo)
        {
            bool flag = false;
            string str = " DELETE conTipoComprobante ";
            str = str + " WHERE  codigo = " + Conversions.ToString(codigo);
            // Returns true once the DELETE has been sent, whether or not codigo existed.
            _bd.EjecutarSQL(str, false, true);
            flag = true;
            return flag;
        }
    }
}
