/*
 * Loads a single row of approval settings from the rendParametros table into three fields exposed
 * as properties, and saves them back through the sp_rendParametros_Ins stored procedure. Values
 * read by Leer stay in the fields, so a later Grabar sends them back unchanged unless the
 * properties are set in between. Both methods report errors by showing an alert and returning
 * false rather than throwing.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic.CompilerServices;
using DevComponents.DotNetBar;

namespace Contabilidad
{
    public class ClsParametrosRend
    {
        private bool _manejoAprobacion;
        private int _tipoAprobacion;
        private int _idUsuarioPagador;

        private BD _bd;
        /// <summary>
        /// The connection string goes to a BD helper that both methods use to run their SQL.
        /// </summary>
        public ClsParametrosRend(string strCon)
        {
            _bd = new BD(strCon);
        }

        /// <summary>
        /// Leer sets this to true when the query returned a row and to false when it returned none.
        /// </summary>
        private bool _isondatabase;

        public bool manejoAprobacion { get { return _manejoAprobacion; } set { _manejoAprobacion = value; } }
        public int tipoAprobacion { get { return _tipoAprobacion; } set { _tipoAprobacion = value; } }
        public int idUsuarioPagador { get { return _idUsuarioPagador; } set { _idUsuarioPagador = value; } }
        public bool Leer()
        {
            try
            {
                string _strSQL = " SELECT manejoAprobacion ";
                // Maps the stored text to the numeric code kept in _tipoAprobacion, ignoring case;
                // any other text yields NULL, which leaves the field as it was.
                _strSQL += ", CASE WHEN UPPER(tipoAprobacion) = 'GENERAL' THEN 0 ";
                _strSQL += " WHEN UPPER(tipoAprobacion) = 'POR USUARIO' THEN 1 ";
                _strSQL += " END AS tipoAprobacion ";
                _strSQL += ", idUsuarioPagador ";
                _strSQL += " FROM rendParametros ";
                SqlDataReader dr = _bd.obtenerDatos(_strSQL, 45);
                // Only the first row is read, and a NULL column keeps the field's previous value.
                if ((dr.Read()))
                {
                    if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["manejoAprobacion"]))) _manejoAprobacion = Conversions.ToBoolean(dr["manejoAprobacion"]);
                    if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["tipoAprobacion"]))) _tipoAprobacion = Conversions.ToInteger(dr["tipoAprobacion"]);
                    if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(dr["idUsuarioPagador"]))) _idUsuarioPagador = Conversions.ToInteger(dr["idUsuarioPagador"]);
                    _isondatabase = true;
                    dr.Close();
                    _bd.CerrarBD();
                    return true;
                }
                else
                {
                    _isondatabase = false;
                    dr.Close();
                    _bd.CerrarBD();
                    return false;
                }


            }
            catch (Exception ex)
            {
                // Any exception ends here, so false can mean either a failed query or no row
                // found.
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
                return false;
            }
 
        }
        public bool Grabar()
        {
            try
            {
                // With true, 1 and 7 the command becomes " EXEC sp_rendParametros_Ins True, '1',
                // 7"; the approval type is sent as its quoted numeric code, not as the text Leer
                // maps from.
                string _strSQL = " EXEC sp_rendParametros_Ins " + Conversions.ToString(_manejoAprobacion);
                _strSQL = _strSQL + ", '" + Conversions.ToString(_tipoAprobacion) + "'";
                _strSQL = _strSQL + ", " + Conversions.ToString(_idUsuarioPagador);
                return _bd.EjecutarSQL(_strSQL, false, true);
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
                return false;
            }
        }


    }
}
