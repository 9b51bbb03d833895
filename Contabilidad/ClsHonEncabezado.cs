/*
 * Holds one fee-document header in private fields exposed through plain get/set properties, and
 * moves it to and from SQL Server through the BD helper built from the connection string. Callers
 * set the key properties first, because each query builds its WHERE clause or argument list from
 * the current field values at call time. Leer loads a HonEncabezado row by rut, document type,
 * number and origen. Grabar sends every field positionally to a stored procedure, and Borrar
 * deletes the matching header and detail rows in one batch. Leer_Documento and UltimoDocto read
 * cyvEncabezado instead, and Honorarios returns a listing DataSet built from a dictionary of
 * filters.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using System.Data.SqlClient;
using System.Globalization;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;

namespace Contabilidad
{
    public class ClsHonEncabezado
    {
        /// <summary>
        /// Data-access helper created once in the constructor and shared by every query method;
        /// each method opens its own reader or command through it.
        /// </summary>
        BD _bd;
        /// <summary>
        /// Set only by Grabar, to the result of the stored-procedure call; nothing shown here reads
        /// it.
        /// </summary>
        bool _isondatabase;

	// Variables locales para las propiedades
    
    private int _tipo_ingreso;
	
    private int _correlativo;
	
    private int _rut;
	
    /// <summary>
    /// Used as the tipo filter in Leer and Borrar and as the third Grabar argument. Leer stores the
    /// row's tipo column in _tipo_ingreso rather than here.
    /// </summary>
    private int _tipo_documento;
	
    /// <summary>
    /// Document number, part of the key in Leer, Borrar and Leer_Documento; stored as long to hold
    /// numbers beyond the int range.
    /// </summary>
    private long _num_documento;
	
    private long _num_documento_fin;
	
    private int _periodo;
	
    private int _mes;
	
    private int _ag_Ret;
	
    private int _Activo_Fijo;
	
    private int _sucursal;
	
    private DateTime _fecha_Ing;// Fecha de ingreso
	
    private DateTime _fecha_Rec;
	
    private DateTime _fecha_Vto;
	
    private long _orden_Compra;
	
    private int _doc_Ref;
	
    private long _num_documento_Doc_Ref;
	
    private string _glosa;
	
    private decimal _monto_Afecto;
	
    private decimal _monto_Exento;
	
    private decimal _iva;
	
    private decimal _monto_Iva;
	
    private decimal _monto_Retencion;
	
    private decimal _imp_Especifico;
	
    private decimal _iva_Ret;
	
    private decimal _iva_Rec;
	
    private decimal _monto_Adicional;
	
    private decimal _monto_Total;
	
    private string _loging;// Usuario que ingresó el dato
	
    /// <summary>
    /// Kept as a value type, so a record never loaded or set holds DateTime.MinValue, and Grabar
    /// sends that value as text.
    /// </summary>
    private DateTime _fecing;
	
    private DateTime _fec_compro;
	
    private string _logmod;
	
    private DateTime _fecmod;
	
    private int _Unidad_Negocio;
	
    private int _SinDerechoCredito;
	
    private int _CreditoProporcional;
	
    private int _agno_compro;
	
    private int _tc;
	
    private int _num_compro;
	
    private int _origen;// Origen del registro
    
    /// <summary>
    /// Sent only as the last Grabar argument; Leer does not fill it, so it keeps whatever the
    /// caller set.
    /// </summary>
    private int _origenActualizado;
    private int _tipohonorario;// Tipo del honorario
    
    

    
    /// <summary>
    /// The connection string goes straight to BD; no query runs until a method is called.
    /// </summary>
    public ClsHonEncabezado(string strCon)
    {
       _bd = new BD(strCon);
    }





    
    public virtual int tipo_ingreso {
			get {
				return _tipo_ingreso;
			}
			set {
				_tipo_ingreso = value;
			}
		}

		
    public virtual int correlativo {
			get {
				return _correlativo;
			}
			set {
				_correlativo = value;
			}
		}

		
    public virtual int Rut {
			get {
				return _rut;
			}
			set {
				_rut = value;
			}
		}

		
    public virtual int tipo_documento {
			get {
				return _tipo_documento;
			}
			set {
				_tipo_documento = value;
			}
		}

		
    public virtual long num_documento {
			get {
				return _num_documento;
			}
			set {
				_num_documento = value;
			}
		}

		
    public virtual long num_documento_fin {
			get {
				return _num_documento_fin;
			}
			set {
				_num_documento_fin = value;
			}
		}

		
    public virtual int Periodo {
			get {
				return _periodo;
			}
			set {
				_periodo = value;
			}
		}

		
    public virtual int Mes {
			get {
				return _mes;
			}
			set {
				_mes = value;
			}
		}

		
    public virtual int Ag_ret {
			get {
				return _ag_Ret;
			}
			set {
				_ag_Ret = value;
			}
		}

		
    public virtual int Activo_Fijo {
			get {
				return _Activo_Fijo;
			}
			set {
				_Activo_Fijo = value;
			}
		}

		
    public virtual int Sucursal {
			get {
				return _sucursal;
			}
			set {
				_sucursal = value;
			}
		}

		
    public virtual DateTime Fecha_ing {
			get {
				return _fecha_Ing;
			}
			set {
				_fecha_Ing = value;
			}
		}

		
    public virtual DateTime Fecha_rec {
			get {
				return _fecha_Rec;
			}
			set {
				_fecha_Rec = value;
			}
		}

		
    public virtual DateTime Fecha_vto {
			get {
				return _fecha_Vto;
			}
			set {
				_fecha_Vto = value;
			}
		}

		
    public virtual long Orden_compra {
			get {
				return _orden_Compra;
			}
			set {
				_orden_Compra = value;
			}
		}

		
    public virtual int Doc_ref {
			get {
				return _doc_Ref;
			}
			set {
				_doc_Ref = value;
			}
		}

		
    public virtual long num_documento_doc_ref {
			get {
				return _num_documento_Doc_Ref;
			}
			set {
				_num_documento_Doc_Ref = value;
			}
		}

		
    public virtual string Glosa {
			get {
				return _glosa;
			}
			set {
				_glosa = value;
			}
		}

		
    public virtual decimal Monto_afecto {
			get {
				return _monto_Afecto;
			}
			set {
				_monto_Afecto = value;
			}
		}

		
    public virtual decimal Monto_exento {
			get {
				return _monto_Exento;
			}
			set {
				_monto_Exento = value;
			}
		}

		
    public virtual decimal Iva {
			get {
				return _iva;
			}
			set {
				_iva = value;
			}
		}

		
    public virtual decimal Monto_iva {
			get {
				return _monto_Iva;
			}
			set {
				_monto_Iva = value;
			}
		}

		
    public virtual decimal monto_Retencion {
			get {
				return _monto_Retencion;
			}
			set {
				_monto_Retencion = value;
			}
		}

		
    public virtual decimal Imp_especifico {
			get {
				return _imp_Especifico;
			}
			set {
				_imp_Especifico = value;
			}
		}

		
    public virtual decimal Iva_ret {
			get {
				return _iva_Ret;
			}
			set {
				_iva_Ret = value;
			}
		}

		
    public virtual decimal Iva_rec {
			get {
				return _iva_Rec;
			}
			set {
				_iva_Rec = value;
			}
		}

		
    public virtual decimal Monto_adicional {
			get {
				return _monto_Adicional;
			}
			set {
				_monto_Adicional = value;
			}
		}

		
    public virtual decimal Monto_total {
			get {
				return _monto_Total;
			}
			set {
				_monto_Total = value;
			}
		}

		
    public virtual string Loging {
			get {
				return _loging;
			}
			set {
				_loging = value;
			}
		}

		
    public virtual DateTime Fecing {
			get {
				return _fecing;
			}
			set {
				_fecing = value;
			}
		}

		
    public virtual DateTime fec_compro {
			get {
				return _fec_compro;
			}
			set {
				_fec_compro = value;
			}
		}

		
    public virtual string Logmod {
			get {
				return _logmod;
			}
			set {
				_logmod = value;
			}
		}

		
    public virtual DateTime Fecmod {
			get {
				return _fecmod;
			}
			set {
				_fecmod = value;
			}
		}

		
    public virtual int Unidad_Negocio {
			get {
				return _Unidad_Negocio;
			}
			set {
				_Unidad_Negocio = value;
			}
		}

		
    public virtual int SinDerechoCredito {
			get {
				return _SinDerechoCredito;
			}
			set {
				_SinDerechoCredito = value;
			}
		}

		
    public virtual int CreditoProporcional {
			get {
				return _CreditoProporcional;
			}
			set {
				_CreditoProporcional = value;
			}
		}

		
    public virtual int agno_compro {
			get {
				return _agno_compro;
			}
			set {
				_agno_compro = value;
			}
		}

		
    public virtual int tc {
			get {
				return _tc;
			}
			set {
				_tc = value;
			}
		}

		
    public virtual int num_compro {
			get {
				return _num_compro;
			}
			set {
				_num_compro = value;
			}
		}

		
    public virtual int origen {
			get {
				return _origen;
			}
			set {
				_origen = value;
			}
		}


    public virtual int origenActualizado {
            get {
                return _origenActualizado;
            }
            set {
                _origenActualizado = value;
            }
    }
    public virtual int tipohonorario {
        get {
            return _tipohonorario;
        }
        set {
            _tipohonorario = value;
        }
    }

    /// <summary>
    /// Prepares a value for a single-quoted T-SQL literal: null becomes empty and each apostrophe
    /// is doubled, so a'b becomes a''b. Callers add the surrounding quotes.
    /// </summary>
    private static string Texto(string valor)
    {
        return (valor ?? "").Replace("'", "''");
    }

    /// <summary>
    /// Emits a whole number unquoted and anything else as a quoted literal. For example, "12" gives
    /// 12, " -3" gives -3 because NumberStyles.Integer allows surrounding spaces and a sign, and
    /// "a'b" gives 'a''b'. Null fails the parse and becomes ''.
    /// </summary>
    private static string Valor(string valor)
    {
        long numero;
        if (long.TryParse(valor, NumberStyles.Integer, CultureInfo.InvariantCulture, out numero))
            return numero.ToString(CultureInfo.InvariantCulture);
        return "'" + Texto(valor) + "'";
    }

    /// <summary>
    /// Looks for a cyvEncabezado row with tipo_ingreso 1 matching the current document number, type
    /// and rut. On a match it copies correlativo, periodo and mes into this object and returns
    /// true; otherwise it returns false and leaves the fields unchanged.
    /// </summary>
    public bool Leer_Documento()
      {
          bool result = false;
          string strSQL = " SELECT * FROM cyvEncabezado ";
            strSQL += " WHERE tipo_ingreso   = 1 ";
            strSQL = strSQL + " AND num_documento = " + Conversions.ToString(this._num_documento);
            strSQL = strSQL + " AND tipo_documento = " + Conversions.ToString(this._tipo_documento);
          strSQL = strSQL + " AND rut = " + Conversions.ToString(this._rut);
          SqlDataReader loRs = this._bd.obtenerDatos(strSQL, 45);
          // Only the first returned row is read; any further matches are ignored.
          if (loRs.Read()) {
              if (!Information.IsDBNull(loRs["correlativo"])) {
                  this._correlativo = Conversions.ToInteger(loRs["correlativo"]);
              }
              if (!Information.IsDBNull(loRs["periodo"])) {
                  this._periodo = Conversions.ToInteger(loRs["periodo"]);
              }
              if (!Information.IsDBNull(loRs["mes"])) {
                  this._mes = Conversions.ToInteger(loRs["mes"]);
              }
              result = true;
          }

          // The reader is closed before returning so the connection behind it is released for the
          // next query.
          loRs.Close();
          return result;
      }

    /// <summary>
    /// Fills this object from the HonEncabezado row whose rut, tipo, numero and origen equal the
    /// current fields, and returns true if a row was found. Columns that are NULL leave the
    /// matching field at its previous value, so reusing one instance across lookups can carry stale
    /// values. Amount fields other than monto_retencion and monto_total are not read here.
    /// </summary>
    public bool Leer()
      {
          bool result = false;
          string strSQL = " SELECT * FROM HonEncabezado ";
          strSQL = strSQL + " WHERE rut   = " + Conversions.ToString(this._rut);
          strSQL = strSQL + " AND  tipo  = " + Conversions.ToString(this._tipo_documento);
          strSQL = strSQL + " AND  numero  = " + Conversions.ToString(this._num_documento);
          strSQL = strSQL + " AND origen = " + Conversions.ToString(this._origen);
          SqlDataReader loRs = this._bd.obtenerDatos(strSQL, 45);
          if (loRs.Read()) {
              if (!Information.IsDBNull(loRs["origen"])) {
                  this._origen = Conversions.ToInteger(loRs["origen"]);
              }
              if (!Information.IsDBNull(loRs["rut"])) {
                  this._rut = Conversions.ToInteger(loRs["rut"]);
              }
              if (!Information.IsDBNull(loRs["tipo"])) {
                  // The row's tipo goes into _tipo_ingreso, while the WHERE clause above matched
                  // tipo against _tipo_documento.
                  this._tipo_ingreso = Conversions.ToInteger(loRs["tipo"]);
              }
              if (!Information.IsDBNull(loRs["tipohonorario"])) {
                  this._tipohonorario = Conversions.ToInteger(loRs["tipohonorario"]);
              }
              if (!Information.IsDBNull(loRs["numero"])) {
                  this._num_documento = Conversions.ToLong(loRs["numero"]);
              }
              if (!Information.IsDBNull(loRs["periodo"])) {
                  this._periodo = Conversions.ToInteger(loRs["periodo"]);
              }
              if (!Information.IsDBNull(loRs["mes"])) {
                  this._mes = Conversions.ToInteger(loRs["mes"]);
              }
              if (!Information.IsDBNull(loRs["fecha_ing"])) {
                  this._fecha_Ing = Conversions.ToDate(loRs["fecha_ing"]);
              }
              if (!Information.IsDBNull(loRs["fecha_rec"])) {
                  this._fecha_Rec = Conversions.ToDate(loRs["fecha_Rec"]);
              }
              if (!Information.IsDBNull(loRs["fecha_vto"])) {
                  this._fecha_Vto = Conversions.ToDate(loRs["fecha_Vto"]);
              }
              if (!Information.IsDBNull(loRs["orden_compra"])) {
                  this._orden_Compra = Conversions.ToLong(loRs["orden_Compra"]);
              }
              if (!Information.IsDBNull(loRs["doc_ref"])) {
                  this._doc_Ref = Conversions.ToInteger(loRs["doc_ref"]);
              }
              if (!Information.IsDBNull(loRs["num_doc_ref"])) {
                  this._num_documento_Doc_Ref = Conversions.ToLong(loRs["num_doc_ref"]);
              }
              if (!Information.IsDBNull(loRs["glosa"])) {
                  this._glosa = Conversions.ToString(loRs["glosa"]);
              }
              if (!Information.IsDBNull(loRs["unidad_negocio"])) {
                  this._Unidad_Negocio = Conversions.ToInteger(loRs["unidad_negocio"]);
              }
              if (!Information.IsDBNull(loRs["monto_retencion"])) {
                  this._monto_Retencion = Conversions.ToDecimal(loRs["monto_retencion"]);
              }
              if (!Information.IsDBNull(loRs["monto_total"])) {
                  this._monto_Total = Conversions.ToDecimal(loRs["monto_total"]);
              }
              if (!Information.IsDBNull(loRs["tc"])) {
                  this._tc = Conversions.ToInteger(loRs["tc"]);
              }
              if (!Information.IsDBNull(loRs["num_compro"])) {
                  this._num_compro = Conversions.ToInteger(loRs["num_compro"]);
              }
              if (!Information.IsDBNull(loRs["fec_compro"])) {
                  this._fec_compro = Conversions.ToDate(loRs["fec_compro"]);
              }
              if (!Information.IsDBNull(loRs["loging"])) {
                  this._loging = Conversions.ToString(loRs["loging"]);
              }
              if (!Information.IsDBNull(loRs["fecing"])) {
                  this._fecing = Conversions.ToDate(loRs["fecing"]);
              }
              if (!Information.IsDBNull(loRs["logmod"])) {
                  this._logmod = Conversions.ToString(loRs["logmod"]);
              }
              if (!Information.IsDBNull(loRs["fecmod"])) {
                  this._fecmod = Conversions.ToDate(loRs["fecmod"]);
              }
              // True means a row existed; it does not guarantee that every column was non-NULL.
              result = true;
          }

          loRs.Close();
          return result;
      }

    /// <summary>
    /// Calls sp_honGrabar_Encabezado with 33 positional arguments in a fixed order, so any change
    /// to the procedure's parameter list must be matched here one for one. The boolean from
    /// EjecutarSQL is returned and also stored in _isondatabase. Strings go through Texto and are
    /// quoted, dates are quoted text from Conversions.ToString, and decimals use the invariant
    /// culture.
    /// </summary>
    public bool Grabar()
    {
        string strSQL = " exec sp_honGrabar_Encabezado ";
         strSQL +=Conversions.ToString(_origen);
        
          strSQL = strSQL + "," + Conversions.ToString(this._rut);
          strSQL = strSQL + "," + Conversions.ToString(this._tipo_documento);
        
         
          strSQL = strSQL + "," + Conversions.ToString(this._num_documento);
        
          strSQL = strSQL + "," + Conversions.ToString(this._mes);
           strSQL = strSQL + "," + Conversions.ToString(this._periodo);
          strSQL = strSQL + "," + Conversions.ToString(this._tipohonorario);
          strSQL = strSQL + "," + Conversions.ToString(this._ag_Ret);
          strSQL = strSQL + "," + Conversions.ToString(this._Activo_Fijo);
          strSQL = strSQL + "," + Conversions.ToString(this._sucursal);
          strSQL = strSQL + ",'" + Conversions.ToString(this._fecha_Ing) + "'";
         
          strSQL = strSQL + ",'" + Conversions.ToString(this._fecha_Rec) + "'";
          strSQL = strSQL + ",'" + Conversions.ToString(this._fecha_Vto) + "'";
          strSQL = strSQL + "," + Conversions.ToString(this._orden_Compra);
          strSQL = strSQL + "," + Conversions.ToString(this._doc_Ref);
          strSQL = strSQL + "," + Conversions.ToString(this._num_documento_Doc_Ref);
          strSQL = strSQL + ",'" + Texto(_glosa) + "'";
          strSQL = strSQL + "," + Conversions.ToString(this._Unidad_Negocio);
          // Invariant culture always writes a period as the decimal separator, so 1234.5 becomes
          // 1234.5 whatever the machine's regional settings.
          strSQL = strSQL + "," + _monto_Afecto.ToString(CultureInfo.InvariantCulture);
          strSQL = strSQL + "," + _monto_Exento.ToString(CultureInfo.InvariantCulture);
          strSQL = strSQL + "," + _iva.ToString(CultureInfo.InvariantCulture);
          strSQL = strSQL + "," + _monto_Iva.ToString(CultureInfo.InvariantCulture);
          strSQL = strSQL + "," + _imp_Especifico.ToString(CultureInfo.InvariantCulture);
          strSQL = strSQL + "," + _iva_Ret.ToString(CultureInfo.InvariantCulture);
          strSQL = strSQL + "," + _iva_Rec.ToString(CultureInfo.InvariantCulture);
          strSQL = strSQL + "," + _monto_Adicional.ToString(CultureInfo.InvariantCulture);
          strSQL = strSQL + "," + _monto_Total.ToString(CultureInfo.InvariantCulture);
          strSQL = strSQL + "," + _monto_Retencion.ToString(CultureInfo.InvariantCulture);
          // Prefixing 0 still yields a numeric literal of the same value for non-negative numbers:
          // 1 becomes 01 and 0 becomes 00.
          strSQL = strSQL + ",0" + Conversions.ToString(this._CreditoProporcional);
          strSQL = strSQL + ",0" + Conversions.ToString(this._SinDerechoCredito);
          strSQL = strSQL + ",'" + Texto(_loging) + "'";
          strSQL = strSQL + ",'" + Conversions.ToString(this._fecing) + "'";
          strSQL = strSQL + ",'" + Texto(_logmod) + "'";
          strSQL = strSQL + ",'" + Conversions.ToString(this._fecmod) + "'";
          // Last positional argument; it must stay after the audit fields to keep the procedure's
          // parameter order.
          strSQL = strSQL + "," + Conversions.ToString(_origenActualizado);
      
        bool ok = this._bd.EjecutarSQL(strSQL, false, true);
        this._isondatabase = ok;
        return ok;
    }

    /// <summary>
    /// Returns, as text, the highest correlativo in cyvencabezado for the current context. With
    /// tipo_ingreso 1 the range is the current month and period; otherwise it covers tipo_ingreso 2
    /// rows with the current document type. COALESCE turns an empty range into 0, so a month with
    /// no rows returns "0" rather than an empty string.
    /// </summary>
    public string UltimoDocto()
       {
           string result = "";
           string strSQL;
           if (this._tipo_ingreso == 1) {

              strSQL = "SELECT    COALESCE(MAX(correlativo),0) as numero ";
              strSQL += " FROM cyvencabezado";
              strSQL += " WHERE tipo_ingreso =1 ";
              strSQL = strSQL + " AND mes  = " + Conversions.ToString(this._mes);
              strSQL = strSQL + " AND periodo = " + Conversions.ToString(this._periodo);
          } else {
              strSQL = "SELECT    COALESCE(MAX(correlativo),0) as numero ";
              strSQL += " FROM cyvencabezado";
              strSQL += " WHERE tipo_ingreso =2 ";
              strSQL = strSQL + " AND tipo_documento = " + Conversions.ToString(this.tipo_documento);
          }
          // An aggregate query returns one row, so the else branch below is reached only if the
          // reader yields nothing.
          SqlDataReader loRs = this._bd.obtenerDatos(strSQL, 45);
          if (loRs.Read()) {
              if (!Information.IsDBNull(loRs["numero"])) {
                  result = Conversions.ToString(loRs["numero"]);
              }
              loRs.Close();
          } else {
              loRs.Close();
              result = "";
          }
        
          return result;
      }
     /// <summary>
     /// Deletes the header and its detail lines that share rut, tipo, numero and origen, sending
     /// both DELETE statements as one batch. Any exception is shown to the user through
     /// MdlVariables.Alerta_Msgbox and reported as false instead of being rethrown.
     /// </summary>
     public bool Borrar()
      {
          bool result;
          try {
              string strSQL = " DELETE FROM [dbo].[honEncabezado] ";
              strSQL = strSQL + " WHERE rut   = " + Conversions.ToString(this._rut);
              strSQL = strSQL + " AND  tipo  = " + Conversions.ToString(this._tipo_documento);
              strSQL = strSQL + " AND  numero  = " + Conversions.ToString(this._num_documento);
              strSQL = strSQL + " AND  origen  = " + Conversions.ToString(this._origen);
              // The detail delete uses the same four key values as the header delete, so both
              // tables are cleared for exactly one document.
              strSQL = strSQL + " DELETE FROM [dbo].[honDetalle] ";
              strSQL = strSQL + " WHERE rut   = " + Conversions.ToString(this._rut);
              strSQL = strSQL + " AND  tipo  = " + Conversions.ToString(this._tipo_documento);
              strSQL = strSQL + " AND  numero  = " + Conversions.ToString(this._num_documento);
              strSQL = strSQL + " AND  origen  = " + Conversions.ToString(this._origen);
              result = this._bd.EjecutarSQL(strSQL, false, true);
          } catch (Exception exception)
           {
              // SetProjectError and ClearProjectError keep the Visual Basic runtime's error state
              // in step while the message is shown.
              ProjectData.SetProjectError(exception);
              Exception ex = exception;
              result = false;
              MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
              ProjectData.ClearProjectError();
          }

          return result;
      }
    /// <summary>
    /// Runs sp_HonListadoHonorarios and returns its result as a DataSet. The dictionary must
    /// contain all ten keys used below; the Dictionary indexer throws KeyNotFoundException for any
    /// missing key. periodo, mes, FecIni and FecFin are always sent quoted, and the rest go through
    /// Valor, so numeric text is passed unquoted.
    /// </summary>
    public DataSet Honorarios(Dictionary<string,string> filtro)
    {
        string sql = "  sp_HonListadoHonorarios "+ Valor(filtro["tipo"]);
        sql += ", '" + Texto(filtro["periodo"]) + "'";
        sql += ", '" + Texto(filtro["mes"]) + "'";
        sql += ",'" + Texto(filtro["FecIni"]) + "'";
        sql += ", '" + Texto(filtro["FecFin"]) + "'";
        sql += ", "+ Valor(filtro["Estado"]) ;
        sql += ", " + Valor(filtro["Contabilizado"]);
        sql += ", " + Valor(filtro["porfecdoc"]);
        sql += ", " + Valor(filtro["unineg"]);
        sql += ", " + Valor(filtro["origen"]);
        // The statement must be stored with SetSentencia before ObtenerDataset runs it.
        _bd.SetSentencia(sql);
        return _bd.ObtenerDataset();
    }
    }
}
