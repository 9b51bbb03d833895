/*
 * Holds one expense record from the rendGastos table, keyed by an integer code, and loads it
 * through the BD helper; it also fetches a filtered expense grid by calling the
 * sp_rend_grillaGastos stored procedure. Leer copies each non-NULL column into its field and sets
 * the existence flag, and shows any exception through MdlVariables.Alerta_Msgbox instead of
 * throwing it. grilla_Gastos builds the procedure call from a dictionary of filter strings, each
 * passed through SqlTexto, and returns the DataSet the helper gives back after SetSentencia.
 */
using System;
using System.Collections.Generic;
using System.Data;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public class ClsGastos
    {

        int _codigo;
        string _titulo;
        DateTime _fecha;
        int _concepto;
        int _unidadNegocio;
        string _orderTrabajo;
        string _rut;
        int _tipoDocumento;
        int _numeroDocumento;
        decimal _monto;
        string _url;
        string _estado;
        string _loging;
        bool _marcaValido;
        string _advertencia;

        // Funciones de BD 
        BD _bd;
        /// <summary>
        /// Set to true when Leer reads the row and to false when no row matches; a codigo of 0
        /// skips the query and leaves it unchanged.
        /// </summary>
        bool _isondatabase;

        //Inicializar la base de datos
        public ClsGastos(string strCon)
        {
            _bd = new BD(strCon);
        }

        public int codigo
        {
            get { return _codigo; }
            set { _codigo = value; }
        }

        public string titulo
        {
            get { return _titulo; }
            set { _titulo = value; }
        }

        public DateTime fecha
        {
            get { return _fecha; }
            set { _fecha = value; }
        }

        public int concepto
        {
            get { return _concepto; }
            set { _concepto = value; }
        }

        public int unidadNegocio
        {
            get { return _unidadNegocio; }
            set { _unidadNegocio = value; }
        }

        public string orderTrabajo
        {
            get { return _orderTrabajo; }
            set { _orderTrabajo = value; }
        }

        public string rut
        {
            get { return _rut; }
            set { _rut = value; }
        }

        public int tipoDocumento
        {
            get { return _tipoDocumento; }
            set { _tipoDocumento = value; }
        }

        public int numeroDocumento
        {
            get { return _numeroDocumento; }
            set { _numeroDocumento = value; }
        }

        public decimal monto
        {
            get { return _monto; }
            set { _monto = value; }
        }

        public string url
        {
            get { return _url; }
            set { _url = value; }
        }


        public string estado
        {
            get { return _estado; }
            set { _estado = value; }
        }

        public string loging
        {
            get { return _loging; }
            set { _loging = value; }
        }

        public bool marcaValido
        {
            get { return _marcaValido; }
            set { _marcaValido = value; }
        }

        public string advertencia
        {
            get { return _advertencia; }
            set { _advertencia = value; }
        }

        /// <summary>
        /// Returns true only when codigo is nonzero and a matching row is read; codigo 0 skips the
        /// query and returns false, as does any exception.
        /// </summary>
        public Boolean Leer()
        {
            Boolean retVal = default(Boolean);

            try
            {

                // codigo is an int, so it goes into the statement as a bare number with no quotes;
                // for example 42 gives WHERE codigo = 42.
                string SQL = " SELECT * FROM rendGastos WHERE codigo = " + Conversions.ToString(_codigo);

                if (_codigo != 0)
                {
                    System.Data.SqlClient.SqlDataReader myReader = _bd.obtenerDatos(SQL, 45);

                    if (myReader.Read())
                    {
                        // Each column is copied only when not NULL; a NULL leaves the field's
                        // earlier value, so reusing an instance for another code can carry values
                        // over from the previous record.
                        if (!Information.IsDBNull(myReader["titulo"]))
                            _titulo = Conversions.ToString(myReader["titulo"]);

                        if (!Information.IsDBNull(myReader["fecha"]))
                            _fecha = Conversions.ToDate(myReader["fecha"]);

                        if (!Information.IsDBNull(myReader["concepto"]))
                            _concepto = Conversions.ToInteger(myReader["concepto"]);

                        if (!Information.IsDBNull(myReader["unidadNegocio"]))
                            _unidadNegocio = Conversions.ToInteger(myReader["unidadNegocio"]);

                        if (!Information.IsDBNull(myReader["orderTrabajo"]))
                            _orderTrabajo = Conversions.ToString(myReader["orderTrabajo"]);

                        if (!Information.IsDBNull(myReader["rut"]))
                            _rut = Conversions.ToString(myReader["rut"]);

                        if (!Information.IsDBNull(myReader["tipoDocumento"]))
                            _tipoDocumento = Conversions.ToInteger(myReader["tipoDocumento"]);

                        if (!Information.IsDBNull(myReader["numeroDocumento"]))
                            _numeroDocumento = Conversions.ToInteger(myReader["numeroDocumento"]);

                        if (!Information.IsDBNull(myReader["monto"]))
                            _monto = Conversions.ToDecimal(myReader["monto"]);

                        if (!Information.IsDBNull(myReader["url"]))
                            _url = Conversions.ToString(myReader["url"]);

                        // The column is read as Estado here, while the field and property are
                        // lower case.
                        if (!Information.IsDBNull(myReader["Estado"]))
                            _estado = Conversions.ToString(myReader["Estado"]);

                        if (!Information.IsDBNull(myReader["loging"]))
                            _loging = Conversions.ToString(myReader["loging"]);

                        if (!Information.IsDBNull(myReader["marcaValido"]))
                            _marcaValido = Conversions.ToBoolean(myReader["marcaValido"]);

                        if (!Information.IsDBNull(myReader["advertencia"]))
                            _advertencia = Conversions.ToString(myReader["advertencia"]);

                        _isondatabase = true;
                        retVal = true;
                    }
                    else
                    {
                        _isondatabase = false;
                        retVal = false;
                    }
                    myReader.Close();
                    _bd.CerrarBD();
                }
            }
            catch (Exception ex)
            {
                retVal = false;
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
            }

            return retVal;
        }


        /// <summary>
        /// Expects the keys FecIni, FecFin, rut, NDoc, tipodocto, Concepto, UniNeg, estado and
        /// usuario; the Dictionary indexer throws KeyNotFoundException if any of them is absent,
        /// while a null value is sent as an empty string.
        /// </summary>
        public System.Data.DataSet grilla_Gastos(System.Collections.Generic.Dictionary<string, string> filtro)
        {
            // The arguments are positional, so their order here must match the parameter order of
            // the stored procedure; each one is sent as a quoted string, dates and numbers
            // included, so a rut of a'b yields , 'a''b'.
            string SQL = "  sp_rend_grillaGastos ";
            SQL = SQL + " '" + SqlTexto(filtro["FecIni"]) + "'";
            SQL = SQL + ", '" + SqlTexto(filtro["FecFin"]) + "'";
            SQL = SQL + ", '" + SqlTexto(filtro["rut"]) + "'";
            SQL = SQL + ", '" + SqlTexto(filtro["NDoc"]) + "'";
            SQL = SQL + ", '" + SqlTexto(filtro["tipodocto"]) + "'";
            SQL = SQL + ", '" + SqlTexto(filtro["Concepto"]) + "'";
            SQL = SQL + ", '" + SqlTexto(filtro["UniNeg"]) + "'";
            SQL = SQL + ", '" + SqlTexto(filtro["estado"]) + "'";
            SQL = SQL + ", '" + SqlTexto(filtro["usuario"]) + "'";

            // The statement is handed to the helper with SetSentencia before ObtenerDataset is
            // asked for the result, so these two calls keep this order.
            _bd.SetSentencia(SQL);
            return _bd.ObtenerDataset();
        }

        /// <summary>
        /// Quotes text the same way as in ClsImpuestos: single quotes are doubled and null maps to
        /// an empty string, so a null filter value is sent as ''.
        /// </summary>
        private static string SqlTexto(string valor)
        {
            return valor == null ? "" : valor.Replace("'", "''");
        }
    }

}
