/*
 * Holds one fixed-asset record as properties and moves it to and from the database through stored
 * procedures, using text built by concatenation on one shared BD instance. To fill the properties,
 * set Id and call Bien_Leer. To insert or update, fill the properties and call GrabarBien; to
 * delete by Id, call EliminarBien. GeneraDepreciacion reads a separate group of properties to run
 * the depreciation procedure. Bien_Leer, GrabarBien and EliminarBien return a boolean boxed in an
 * object.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Data.SqlClient;

namespace Contabilidad
{
    public class ClsBienes
    {
        /// <summary>
        /// Every method shares this one BD, which opens its connection on first use and reopens it
        /// whenever it is closed or broken.
        /// </summary>
        public ClsBienes(string strCon)
        {
            _bd = new BD(strCon);
        }
        
        private int _id;
        /// <summary>
        /// Key of the record: the only argument of the select and delete procedures, and the second
        /// argument of the save procedure.
        /// </summary>
        public int Id
        {
            get { return _id;}

            set { _id = value;}
        }

        private string _descripcion;
        public string Descripcion
        {
            get { return _descripcion; }

            set { _descripcion = value; }
        }

        private int _idTipoBien;
        public int IdTipoBien
        {
            get { return _idTipoBien; }

            set { _idTipoBien = value; }
        }

        private string _descripcionTipoBien;
        public string DescripcionTipoBien
        {
            get { return _descripcionTipoBien; }

            set { _descripcionTipoBien = value; }
        }


        private int _tipoActivo;
        public int TipoActivo
        {
            get { return _tipoActivo; }

            set { _tipoActivo = value; }
        }

        /// <summary>
        /// Kept as text and sent quoted as argument 5 of the save procedure.
        /// </summary>
        private string _condicion;
        public string Condicion
        {
            get { return _condicion; }

            set { _condicion = value; }
        }
        private int _contribucion;
        public int Contribucion
        {
            get { return _contribucion; }

            set { _contribucion = value; }
        }
        /// <summary>
        /// Text passed through quoted as argument 7; no date format is applied to it here.
        /// </summary>
        private string _fecContribuciones;
        public string FecContribuciones
        {
            get { return _fecContribuciones; }

            set { _fecContribuciones = value; }
        }

        /// <summary>
        /// Kept as text and sent quoted; unlike ValorPropiedad, ValorArriendo and Comision, it gets
        /// no dot and comma rewrite before saving.
        /// </summary>
        private string _montoContribuciones;
        public string MontoContribuciones
        {
            get { return _montoContribuciones; }

            set { _montoContribuciones = value; }
        }

        private int _tipoDepreciacion;
        public int TipoDepreciacion
        {
            get { return _tipoDepreciacion; }

            set { _tipoDepreciacion = value; }
        }

        /// <summary>
        /// VidaUtil, ValorBien and their accelerated pairs are strings sent quoted as arguments 10
        /// to 13, with quotes escaped but no number rewrite.
        /// </summary>
        private string _vidaUtil;
        public string VidaUtil
        {
            get { return _vidaUtil; }

            set { _vidaUtil = value; }
        }

        private string _valorBien;
        public string ValorBien
        {
            get { return _valorBien; }

            set { _valorBien = value; }
        }

        private string _vidaUtilAcelerada;
        public string VidaUtilAcelerada
        {
            get { return _vidaUtilAcelerada; }

            set { _vidaUtilAcelerada = value; }
        }

        private string _valorBienAcelerada;
        public string ValorBienAcelerada
        {
            get { return _valorBienAcelerada; }

            set { _valorBienAcelerada = value; }
        }

        private string _direccion;
        public string Direccion
        {
            get { return _direccion; }

            set { _direccion = value; }
        }

        /// <summary>
        /// IdComuna and IdRegion are saved as arguments 15 and 16. The commune and region names
        /// come only from Bien_Leer and are never sent back.
        /// </summary>
        private int _idComuna;
        public int IdComuna
        {
            get { return _idComuna; }

            set { _idComuna = value; }
        }

        private string _descripcionComuna;
        public string DescripcionComuna
        {
            get { return _descripcionComuna; }

            set { _descripcionComuna = value; }
        }

        private int _idRegion;
        public int IdRegion
        {
            get { return _idRegion; }
            set { _idRegion = value; }
        }

        private string _descripcionRegion;
        public string DescripcionRegion
        {
            get { return _descripcionRegion; }
            set { _descripcionRegion = value; }
        }

        /// <summary>
        /// An int: Bien_Leer converts the rutPropietario column with Conversions.ToInteger, and
        /// GrabarBien sends it bare as argument 17.
        /// </summary>
        private int _rutPropietario;
        public int RutPropietario
        {
            get { return _rutPropietario; }
            set { _rutPropietario = value; }
        }

        private string _nombrePropietario;
        public string NombrePropietario
        {
            get { return _nombrePropietario; }
            set { _nombrePropietario = value; }
        }

        /// <summary>
        /// Expected in dot-thousands, comma-decimal form, which GrabarBien rewrites before saving.
        /// </summary>
        private string _valorPropiedad;
        public string ValorPropiedad
        {
            get { return _valorPropiedad; }

            set { _valorPropiedad = value; }
        }

        private int _monedaPropiedad;
        public int MonedaPropiedad
        {
            get { return _monedaPropiedad; }

            set { _monedaPropiedad = value; }
        }

        private string _valorArriendo;
        public string ValorArriendo
        {
            get { return _valorArriendo; }

            set { _valorArriendo = value; }
        }

        private int _monedaArriendo;
        public int MonedaArriendo
        {
            get { return _monedaArriendo; }

            set { _monedaArriendo = value; }
        }


        private string _comision;
        public string Comision
        {
            get { return _comision; }

            set { _comision = value; }
        }
        /// <summary>
        /// Filled by Bien_Leer, but GrabarBien always sends 0 in its place.
        /// </summary>
        private int _estado;
        public int Estado
        {
            get { return _estado; }

            set { _estado = value; }
        }
        
        /// <summary>
        /// Periodo, Mes, BienDesde, BienHasta and UniNegocio are read only by GeneraDepreciacion,
        /// in that order, as its procedure arguments.
        /// </summary>
        private int _periodo;
        public int Periodo
        {
            get { return _periodo; }

            set { _periodo = value; }
        }


        private int _bienDesde;
        public int BienDesde
        {
            get { return _bienDesde; }

            set { _bienDesde = value; }
        }

        private int _BienHasta;
        public int BienHasta
        {
            get { return _BienHasta; }

            set { _BienHasta = value; }
        }
        
        private int _mes;
        public int Mes
        {
            get { return _mes; }

            set { _mes = value; }
        }
        
        private int _uniNegocio;
        public int UniNegocio
        {
            get { return _uniNegocio; }

            set { _uniNegocio = value; }
        }

        /// <summary>
        /// Doubles each single quote so that a value can sit inside a quoted SQL literal: it's
        /// becomes it''s. Null stays null, and concatenating null gives the empty literal ''.
        /// </summary>
        private static string EscaparTexto(string valor)
        {
            return valor == null ? null : valor.Replace("'", "''");
        }

        //// leer
        public object Bien_Leer()
        {
            object functionReturnValue = false;

            // The id is appended as the only argument, so Id 15 gives " sp_arrBienes_sel 15".
            string strSql = " sp_arrBienes_sel " + Conversions.ToString(_id);
            SqlDataReader dr = _bd.obtenerDatos(strSql);
           
            // Only the first row is read. Each NULL column leaves its property as it was, so
            // values from an earlier read or assignment survive.
            if (dr.Read())
            {
                if ((dr["descripcion"] != DBNull.Value))
                    _descripcion = Conversions.ToString(dr["descripcion"]);

                if ((dr["idTipoBien"] != DBNull.Value))
                    _idTipoBien = Conversions.ToInteger(dr["idTipoBien"]);

                if ((dr["descripcionTipoBien"] != DBNull.Value))
                    _descripcionTipoBien = Conversions.ToString(dr["descripcionTipoBien"]);

                if ((dr["tipoActivo"] != DBNull.Value))
                    _tipoActivo = Conversions.ToInteger(dr["tipoActivo"]);

                if ((dr["condicion"] != DBNull.Value))
                    _condicion = Conversions.ToString(dr["condicion"]);

                if ((dr["contribuciones"] != DBNull.Value))
                    _contribucion = Conversions.ToInteger(dr["contribuciones"]);

                if ((dr["fecContribuciones"] != DBNull.Value))
                    _fecContribuciones = Conversions.ToString(dr["fecContribuciones"]);
                
                if ((dr["montoContribuciones"] != DBNull.Value))
                    _montoContribuciones = Conversions.ToString(dr["montoContribuciones"]);

                if ((dr["tipoDepreciacion"] != DBNull.Value))
                    _tipoDepreciacion = Conversions.ToInteger(dr["tipoDepreciacion"]);

                if ((dr["vidaUtil"] != DBNull.Value))
                    _vidaUtil = Conversions.ToString(dr["vidaUtil"]);

                if ((dr["valorBien"] != DBNull.Value))
                    _valorBien = Conversions.ToString(dr["valorBien"]);

                if ((dr["vidaUtilAcelerada"] != DBNull.Value))
                    _vidaUtilAcelerada = Conversions.ToString(dr["vidaUtilAcelerada"]);

                if ((dr["valorBienAcelerada"] != DBNull.Value))
                    _valorBienAcelerada = Conversions.ToString(dr["valorBienAcelerada"]);

                if ((dr["direccion"] != DBNull.Value))
                    _direccion = Conversions.ToString(dr["direccion"]);

                if ((dr["idComuna"] != DBNull.Value))
                    _idComuna = Conversions.ToInteger(dr["idComuna"]);

                if ((dr["comuna"] != DBNull.Value))
                    _descripcionComuna = Conversions.ToString(dr["comuna"]);

                if ((dr["idRegion"] != DBNull.Value))
                    _idRegion = Conversions.ToInteger(dr["idRegion"]);

                if ((dr["region"] != DBNull.Value))
                    _descripcionRegion = Conversions.ToString(dr["region"]);

                if ((dr["rutPropietario"] != DBNull.Value))
                    _rutPropietario = Conversions.ToInteger(dr["rutPropietario"]);

                if ((dr["nombrePropietario"] != DBNull.Value))
                    _nombrePropietario = Conversions.ToString(dr["nombrePropietario"]);

                if ((dr["valorPropiedad"] != DBNull.Value))
                    _valorPropiedad = Conversions.ToString(dr["valorPropiedad"]);

                if ((dr["monedaPropiedad"] != DBNull.Value))
                    _monedaPropiedad = Conversions.ToInteger(dr["monedaPropiedad"]);

                if ((dr["valorArriendo"] != DBNull.Value))
                    _valorArriendo = Conversions.ToString(dr["valorArriendo"]);

                if ((dr["monedaArriendo"] != DBNull.Value))
                    _monedaArriendo = Conversions.ToInteger(dr["monedaArriendo"]);

                if ((dr["comision"] != DBNull.Value))
                    _comision = Conversions.ToString(dr["comision"]);

                if ((dr["estado"] != DBNull.Value))
                    _estado = Conversions.ToInteger(dr["estado"]);

                // Becomes true only when a row came back. With no row the method returns false and
                // every property is left unchanged.
                functionReturnValue = true;
            }
            // Closing the reader frees the shared connection for the next command on this BD,
            // since a connection without multiple active result sets allows only one open reader.
            dr.Close();
            return functionReturnValue;
        }

        /// grabar
        public object GrabarBien(int nuevo)
        {
            // The call is positional: the 25 arguments must stay in this order, and inserting or
            // moving one shifts every later argument.
            object functionReturnValue = true;

            string strSql = "sp_arrbienes_ins_upd " + Conversions.ToString(nuevo); //0) 1-new 0-update;
            strSql += ",   " + Conversions.ToString(_id); //1) id
            // Text values go inside single quotes after EscaparTexto; numbers go in bare.
            strSql += ",  '" + EscaparTexto(_descripcion) + "'"; //2) descripcion
            strSql += ",   " + Conversions.ToString(_idTipoBien); //3) idTipoBien
            strSql += ",   " + Conversions.ToString(_tipoActivo); //4) tipoActivo
            strSql += ",  '" + EscaparTexto(_condicion) + "'"; //5) condicion
            strSql += ",   " + Conversions.ToString(_contribucion); //6) contribucion
            strSql += ",  '" + EscaparTexto(_fecContribuciones) + "'"; //7) fecContribuciones
            strSql += ",  '" + EscaparTexto(_montoContribuciones) + "'"; //8) montoContribuciones
            strSql += ",   " + Conversions.ToString(_tipoDepreciacion); //9) tipoDepreciacion
            strSql += ",  '" + EscaparTexto(_vidaUtil) + "'"; //10) vidaUtil
            strSql += ",  '" + EscaparTexto(_valorBien) + "'"; //11) valorBien
            strSql += ",  '" + EscaparTexto(_vidaUtilAcelerada) + "'"; //12) vidaUtilAcelerada
            strSql += ",  '" + EscaparTexto(_valorBienAcelerada) + "'"; //13) valorBienAcelerada
            strSql += ",  '" + EscaparTexto(_direccion) + "'"; //14) direccion
            strSql += ",   " + Conversions.ToString(_idComuna); //15) idComuna
            strSql += ",   " + Conversions.ToString(_idRegion); //16) idRegion
            strSql += ",   " + Conversions.ToString(_rutPropietario);//17) rutPropietario
            strSql += ",  '" + EscaparTexto(_nombrePropietario) + "'"; //18) nombrePropietario
            // Turns a local-format amount into a dot-decimal one: "1.234.567,50" drops its dots to
            // give "1234567,50", and then the comma becomes a dot, giving "1234567.50".
            strSql += ",  '" + EscaparTexto(_valorPropiedad.Replace(".", "").Replace(",", ".")) + "'"; //19) valorPropiedad
            strSql += ",   " + Conversions.ToString(_monedaPropiedad); //20) monedaPropiedad
            strSql += ",  '" + EscaparTexto(_valorArriendo.Replace(".", "").Replace(",", ".")) + "'"; //21) valorArriendo
            strSql += ",   " + Conversions.ToString(_monedaArriendo); //22) monedaArriendo
            // Comision gets the same dot and comma rewrite as the two amounts above.
            strSql += ",  '" + EscaparTexto(_comision.Replace(".", "").Replace(",", ".")) + "'"; //23) comision
            strSql += ",  0";//24) estado

            // The result comes from BD.EjecutarSQL: true on success, or false after it has logged
            // and shown the error. This overload passes nuevo as false, so a duplicate key does
            // not set BD.pkregistro.
            functionReturnValue = _bd.EjecutarSQL(strSql);

            return functionReturnValue;
        }

        /// eliminar
        public object EliminarBien()
        {
            object functionReturnValue = true;

            // Deletes by Id alone. The result follows the same EjecutarSQL rules as in GrabarBien.
            string strSql = "sp_arrBienes_del " + Conversions.ToString(_id) ;
                  functionReturnValue = _bd.EjecutarSQL(strSql);

            return functionReturnValue;
        }

        public bool GeneraDepreciacion()
        {
            bool functionReturnValue = false;

            try
            {
                // The trailing space separates the procedure name from the first argument.
                string strSql = "sp_conGeneraDepreciacion ";

                // For example, Periodo 12, Mes 4, BienDesde 1, BienHasta 50 and UniNegocio 2 give
                // "sp_conGeneraDepreciacion 12, 4, 1, 50, 2".
                strSql += Strings.Trim(Conversions.ToString(_periodo));
                strSql += ", " + Conversions.ToString(_mes);
                strSql += ", " + Conversions.ToString(_bienDesde);
                strSql += ", " + Conversions.ToString(_BienHasta);
                strSql += ", " + Conversions.ToString(_uniNegocio);

                _bd.EjecutarSQL(strSql);

                // _isondatabase is set and true is returned once the procedure call has been
                // issued.
                _isondatabase = true;
                functionReturnValue = true;
            }
            catch (Exception)
            {
                functionReturnValue = false;
            }

            return functionReturnValue;
        }
        
        // Base de datos
        BD _bd;
        bool _isondatabase;
    }
}
