/*
 * Holds one header row of cyvEncabezado, or of its cyvEncabezadoTemp copy, in private fields
 * behind properties, and moves that row between those fields and SQL Server. A caller first sets
 * key fields such as tipo_ingreso, tipo_documento, rut, num_documento, mes, periodo or
 * correlativo, then calls a read method, which overwrites fields from the first matching row. To
 * save, the caller sets the fields and calls Grabar, which passes them by position to a stored
 * procedure. Other methods find the highest or next correlativo, manage per-user correlative
 * ranges in cyvCorrelativos, delete documents through stored procedures, count payments and
 * recompute a referenced document's balance. Every statement is built by string concatenation,
 * with numbers inserted as text and free text quote-doubled by EscaparTexto, and all of them go
 * through the single BD object made in the constructor.
 */
using System;
using System.Data.SqlClient;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using PrixusUtiles;

namespace Contabilidad
{
	public class ClscyvEncabezado
	{

		/// <summary>
		/// Every query and command in the class goes through this one object, which is created once
		/// in the constructor from the connection string. Most methods call its CerrarBD when they
		/// finish instead of discarding it, so one instance can serve many calls in a row.
		/// </summary>
		private BD _bd;
		/// <summary>
		/// Starts false and is changed only by Grabar, which sets it to the outcome of the most
		/// recent save.
		/// </summary>
		private bool _isondatabase = false;

		/// <summary>
		/// origen, importacion, importacionsii, aprobacion and publicaSII are sent by Grabar, but
		/// no read method here fills them. After a read they still hold whatever the caller set
		/// before, or their defaults on a fresh instance.
		/// </summary>
		private decimal _origen;
		private int _nulo;
		private int _tipo_ingreso;
		/// <summary>
		/// correlativo has several roles. It is part of the key within mes and periodo, it is the
		/// number searched for by Leer's type 223 branch, it is the counter value written to
		/// cyvCorrelativos, and it receives the results of the range and highest-value lookups.
		/// </summary>
		private long _correlativo;
		private int _rut;
		private int _tipo_documento;
		private long _num_documento;
		/// <summary>
		/// Upper end of the block that starts at num_documento. It takes part in lookups only
		/// through Leer's type 223 range test, and Grabar sends it right after num_documento.
		/// </summary>
		private long _num_documento_fin;
		private int _periodo;
		private int _mes;
		private int _ag_Ret;
		private int _Activo_Fijo;
		private int _sucursal;
		/// <summary>
		/// Like fecing and fecmod, these dates are DateTime.MinValue on a fresh instance and stay
		/// so when the loaded column is null. Grabar then sends such a date as 01/01/0001 00:00:00.
		/// </summary>
		private DateTime _fecha_Ing;
		private DateTime _fecha_Rec;
		private DateTime _fecha_Vto;
		private long _orden_Compra;
		private int _doc_Ref;
		private long _num_documento_Doc_Ref;
		/// <summary>
		/// Glosa, url and Tipo_compra are null on a fresh instance. Grabar passes them through
		/// EscaparTexto, so a null field is written as the empty literal ''.
		/// </summary>
		private string _glosa;
		private decimal _monto_Afecto;
		private decimal _monto_Exento;
		private decimal _iva;
		private decimal _monto_Iva;
		private decimal _imp_Especifico;
		private decimal _iva_Ret;
		private decimal _iva_Rec;
		private decimal _monto_Adicional;
		private decimal _monto_Total;
		/// <summary>
		/// Filled from the row by Leer and LeerDocumento. It is used as the user key by
		/// UltimoDoctoPorUsuario, GrabaFolioUsuario and BorraFolioUsuario, so it must name the user
		/// before those calls.
		/// </summary>
		private string _loging;
		private DateTime _fecing;
		private string _logmod;
		private DateTime _fecmod;
		private int _Unidad_Negocio;
		private int _SinDerechoCredito;
		private int _CreditoProporcional;
		/// <summary>
		/// agno_compro, tc and num_compro are filled by Leer and LeerDocumento but are not among
		/// the arguments Grabar sends, so changing them has no effect on a save.
		/// </summary>
		private int _agno_compro;
		private int _tc;
		private int _num_compro;
		private int _importacion;
		private string _url;
		private int _importacionsii;
		private int _aprobacion;
		/// <summary>
		/// Grabar sends this flag as 1 or 0, in the same way it sends its nuevo argument.
		/// </summary>
		private bool _publicaSII;
		private string _tipo_compra;
		private int _origen_cyv;

		/// <summary>
		/// Only builds the BD object and loads nothing. Numeric fields start at 0, strings at null
		/// and dates at DateTime.MinValue until they are set or read.
		/// </summary>
		public ClscyvEncabezado(string strCon)
		{
			this._bd = new BD(strCon);
		}

		/// <summary>
		/// This and the following virtual properties are plain pass-throughs with no validation.
		/// Because they are virtual, a derived class can override them. Methods below that use a
		/// property instead of its field (tipo_documento, Loging, correlativo) would then pick up
		/// that override.
		/// </summary>
		public virtual int nulo
		{
			set
			{
				this._nulo = value;
			}
			get
			{
				return this._nulo;
			}
		}

		public virtual int tipo_ingreso
		{
			set
			{
				this._tipo_ingreso = value;
			}
			get
			{
				return this._tipo_ingreso;
			}
		}

		public virtual long correlativo
		{
			set
			{
				this._correlativo = value;
			}
			get
			{
				return this._correlativo;
			}
		}

		public virtual int Rut
		{
			set
			{
				this._rut = value;
			}
			get
			{
				return this._rut;
			}
		}

		public virtual int tipo_documento
		{
			set
			{
				this._tipo_documento = value;
			}
			get
			{
				return this._tipo_documento;
			}
		}

		public virtual long num_documento
		{
			set
			{
				this._num_documento = value;
			}
			get
			{
				return this._num_documento;
			}
		}

		public virtual long num_documento_fin
		{
			set
			{
				this._num_documento_fin = value;
			}
			get
			{
				return this._num_documento_fin;
			}
		}

		/// <summary>
		/// Periodo and Mes scope the correlativo numbering. LeerCorrelativo, UltimoDoctoTemp, the
		/// cyvCorrelativos queries and the tipo_ingreso 1 branch of UltimoDocto all filter on both.
		/// </summary>
		public virtual int Periodo
		{
			set
			{
				this._periodo = value;
			}
			get
			{
				return this._periodo;
			}
		}

		public virtual int Mes
		{
			set
			{
				this._mes = value;
			}
			get
			{
				return this._mes;
			}
		}

		public virtual int Ag_ret
		{
			set
			{
				this._ag_Ret = value;
			}
			get
			{
				return this._ag_Ret;
			}
		}

		public virtual int Activo_Fijo
		{
			set
			{
				this._Activo_Fijo = value;
			}
			get
			{
				return this._Activo_Fijo;
			}
		}

		public virtual int Sucursal
		{
			set
			{
				this._sucursal = value;
			}
			get
			{
				return this._sucursal;
			}
		}

		public virtual DateTime Fecha_ing
		{
			set
			{
				this._fecha_Ing = value;
			}
			get
			{
				return this._fecha_Ing;
			}
		}

		public virtual DateTime Fecha_rec
		{
			set
			{
				this._fecha_Rec = value;
			}
			get
			{
				return this._fecha_Rec;
			}
		}

		public virtual DateTime Fecha_vto
		{
			set
			{
				this._fecha_Vto = value;
			}
			get
			{
				return this._fecha_Vto;
			}
		}

		public virtual long Orden_compra
		{
			set
			{
				this._orden_Compra = value;
			}
			get
			{
				return this._orden_Compra;
			}
		}

		public virtual int Doc_ref
		{
			set
			{
				this._doc_Ref = value;
			}
			get
			{
				return this._doc_Ref;
			}
		}

		/// <summary>
		/// Leer and LeerDocumento fill this from the column num_doc_ref, whose name differs from
		/// the property's. ActualizarSaldoDocumentoReferenciado reads the same column to find the
		/// document whose balance it changes.
		/// </summary>
		public virtual long num_documento_doc_ref
		{
			set
			{
				this._num_documento_Doc_Ref = value;
			}
			get
			{
				return this._num_documento_Doc_Ref;
			}
		}

		public virtual string Glosa
		{
			set
			{
				this._glosa = value;
			}
			get
			{
				return this._glosa;
			}
		}

		public virtual decimal Monto_afecto
		{
			set
			{
				this._monto_Afecto = value;
			}
			get
			{
				return this._monto_Afecto;
			}
		}

		public virtual decimal Monto_exento
		{
			set
			{
				this._monto_Exento = value;
			}
			get
			{
				return this._monto_Exento;
			}
		}

		public virtual decimal Iva
		{
			set
			{
				this._iva = value;
			}
			get
			{
				return this._iva;
			}
		}

		public virtual decimal Monto_iva
		{
			set
			{
				this._monto_Iva = value;
			}
			get
			{
				return this._monto_Iva;
			}
		}

		public virtual decimal Imp_especifico
		{
			set
			{
				this._imp_Especifico = value;
			}
			get
			{
				return this._imp_Especifico;
			}
		}

		public virtual decimal Iva_ret
		{
			set
			{
				this._iva_Ret = value;
			}
			get
			{
				return this._iva_Ret;
			}
		}

		public virtual decimal Iva_rec
		{
			set
			{
				this._iva_Rec = value;
			}
			get
			{
				return this._iva_Rec;
			}
		}

		public virtual decimal Monto_adicional
		{
			set
			{
				this._monto_Adicional = value;
			}
			get
			{
				return this._monto_Adicional;
			}
		}

		/// <summary>
		/// Monto_total is the only amount that enters ActualizarSaldoDocumentoReferenciado. It is
		/// the starting balance of a referenced document and the value summed for each note that
		/// points at it.
		/// </summary>
		public virtual decimal Monto_total
		{
			set
			{
				this._monto_Total = value;
			}
			get
			{
				return this._monto_Total;
			}
		}

		public virtual string Loging
		{
			set
			{
				this._loging = value;
			}
			get
			{
				return this._loging;
			}
		}

		public virtual DateTime Fecing
		{
			set
			{
				this._fecing = value;
			}
			get
			{
				return this._fecing;
			}
		}

		public virtual string Logmod
		{
			set
			{
				this._logmod = value;
			}
			get
			{
				return this._logmod;
			}
		}

		public virtual DateTime Fecmod
		{
			set
			{
				this._fecmod = value;
			}
			get
			{
				return this._fecmod;
			}
		}

		public virtual int Unidad_Negocio
		{
			set
			{
				this._Unidad_Negocio = value;
			}
			get
			{
				return this._Unidad_Negocio;
			}
		}

		public virtual int SinDerechoCredito
		{
			set
			{
				this._SinDerechoCredito = value;
			}
			get
			{
				return this._SinDerechoCredito;
			}
		}

		public virtual int CreditoProporcional
		{
			set
			{
				this._CreditoProporcional = value;
			}
			get
			{
				return this._CreditoProporcional;
			}
		}

		public virtual int agno_compro
		{
			set
			{
				this._agno_compro = value;
			}
			get
			{
				return this._agno_compro;
			}
		}

		public virtual int tc
		{
			set
			{
				this._tc = value;
			}
			get
			{
				return this._tc;
			}
		}

		public virtual int num_compro
		{
			set
			{
				this._num_compro = value;
			}
			get
			{
				return this._num_compro;
			}
		}

		public virtual int importacion
		{
			set
			{
				this._importacion = value;
			}
			get
			{
				return this._importacion;
			}
		}

		public virtual string url
		{
			set
			{
				this._url = value;
			}
			get
			{
				return this._url;
			}
		}

		public virtual int importacionsii
		{
			set
			{
				this._importacionsii = value;
			}
			get
			{
				return this._importacionsii;
			}
		}

		public virtual decimal origen
		{
			set
			{
				this._origen = value;
			}
			get
			{
				return this._origen;
			}
		}

		public virtual int aprobacion
		{
			set
			{
				this._aprobacion = value;
			}
			get
			{
				return this._aprobacion;
			}
		}

		public virtual bool publicaSII
		{
			set
			{
				this._publicaSII = value;
			}
			get
			{
				return this._publicaSII;
			}
		}

		/// <summary>
		/// Unlike the properties above, Tipo_compra and origen_cyv are not virtual, so a derived
		/// class cannot override them.
		/// </summary>
		public string Tipo_compra
		{
			get
			{
				return this._tipo_compra;
			}
			set
			{
				this._tipo_compra = value;
			}
		}

		public int origen_cyv
		{
			get
			{
				return this._origen_cyv;
			}
			set
			{
				this._origen_cyv = value;
			}
		}

		/// <summary>
		/// Fetches only periodo, mes and correlativo for the document key. Any non-zero Importacion
		/// reads the temporary table instead of the main one.
		/// </summary>
		public bool Leer_Documento(long Importacion = 0L)
		{
			// Stays false unless a row is read. The return value is the only signal of whether the
			// key matched.
			bool flag = false;
			string cSQLString;
			object obj;
			object obj1;
			object obj2;
			// The two branches differ only in the table name. periodo and mes are not filtered,
			// since they are two of the three values this method looks up.
			if (Importacion != 0L)
			{
				cSQLString = " SELECT periodo,mes,correlativo FROM cyvEncabezadoTemp ";
				cSQLString = cSQLString + " WHERE tipo_ingreso   = " + Conversions.ToString(this._tipo_ingreso);
				cSQLString = cSQLString + " AND num_documento = " + Conversions.ToString(this._num_documento);
				cSQLString = cSQLString + " AND tipo_documento = " + Conversions.ToString(this._tipo_documento);
				cSQLString = cSQLString + " AND rut = " + Conversions.ToString(this._rut);
			}
			else
			{
				cSQLString = " SELECT periodo,mes,correlativo FROM cyvEncabezado ";
				cSQLString = cSQLString + " WHERE tipo_ingreso   = " + Conversions.ToString(this._tipo_ingreso);
				cSQLString = cSQLString + " AND num_documento = " + Conversions.ToString(this._num_documento);
				cSQLString = cSQLString + " AND tipo_documento = " + Conversions.ToString(this._tipo_documento);
				cSQLString = cSQLString + " AND rut = " + Conversions.ToString(this._rut);
			}
			// The reader is closed below before CerrarBD is called on the same BD object.
			SqlDataReader sqlDataReader = this._bd.obtenerDatos(cSQLString, 45);
			// Only the first row is used. The query has no ORDER BY, so if the key matches several
			// rows, the one loaded is whichever the server returns first.
			if (sqlDataReader.Read())
			{
				// Each value is tested for DBNull before conversion. A null column leaves the
				// matching field as it was instead of resetting it, and all fields other than
				// these three are never touched.
				obj = sqlDataReader["correlativo"];
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(obj)))
				{
					this._correlativo = Conversions.ToLong(RuntimeHelpers.GetObjectValue(obj));
				}
				obj1 = sqlDataReader["periodo"];
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(obj1)))
				{
					this._periodo = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(obj1));
				}
				obj2 = sqlDataReader["mes"];
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(obj2)))
				{
					this._mes = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(obj2));
				}
				flag = true;
			}
			sqlDataReader.Close();
			this._bd.CerrarBD();
			return flag;
		}

		/// <summary>
		/// Loads the full header into the fields. Only the first matching row is read. Fields whose
		/// column is null keep their previous values, so reuse of an instance can carry values over
		/// from an earlier read. Returns false when nothing matches, and in that case no field
		/// changes.
		/// </summary>
		public bool Leer(bool Correlativo = false, int tEMPORAL = 0)
		{
			bool flag = false;
			string cSQLString;
			// For tipo_ingreso 1 a header is found either by month, period and correlativo, or by
			// its natural key of document type, rut and number. Other tipo_ingreso values are
			// found by correlativo within type and rut.
			if (this._tipo_ingreso == 1)
			{
				// With Correlativo true, the header is addressed by its position in the month's
				// numbering. rut, tipo_documento and num_documento play no part in the match.
				if (Correlativo)
				{
					cSQLString = " SELECT * FROM cyvEncabezado ";
					cSQLString = cSQLString + " WHERE tipo_ingreso   = " + Conversions.ToString(this._tipo_ingreso);
					cSQLString = cSQLString + " AND mes  = " + Conversions.ToString(this._mes);
					cSQLString = cSQLString + " AND periodo = " + Conversions.ToString(this._periodo);
					cSQLString = cSQLString + " AND  correlativo  = " + Conversions.ToString(this._correlativo);
				}
				else
				{
					cSQLString = " SELECT * FROM cyvEncabezado ";
					cSQLString = cSQLString + " WHERE tipo_ingreso   = " + Conversions.ToString(this._tipo_ingreso);
					cSQLString = cSQLString + " AND tipo_documento = " + Conversions.ToString(this._tipo_documento);
					cSQLString = cSQLString + " AND rut = " + Conversions.ToString(this._rut);
					cSQLString = cSQLString + " AND num_documento = " + Conversions.ToString(this._num_documento);
				}
			}
			else if (this._tipo_documento != 223)
			{
				cSQLString = " SELECT * FROM cyvEncabezado ";
				cSQLString = cSQLString + " WHERE tipo_ingreso   = " + Conversions.ToString(this._tipo_ingreso);
				cSQLString = cSQLString + " AND tipo_documento = " + Conversions.ToString(this._tipo_documento);
				cSQLString = cSQLString + " AND rut = " + Conversions.ToString(this._rut);
				cSQLString = cSQLString + " AND  correlativo  = " + Conversions.ToString(this._correlativo);
			}
			else
			{
				cSQLString = " SELECT * FROM cyvEncabezado ";
				cSQLString = cSQLString + " WHERE tipo_ingreso   = " + Conversions.ToString(this._tipo_ingreso);
				cSQLString = cSQLString + " AND tipo_documento = " + Conversions.ToString(this._tipo_documento);
				cSQLString = cSQLString + " AND rut = " + Conversions.ToString(this._rut);
				// For type 223 the correlativo field carries a number to look up. The row matched
				// is the one whose num_documento to num_documento_fin range contains it, so one
				// header can cover a block of numbers.
				cSQLString = cSQLString + " AND " + Conversions.ToString(this._correlativo);
				// Example: correlativo 150 matches a row with num_documento 100 and
				// num_documento_fin 200, but not a row covering 151 to 200.
				cSQLString = cSQLString + " BETWEEN num_documento AND num_documento_fin";
			}
			// When tEMPORAL is 1 this query replaces whatever the branches above built. The
			// temporary table is then always searched by num_documento, and Correlativo and the
			// type 223 range rule are ignored.
			if (tEMPORAL == 1)
			{
				cSQLString = " SELECT * FROM cyvEncabezadoTemp ";
				cSQLString = cSQLString + " WHERE tipo_ingreso   = " + Conversions.ToString(this._tipo_ingreso);
				cSQLString = cSQLString + " AND tipo_documento = " + Conversions.ToString(this._tipo_documento);
				cSQLString = cSQLString + " AND rut = " + Conversions.ToString(this._rut);
				cSQLString = cSQLString + " AND num_documento = " + Conversions.ToString(this._num_documento);
			}
			SqlDataReader sqlDataReader = this._bd.obtenerDatos(cSQLString, 45);
			// There is no ORDER BY, so with duplicate keys the row loaded is whichever the server
			// returns first.
			if (sqlDataReader.Read())
			{
				// After a type 223 range lookup, this replaces the searched number with the row's
				// own correlativo, so the field no longer holds what the caller asked for.
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["correlativo"])))
				{
					this._correlativo = Conversions.ToLong(RuntimeHelpers.GetObjectValue(sqlDataReader["correlativo"]));
				}
				// Key columns are copied back as well. They equal the filter values except where
				// the filter used a range or left a column out, as with rut when Correlativo is
				// true.
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["tipo_ingreso"])))
				{
					this._tipo_ingreso = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["tipo_ingreso"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["rut"])))
				{
					this._rut = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["rut"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["tipo_documento"])))
				{
					this._tipo_documento = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["tipo_documento"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["num_documento"])))
				{
					this._num_documento = Conversions.ToLong(RuntimeHelpers.GetObjectValue(sqlDataReader["num_documento"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["num_documento_fin"])))
				{
					this._num_documento_fin = Conversions.ToLong(RuntimeHelpers.GetObjectValue(sqlDataReader["num_documento_fin"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["periodo"])))
				{
					this._periodo = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["periodo"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["mes"])))
				{
					this._mes = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["mes"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["ag_ret"])))
				{
					this._ag_Ret = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["ag_ret"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["Activo_Fijo"])))
				{
					this._Activo_Fijo = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["Activo_Fijo"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["sucursal"])))
				{
					this._sucursal = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["sucursal"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_ing"])))
				{
					this._fecha_Ing = Conversions.ToDate(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_ing"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_rec"])))
				{
					// The null test names fecha_rec but the read names fecha_Rec. SqlDataReader
					// falls back to a case-insensitive name match when no exact one exists, so
					// both address the same column, and the same holds for fecha_Vto and
					// orden_Compra.
					this._fecha_Rec = Conversions.ToDate(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_Rec"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_vto"])))
				{
					this._fecha_Vto = Conversions.ToDate(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_Vto"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["orden_compra"])))
				{
					this._orden_Compra = Conversions.ToLong(RuntimeHelpers.GetObjectValue(sqlDataReader["orden_Compra"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["doc_ref"])))
				{
					this._doc_Ref = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["doc_ref"]));
				}
				// The column is num_doc_ref. The field holds the number of the document whose type
				// is in doc_ref.
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["num_doc_ref"])))
				{
					this._num_documento_Doc_Ref = Conversions.ToLong(RuntimeHelpers.GetObjectValue(sqlDataReader["num_doc_ref"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["glosa"])))
				{
					this._glosa = Conversions.ToString(RuntimeHelpers.GetObjectValue(sqlDataReader["glosa"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["unidad_negocio"])))
				{
					this._Unidad_Negocio = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["unidad_negocio"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_afecto"])))
				{
					this._monto_Afecto = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_afecto"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_exento"])))
				{
					this._monto_Exento = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_exento"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["iva"])))
				{
					this._iva = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["iva"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_iva"])))
				{
					this._monto_Iva = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_iva"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["imp_especifico"])))
				{
					this._imp_Especifico = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["imp_especifico"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["iva_ret"])))
				{
					this._iva_Ret = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["iva_ret"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["iva_rec"])))
				{
					this._iva_Rec = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["iva_rec"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_adicional"])))
				{
					this._monto_Adicional = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_adicional"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_total"])))
				{
					this._monto_Total = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_total"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["creditoproporcional"])))
				{
					this._CreditoProporcional = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["creditoproporcional"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["SinDerechoCredito"])))
				{
					this._SinDerechoCredito = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["SinDerechoCredito"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["tc"])))
				{
					this._tc = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["tc"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["num_compro"])))
				{
					this._num_compro = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["num_compro"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["agno_compro"])))
				{
					this._agno_compro = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["agno_compro"]));
				}
				// Of the four audit values loaded here, Grabar writes back only the two dates.
				// Both user names are replaced on save.
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["loging"])))
				{
					this._loging = Conversions.ToString(RuntimeHelpers.GetObjectValue(sqlDataReader["loging"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["fecing"])))
				{
					this._fecing = Conversions.ToDate(RuntimeHelpers.GetObjectValue(sqlDataReader["fecing"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["logmod"])))
				{
					this._logmod = Conversions.ToString(RuntimeHelpers.GetObjectValue(sqlDataReader["logmod"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["fecmod"])))
				{
					this._fecmod = Conversions.ToDate(RuntimeHelpers.GetObjectValue(sqlDataReader["fecmod"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["nulo"])))
				{
					this._nulo = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["nulo"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["url"])))
				{
					this._url = Conversions.ToString(RuntimeHelpers.GetObjectValue(sqlDataReader["url"]));
				}
				// Tipo_Compra and origen_cyv are the last columns read. Leer_Documento and
				// LeerCorrelativo do not load them.
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["Tipo_Compra"])))
				{
					this._tipo_compra = Conversions.ToString(RuntimeHelpers.GetObjectValue(sqlDataReader["Tipo_Compra"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["origen_cyv"])))
				{
					this._origen_cyv = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["origen_cyv"]));
				}
				flag = true;
			}
			sqlDataReader.Close();
			this._bd.CerrarBD();
			return flag;
		}

		/// <summary>
		/// Finds a header by type and number without rut. When several suppliers share a number,
		/// whichever row the server returns first is loaded.
		/// </summary>
		public bool LeerDocumento()
		{
			bool flag = false;
			string cSQLString = " SELECT * FROM cyvEncabezado ";
			cSQLString = cSQLString + " WHERE tipo_ingreso   = " + Conversions.ToString(this._tipo_ingreso);
			cSQLString = cSQLString + " AND tipo_documento = " + Conversions.ToString(this._tipo_documento);
			cSQLString = cSQLString + " AND num_documento = " + Conversions.ToString(this._num_documento);
			// Without rut in the filter, tipo_ingreso, tipo_documento and num_documento alone
			// decide the match.
			SqlDataReader sqlDataReader = this._bd.obtenerDatos(cSQLString, 45);
			if (sqlDataReader.Read())
			{
				// The column-to-field mapping below copies Leer's exactly. A column added to one
				// should be added to the other so that both load the same fields.
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["correlativo"])))
				{
					this._correlativo = Conversions.ToLong(RuntimeHelpers.GetObjectValue(sqlDataReader["correlativo"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["tipo_ingreso"])))
				{
					this._tipo_ingreso = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["tipo_ingreso"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["rut"])))
				{
					this._rut = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["rut"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["tipo_documento"])))
				{
					this._tipo_documento = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["tipo_documento"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["num_documento"])))
				{
					this._num_documento = Conversions.ToLong(RuntimeHelpers.GetObjectValue(sqlDataReader["num_documento"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["num_documento_fin"])))
				{
					this._num_documento_fin = Conversions.ToLong(RuntimeHelpers.GetObjectValue(sqlDataReader["num_documento_fin"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["periodo"])))
				{
					this._periodo = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["periodo"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["mes"])))
				{
					this._mes = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["mes"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["ag_ret"])))
				{
					this._ag_Ret = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["ag_ret"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["Activo_Fijo"])))
				{
					this._Activo_Fijo = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["Activo_Fijo"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["sucursal"])))
				{
					this._sucursal = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["sucursal"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_ing"])))
				{
					this._fecha_Ing = Conversions.ToDate(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_ing"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_rec"])))
				{
					this._fecha_Rec = Conversions.ToDate(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_Rec"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_vto"])))
				{
					this._fecha_Vto = Conversions.ToDate(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_Vto"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["orden_compra"])))
				{
					this._orden_Compra = Conversions.ToLong(RuntimeHelpers.GetObjectValue(sqlDataReader["orden_Compra"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["doc_ref"])))
				{
					this._doc_Ref = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["doc_ref"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["num_doc_ref"])))
				{
					this._num_documento_Doc_Ref = Conversions.ToLong(RuntimeHelpers.GetObjectValue(sqlDataReader["num_doc_ref"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["glosa"])))
				{
					this._glosa = Conversions.ToString(RuntimeHelpers.GetObjectValue(sqlDataReader["glosa"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["unidad_negocio"])))
				{
					this._Unidad_Negocio = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["unidad_negocio"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_afecto"])))
				{
					this._monto_Afecto = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_afecto"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_exento"])))
				{
					this._monto_Exento = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_exento"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["iva"])))
				{
					this._iva = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["iva"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_iva"])))
				{
					this._monto_Iva = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_iva"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["imp_especifico"])))
				{
					this._imp_Especifico = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["imp_especifico"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["iva_ret"])))
				{
					this._iva_Ret = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["iva_ret"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["iva_rec"])))
				{
					this._iva_Rec = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["iva_rec"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_adicional"])))
				{
					this._monto_Adicional = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_adicional"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_total"])))
				{
					this._monto_Total = Conversions.ToDecimal(RuntimeHelpers.GetObjectValue(sqlDataReader["monto_total"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["creditoproporcional"])))
				{
					this._CreditoProporcional = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["creditoproporcional"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["SinDerechoCredito"])))
				{
					this._SinDerechoCredito = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["SinDerechoCredito"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["tc"])))
				{
					this._tc = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["tc"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["num_compro"])))
				{
					this._num_compro = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["num_compro"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["agno_compro"])))
				{
					this._agno_compro = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["agno_compro"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["loging"])))
				{
					this._loging = Conversions.ToString(RuntimeHelpers.GetObjectValue(sqlDataReader["loging"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["fecing"])))
				{
					this._fecing = Conversions.ToDate(RuntimeHelpers.GetObjectValue(sqlDataReader["fecing"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["logmod"])))
				{
					this._logmod = Conversions.ToString(RuntimeHelpers.GetObjectValue(sqlDataReader["logmod"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["fecmod"])))
				{
					this._fecmod = Conversions.ToDate(RuntimeHelpers.GetObjectValue(sqlDataReader["fecmod"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["nulo"])))
				{
					this._nulo = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["nulo"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["url"])))
				{
					this._url = Conversions.ToString(RuntimeHelpers.GetObjectValue(sqlDataReader["url"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["Tipo_Compra"])))
				{
					this._tipo_compra = Conversions.ToString(RuntimeHelpers.GetObjectValue(sqlDataReader["Tipo_Compra"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["origen_cyv"])))
				{
					this._origen_cyv = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["origen_cyv"]));
				}
				flag = true;
			}
			sqlDataReader.Close();
			this._bd.CerrarBD();
			return flag;
		}

		/// <summary>
		/// Loads a subset of columns by month, period and correlativo. Glosa, amounts, audit fields
		/// and later columns are not read and keep their current values.
		/// </summary>
		public bool LeerCorrelativo()
		{
			bool flag = false;
			string cSQLString = " SELECT * FROM cyvEncabezado ";
			cSQLString = cSQLString + " WHERE tipo_ingreso   = " + Conversions.ToString(this._tipo_ingreso);
			cSQLString = cSQLString + " AND mes  = " + Conversions.ToString(this._mes);
			cSQLString = cSQLString + " AND periodo = " + Conversions.ToString(this._periodo);
			// Same filter as Leer with Correlativo true, but fewer columns are copied into fields
			// afterwards.
			cSQLString = cSQLString + " AND  correlativo  = " + Conversions.ToString(this._correlativo);
			SqlDataReader sqlDataReader = this._bd.obtenerDatos(cSQLString, 45);
			if (sqlDataReader.Read())
			{
				// correlativo is not copied back, since the filter already fixes it to the
				// searched value.
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["tipo_ingreso"])))
				{
					this._tipo_ingreso = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["tipo_ingreso"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["rut"])))
				{
					this._rut = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["rut"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["tipo_documento"])))
				{
					this._tipo_documento = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["tipo_documento"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["num_documento"])))
				{
					this._num_documento = Conversions.ToLong(RuntimeHelpers.GetObjectValue(sqlDataReader["num_documento"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["num_documento_fin"])))
				{
					this._num_documento_fin = Conversions.ToLong(RuntimeHelpers.GetObjectValue(sqlDataReader["num_documento_fin"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["periodo"])))
				{
					this._periodo = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["periodo"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["mes"])))
				{
					this._mes = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["mes"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["ag_ret"])))
				{
					this._ag_Ret = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["ag_ret"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["Activo_Fijo"])))
				{
					this._Activo_Fijo = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["Activo_Fijo"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["sucursal"])))
				{
					this._sucursal = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["sucursal"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_ing"])))
				{
					this._fecha_Ing = Conversions.ToDate(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_ing"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_rec"])))
				{
					this._fecha_Rec = Conversions.ToDate(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_Rec"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_vto"])))
				{
					this._fecha_Vto = Conversions.ToDate(RuntimeHelpers.GetObjectValue(sqlDataReader["fecha_Vto"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["orden_compra"])))
				{
					this._orden_Compra = Conversions.ToLong(RuntimeHelpers.GetObjectValue(sqlDataReader["orden_Compra"]));
				}
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(sqlDataReader["doc_ref"])))
				{
					this._doc_Ref = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(sqlDataReader["doc_ref"]));
				}
				flag = true;
			}
			sqlDataReader.Close();
			this._bd.CerrarBD();
			return flag;
		}

		/// <summary>
		/// Saves through sp_cyvGrabar_Encabezado with arguments in fixed positions. The order here
		/// must match the procedure's parameter list exactly, because nothing is named. nuevo is
		/// passed as 1 or 0 so the procedure can tell an insert from an update.
		/// </summary>
		public bool Grabar(bool nuevo)
		{
			bool flag;
			// The first three arguments are tipo_ingreso, mes and periodo, followed by
			// tipo_documento and correlativo.
			string cSQLString = " exec sp_cyvGrabar_Encabezado ";
			cSQLString = cSQLString + Conversions.ToString(this._tipo_ingreso);
			cSQLString = cSQLString + "," + Conversions.ToString(this._mes);
			// The array concatenation appends a comma, periodo and a trailing comma. With
			// tipo_ingreso 1, mes 3 and periodo 5, the text so far is " exec
			// sp_cyvGrabar_Encabezado 1,3,5,", which is why the next line adds no leading comma.
			string[] str = new string[] { cSQLString, ",", null, null };
			str[2] = Conversions.ToString(this._periodo);
			str[3] = ",";
			cSQLString = string.Concat(str);
			cSQLString = cSQLString + Conversions.ToString(this._tipo_documento);
			cSQLString = cSQLString + "," + Conversions.ToString(this._correlativo);
			cSQLString = cSQLString + "," + Conversions.ToString(this._num_documento);
			cSQLString = cSQLString + "," + Conversions.ToString(this._num_documento_fin);
			// rut is sent after the number range and before ag_ret, not next to tipo_documento as
			// in the read filters.
			cSQLString = cSQLString + "," + Conversions.ToString(this._rut);
			cSQLString = cSQLString + "," + Conversions.ToString(this._ag_Ret);
			cSQLString = cSQLString + "," + Conversions.ToString(this._Activo_Fijo);
			cSQLString = cSQLString + "," + Conversions.ToString(this._sucursal);
			// Dates are sent as dd/MM/yyyy text, so the server's date format setting must read day
			// before month. Under a month-first setting, a date such as 03/04 would be read with
			// day and month swapped.
			cSQLString = cSQLString + ",'" + this._fecha_Ing.ToString("dd/MM/yyyy HH:mm:ss") + "'";
			cSQLString = cSQLString + ",'" + this._fecha_Rec.ToString("dd/MM/yyyy HH:mm:ss") + "'";
			cSQLString = cSQLString + ",'" + this._fecha_Vto.ToString("dd/MM/yyyy HH:mm:ss") + "'";
			// Same pattern as above. orden_compra is placed between two commas, so doc_ref follows
			// without a leading comma of its own.
			string[] str1 = new string[] { cSQLString, ",", null, null };
			str1[2] = Conversions.ToString(this._orden_Compra);
			str1[3] = ",";
			cSQLString = string.Concat(str1);
			cSQLString = cSQLString + Conversions.ToString(this._doc_Ref);
			cSQLString = cSQLString + "," + Conversions.ToString(this._num_documento_Doc_Ref);
			// Glosa is quote-doubled so that an apostrophe does not end the literal. For example,
			// it's is sent as 'it''s'.
			cSQLString = cSQLString + ",'" + EscaparTexto(this._glosa) + "'";
			cSQLString = cSQLString + "," + Conversions.ToString(this._Unidad_Negocio);
			// Amounts are appended without quotes, so the text F2_FormattedValue returns has to be
			// a numeric literal that the procedure accepts.
			cSQLString = cSQLString + "," + this._monto_Afecto.F2_FormattedValue();
			cSQLString = cSQLString + "," + this._monto_Exento.F2_FormattedValue();
			cSQLString = cSQLString + "," + this._iva.F2_FormattedValue();
			cSQLString = cSQLString + "," + this._monto_Iva.F2_FormattedValue();
			cSQLString = cSQLString + "," + this._imp_Especifico.F2_FormattedValue();
			cSQLString = cSQLString + "," + this._iva_Ret.F2_FormattedValue();
			cSQLString = cSQLString + "," + this._iva_Rec.F2_FormattedValue();
			cSQLString = cSQLString + "," + this._monto_Adicional.F2_FormattedValue();
			cSQLString = cSQLString + "," + this._monto_Total.F2_FormattedValue();
			// The leading 0 keeps the argument numeric. A value of 1 is sent as 01, which the
			// server still reads as 1.
			cSQLString = cSQLString + ",0" + Conversions.ToString(this._CreditoProporcional);
			cSQLString = cSQLString + ",0" + Conversions.ToString(this._SinDerechoCredito);
			// Both the creating and modifying user are taken from the current login_id, not from
			// Loging and Logmod, so every save stamps the current user in both.
			cSQLString = cSQLString + ",'" + EscaparTexto(MdlVariables.login_id) + "'";
			// fecing and fecmod are sent as they stand in the fields. Grabar does not stamp the
			// current time into either.
			cSQLString = cSQLString + ",'" + this._fecing.ToString("dd/MM/yyyy HH:mm:ss") + "'";
			cSQLString = cSQLString + ",'" + EscaparTexto(MdlVariables.login_id) + "'";
			cSQLString = cSQLString + ",'" + this._fecmod.ToString("dd/MM/yyyy HH:mm:ss") + "'";
			// nulo comes just before the nuevo flag. origen, importacion, url, importacionsii,
			// aprobacion, publicaSII, Tipo_compra and origen_cyv then follow in that order.
			cSQLString = cSQLString + "," + Conversions.ToString(this._nulo);
			// IIf returns a boxed object, hence the late-bound concatenation. The result is the
			// text ,1 or ,0.
			cSQLString = Conversions.ToString(Operators.AddObject(cSQLString, Operators.ConcatenateObject(",", Interaction.IIf(nuevo, 1, 0))));
			// origen is a decimal and goes in unquoted, converted by Conversions.ToString.
			cSQLString = cSQLString + "," + Conversions.ToString(this._origen);
			cSQLString = cSQLString + "," + Conversions.ToString(this._importacion);
			cSQLString = cSQLString + ",'" + EscaparTexto(this._url) + "'";
			cSQLString = cSQLString + "," + Conversions.ToString(this._importacionsii);
			cSQLString = cSQLString + "," + Conversions.ToString(this._aprobacion);
			// Same boxed IIf pattern as for nuevo. It gives ,1 when publicaSII is true and ,0
			// otherwise.
			cSQLString = Conversions.ToString(Operators.AddObject(cSQLString, Operators.ConcatenateObject(",", Interaction.IIf(this._publicaSII, 1, 0))));
			cSQLString = cSQLString + ",'" + EscaparTexto(this._tipo_compra) + "'";
			// origen_cyv is the last argument, so the procedure's parameter list must end with the
			// matching parameter.
			cSQLString = cSQLString + "," + Conversions.ToString(this._origen_cyv);
			// _isondatabase follows the last save result, and a failed save clears it even for a
			// header that already existed.
			if (this._bd.EjecutarSQL(cSQLString, false, true))
			{
				flag = true;
				this._isondatabase = true;
			}
			else
			{
				flag = false;
				this._isondatabase = false;
			}
			// CerrarBD runs whether or not the save succeeded.
			this._bd.CerrarBD();
			return flag;
		}

		/// <summary>
		/// rutProveedor filters both the note lookup and the balance row, so a note only updates a
		/// referenced document with the same rut. The balance expression refers to the alias cyv,
		/// so both statements that embed it alias cyvEncabezado as cyv, and its subqueries
		/// correlate on that row.
		/// </summary>
		public bool ActualizarSaldoDocumentoReferenciado(int rutProveedor, int tipoDocto, long numDocto)
		{
			bool flag;
			// Balance expression shared by the UPDATE and the fallback INSERT: document total,
			// minus credit notes (types 60, 61) that point at it, plus debit notes (types 55, 56)
			// that point at it, minus payments recorded against it for the same rut. Each ISNULL
			// turns a missing sum into 0, so a document with no notes or payments keeps its full
			// total. Example: total 1000, one credit note of 200, one debit note of 50, payments
			// of 300 gives a saldo of 550.
			string cSQLString = " cyv.monto_total  - ISNULL((SELECT SUM(nc.monto_total) FROM cyvEncabezado nc             WHERE nc.tipo_ingreso = 1 AND nc.tipo_documento IN (60, 61)             AND nc.doc_ref = cyv.tipo_documento AND nc.num_doc_ref = cyv.num_documento             AND nc.rut = cyv.rut), 0)  + ISNULL((SELECT SUM(nd.monto_total) FROM cyvEncabezado nd             WHERE nd.tipo_ingreso = 1 AND nd.tipo_documento IN (55, 56)             AND nd.doc_ref = cyv.tipo_documento AND nd.num_doc_ref = cyv.num_documento             AND nd.rut = cyv.rut), 0)  - ISNULL((SELECT SUM(fd.MONTOPAGO) FROM FinPagoDetalle fd             INNER JOIN FinPago fp ON fd.IDPAGO = fp.IDPAGO             WHERE fd.TIPODOCTO = cyv.tipo_documento AND fd.NUMDOCTO = cyv.num_documento             AND fp.RUT = cyv.rut), 0) ";
			// The arguments name the note or payment document, not the one whose balance changes.
			// The script first looks up that document's doc_ref and num_doc_ref and does nothing
			// when either is null or zero, so documents without a reference leave
			// conSaldoDocumento untouched. It then updates the referenced document's row, and only
			// when @@ROWCOUNT is 0 inserts one, so the balance row is created on first use. The
			// INSERT inserts nothing if the referenced header is not in cyvEncabezado with
			// tipo_ingreso 1.
			string str = string.Concat(" DECLARE @docRef int, @numDocRef bigint  SELECT @docRef = doc_ref, @numDocRef = num_doc_ref  FROM cyvEncabezado  WHERE tipo_ingreso = 1 AND tipo_documento = ", Conversions.ToString(tipoDocto), " AND num_documento = ", Conversions.ToString(numDocto), " AND rut = ", Conversions.ToString(rutProveedor), " IF ISNULL(@docRef, 0) > 0 AND ISNULL(@numDocRef, 0) > 0  BEGIN      UPDATE csd SET saldo = ", cSQLString, "     FROM conSaldoDocumento csd      INNER JOIN cyvEncabezado cyv ON cyv.rut = csd.rut AND cyv.tipo_documento = csd.tipodocto          AND cyv.num_documento = csd.numdocto AND cyv.tipo_ingreso = 1      WHERE csd.rut = ", Conversions.ToString(rutProveedor), " AND csd.tipodocto = @docRef AND csd.numdocto = @numDocRef      IF @@ROWCOUNT = 0      INSERT INTO conSaldoDocumento (rut, tipodocto, numdocto, saldo)      SELECT cyv.rut, cyv.tipo_documento, cyv.num_documento, ", cSQLString, "     FROM cyvEncabezado cyv      WHERE cyv.tipo_ingreso = 1 AND cyv.rut = ", Conversions.ToString(rutProveedor), "     AND cyv.tipo_documento = @docRef AND cyv.num_documento = @numDocRef  END ");
			// The result is whatever EjecutarSQL reports. A reference that leads to no update
			// still returns its result, so true does not mean a balance changed.
			flag = this._bd.EjecutarSQL(str, false, true);
			// CerrarBD runs after the batch, whatever its result.
			this._bd.CerrarBD();
			return flag;
		}

		/// <summary>
		/// Returns the highest correlativo as text, or "" when no row is read. MAX with COALESCE
		/// always yields one row, so an empty set gives "0". For tipo_ingreso 1 the scope is the
		/// month and period. Any other value is treated as 2 and scoped by document type across all
		/// periods.
		/// </summary>
		public string UltimoDocto()
		{
			string str = "";
			string cSQLString;
			if (this._tipo_ingreso != 1)
			{
				cSQLString = "SELECT    COALESCE(MAX(correlativo),0) as numero ";
				cSQLString = cSQLString + " FROM cyvencabezado";
				cSQLString = cSQLString + " WHERE tipo_ingreso =2 ";
				// Reads the tipo_documento property rather than the field, so an override in a
				// derived class changes this filter.
				cSQLString = cSQLString + " AND tipo_documento = " + Conversions.ToString(this.tipo_documento);
			}
			else
			{
				cSQLString = "SELECT    COALESCE(MAX(correlativo),0) as numero ";
				cSQLString = cSQLString + " FROM cyvencabezado";
				cSQLString = cSQLString + " WHERE tipo_ingreso =1 ";
				cSQLString = cSQLString + " AND mes  = " + Conversions.ToString(this._mes);
				cSQLString = cSQLString + " AND periodo = " + Conversions.ToString(this._periodo);
			}
			SqlDataReader sqlDataReader = this._bd.obtenerDatos(cSQLString, 45);
			if (!sqlDataReader.Read())
			{
				sqlDataReader.Close();
				str = "";
				return str;
			}
			else
			{
				object obj = sqlDataReader["numero"];
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(obj)))
				{
					// Example: with correlativos 12 and 57 in scope the result is "57", and with
					// none it is "0".
					str = Conversions.ToString(RuntimeHelpers.GetObjectValue(obj));
				}
				sqlDataReader.Close();
			}
			this._bd.CerrarBD();
			return str;
		}

		/// <summary>
		/// Unlike UltimoDocto, this returns the next free value, highest plus one, so an empty
		/// temporary table gives 1. Both branches filter by month and period and differ only in the
		/// tipo_ingreso literal.
		/// </summary>
		public long UltimoDoctoTemp()
		{
			long correlativo = (long)0;
			string cSQLString;
			if (this._tipo_ingreso != 1)
			{
				cSQLString = "SELECT    COALESCE(MAX(correlativo),0) as correlativo ";
				cSQLString = cSQLString + " FROM cyvEncabezadoTemp";
				cSQLString = cSQLString + " WHERE tipo_ingreso =2 ";
				cSQLString = cSQLString + " AND mes  = " + Conversions.ToString(this._mes);
				cSQLString = cSQLString + " AND periodo = " + Conversions.ToString(this._periodo);
			}
			else
			{
				cSQLString = "SELECT    COALESCE(MAX(correlativo),0) as correlativo ";
				cSQLString = cSQLString + " FROM cyvEncabezadoTemp";
				cSQLString = cSQLString + " WHERE tipo_ingreso =1 ";
				cSQLString = cSQLString + " AND mes  = " + Conversions.ToString(this._mes);
				cSQLString = cSQLString + " AND periodo = " + Conversions.ToString(this._periodo);
			}
			SqlDataReader sqlDataReader = this._bd.obtenerDatos(cSQLString, 45);
			// 0 is returned only when no row is read. A row read with non-negative correlativos
			// always gives at least 1.
			if (!sqlDataReader.Read())
			{
				sqlDataReader.Close();
				correlativo = (long)0;
				return correlativo;
			}
			else
			{
				// Example: temporary correlativos 4 and 9 in the month and period give 10.
				object obj = sqlDataReader["correlativo"];
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(obj)))
				{
					// checked makes a correlativo at long.MaxValue throw instead of wrapping to a
					// negative number.
					correlativo = checked(Conversions.ToLong(RuntimeHelpers.GetObjectValue(obj)) + 1L);
				}
				sqlDataReader.Close();
			}
			this._bd.CerrarBD();
			return correlativo;
		}

		/// <summary>
		/// For tipo_ingreso 1 this reads the highest correlativo reserved in cyvCorrelativos for
		/// the user in Loging, and 0 when the user has none. The value is left in the correlativo
		/// field. COALESCE makes the result at least 0, so the return is true whenever a row is
		/// read.
		/// </summary>
		public bool UltimoDoctoPorUsuario()
		{
			bool correlativo = false;
			string cSQLString;
			if (this._tipo_ingreso != 1)
			{
				// For tipo_ingreso other than 1, this is UltimoDocto's query, but the result is
				// stored in the correlativo field instead of being returned.
				cSQLString = "SELECT    COALESCE(MAX(correlativo),0) as numero ";
				cSQLString = cSQLString + " FROM cyvencabezado";
				cSQLString = cSQLString + " WHERE tipo_ingreso =2 ";
				cSQLString = cSQLString + " AND tipo_documento = " + Conversions.ToString(this.tipo_documento);
			}
			else
			{
				cSQLString = "SELECT    COALESCE(MAX(correlativo),0) as numero ";
				cSQLString = cSQLString + " FROM cyvCorrelativos";
				cSQLString = cSQLString + " WHERE mes  = " + Conversions.ToString(this._mes);
				cSQLString = cSQLString + " AND periodo = " + Conversions.ToString(this._periodo);
				// Matches on the Loging field, not on the current login_id that
				// BuscaCorrelativoEnRango uses, so Loging must hold the user before the call.
				cSQLString = cSQLString + " AND usuario = '" + EscaparTexto(this._loging) + "'";
			}
			SqlDataReader sqlDataReader = this._bd.obtenerDatos(cSQLString, 45);
			if (!sqlDataReader.Read())
			{
				sqlDataReader.Close();
				// Converting an empty string to Boolean throws, so this branch raises an exception
				// rather than returning false.
				correlativo = Conversions.ToBoolean("");
				return correlativo;
			}
			else
			{
				object obj = sqlDataReader["numero"];
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(obj)))
				{
					// Example: rows for the user with correlativo 40 and 57 leave 57 in the field
					// and return true.
					this._correlativo = Conversions.ToLong(RuntimeHelpers.GetObjectValue(obj));
				}
				if (this._correlativo > (long)-1)
				{
					correlativo = true;
				}
				sqlDataReader.Close();
			}
			this._bd.CerrarBD();
			return correlativo;
		}

		/// <summary>
		/// Reads the highest numinv among venDTE rows with codsii 46 into num_documento. With none
		/// found it is 0, and the method returns true.
		/// </summary>
		public bool UltimaFacturaCompra()
		{
			bool flag = false;
			string cSQLString = "SELECT    COALESCE(MAX(numinv),0) as numero ";
			cSQLString = cSQLString + " FROM venDTE";
			cSQLString = cSQLString + " WHERE codsii = 46 ";
			SqlDataReader sqlDataReader = this._bd.obtenerDatos(cSQLString, 45);
			if (!sqlDataReader.Read())
			{
				sqlDataReader.Close();
				flag = Conversions.ToBoolean("");
				return flag;
			}
			else
			{
				object obj = sqlDataReader["numero"];
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(obj)))
				{
					// This overwrites num_documento, so a header loaded before the call loses its
					// document number.
					this._num_documento = Conversions.ToLong(RuntimeHelpers.GetObjectValue(obj));
				}
				if (this._num_documento >= (long)0)
				{
					flag = true;
				}
				sqlDataReader.Close();
			}
			this._bd.CerrarBD();
			return flag;
		}

		/// <summary>
		/// Same as UltimaFacturaCompra, but for venDTE rows with codsii 61.
		/// </summary>
		public bool UltimaNotaCredito()
		{
			bool flag = false;
			string cSQLString = "SELECT    COALESCE(MAX(numinv),0) as numero ";
			cSQLString = cSQLString + " FROM venDTE";
			cSQLString = cSQLString + " WHERE codsii = 61 ";
			SqlDataReader sqlDataReader = this._bd.obtenerDatos(cSQLString, 45);
			if (!sqlDataReader.Read())
			{
				sqlDataReader.Close();
				flag = Conversions.ToBoolean("");
				return flag;
			}
			else
			{
				object obj = sqlDataReader["numero"];
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(obj)))
				{
					// Writes the same field as UltimaFacturaCompra, so after calling both,
					// num_documento holds the result of whichever ran last.
					this._num_documento = Conversions.ToLong(RuntimeHelpers.GetObjectValue(obj));
				}
				if (this._num_documento >= (long)0)
				{
					flag = true;
				}
				sqlDataReader.Close();
			}
			this._bd.CerrarBD();
			return flag;
		}

		/// <summary>
		/// Moves correlativo to the start of the reserved range that contains it. This is filtered
		/// by tipo_ingreso 1 and not by user. The returned string is always "". Callers must read
		/// the correlativo property, which is left unchanged when no range matches.
		/// </summary>
		public string PrimerCorrelativoUsuario()
		{
			string str = "";
			string cSQLString = " SELECT corrinicial as numero";
			cSQLString = cSQLString + " FROM cyvCorrelativos";
			// Unlike UltimoDoctoPorUsuario and BuscaCorrelativoEnRango, this query filters
			// cyvCorrelativos on tipo_ingreso.
			cSQLString = cSQLString + " WHERE tipo_ingreso =1 ";
			cSQLString = cSQLString + " AND mes  = " + Conversions.ToString(this._mes);
			cSQLString = cSQLString + " AND periodo = " + Conversions.ToString(this._periodo);
			cSQLString = cSQLString + " AND " + Conversions.ToString(this._correlativo);
			// Example: correlativo 57 with a range of 50 to 99 sets correlativo to 50. With no
			// range containing 57, it stays 57.
			cSQLString = cSQLString + " BETWEEN CORRINICIAL AND CORRFINAL";
			SqlDataReader sqlDataReader = this._bd.obtenerDatos(cSQLString, 45);
			if (!sqlDataReader.Read())
			{
				sqlDataReader.Close();
				str = "";
				return str;
			}
			else
			{
				object obj = sqlDataReader["numero"];
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(obj)))
				{
					// Goes through the virtual correlativo property rather than the field, unlike
					// the other methods here.
					this.correlativo = Conversions.ToLong(RuntimeHelpers.GetObjectValue(obj));
				}
				sqlDataReader.Close();
			}
			this._bd.CerrarBD();
			return str;
		}

		/// <summary>
		/// For tipo_ingreso 1 this checks that CorrUsuario falls inside a range reserved for the
		/// current login_id in this month and period. On a match, correlativo is set to the range's
		/// first number. Text that fails to parse becomes 0. Other tipo_ingreso values only read
		/// the highest correlativo for the document type.
		/// </summary>
		public bool BuscaCorrelativoEnRango(string CorrUsuario)
		{
			bool correlativo = false;
			string cSQLString;
			if (this._tipo_ingreso != 1)
			{
				// The alias corrinicial lets both branches share the read below. Here it carries
				// the highest correlativo for the type, which COALESCE keeps at 0 or above, so
				// this path returns true whenever a row is read.
				cSQLString = "SELECT    COALESCE(MAX(correlativo),0) as corrinicial ";
				cSQLString = cSQLString + " FROM cyvencabezado";
				cSQLString = cSQLString + " WHERE tipo_ingreso =2 ";
				cSQLString = cSQLString + " AND tipo_documento = " + Conversions.ToString(this.tipo_documento);
			}
			else
			{
				long corrUsuario;
				long.TryParse(CorrUsuario, out corrUsuario);
				cSQLString = "SELECT corrinicial ";
				cSQLString = cSQLString + " FROM cyvCorrelativos";
				cSQLString = cSQLString + " WHERE mes  = " + Conversions.ToString(this._mes);
				cSQLString = cSQLString + " AND periodo = " + Conversions.ToString(this._periodo);
				// There is no space before AND. The query still parses because each fragment ends
				// in a number or a closing quote.
				cSQLString = cSQLString + "AND usuario='" + EscaparTexto(MdlVariables.login_id) + "'";
				// Example: "57" with a range of 50 to 99 reserved for the current login_id sets
				// correlativo to 50 and returns true. "abc" parses to 0 and matches only a range
				// that contains 0.
				cSQLString = cSQLString + "AND " + Conversions.ToString(corrUsuario) + " BETWEEN CORRINICIAL AND CORRFINAL";
			}
			SqlDataReader sqlDataReader = this._bd.obtenerDatos(cSQLString, 45);
			if (!sqlDataReader.Read())
			{
				sqlDataReader.Close();
				// With no matching range the method returns false and leaves correlativo
				// unchanged.
				correlativo = false;
				return correlativo;
			}
			else
			{
				object obj = sqlDataReader["corrinicial"];
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(obj)))
				{
					this._correlativo = Conversions.ToLong(RuntimeHelpers.GetObjectValue(obj));
				}
				// The test passes for any value of 0 or more, so a range found with a negative
				// start returns false even though correlativo was set.
				if (this._correlativo > (long)-1)
				{
					correlativo = true;
				}
				sqlDataReader.Close();
			}
			this._bd.CerrarBD();
			return correlativo;
		}

		public bool GrabaFolioUsuario()
		{
			// Writes the given correlativo as the user's position for the month and period. Every
			// cyvCorrelativos row for that user, month and period is overwritten.
			string str = " UPDATE CYVCORRELATIVOS SET correlativo=" + Conversions.ToString(this._correlativo);
			str = str + " WHERE mes=" + Conversions.ToString(this._mes);
			str = str + " AND PERIODO=" + Conversions.ToString(this._periodo);
			// The user comes from the virtual Loging property, not from login_id.
			str = str + " AND usuario='" + EscaparTexto(this.Loging) + "'";
			// CerrarBD runs before the statement. EjecutarSQL is relied on to open its own
			// connection.
			this._bd.CerrarBD();
			return this._bd.EjecutarSQL(str, false, true);
		}

		public bool BorraFolioUsuario()
		{
			// Steps the user's counter back by one, but only when it still equals the given
			// correlativo. That way an older document being removed does not rewind the counter
			// past later numbers.
			string str = " UPDATE CYVCORRELATIVOS SET correlativo=(correlativo - 1)";
			str = str + " WHERE mes=" + Conversions.ToString(this._mes);
			str = str + " AND PERIODO=" + Conversions.ToString(this._periodo);
			str = str + " AND usuario='" + EscaparTexto(this.Loging) + "'";
			// Example: a counter at 57 with correlativo 57 becomes 56. With correlativo 55 no row
			// matches and the counter stays at 57.
			str = str + " AND correlativo=" + Conversions.ToString(this._correlativo);
			this._bd.CerrarBD();
			return this._bd.EjecutarSQL(str, false, true);
		}

		/// <summary>
		/// Argument order for sp_cyvDocumento_del is tipo_ingreso, mes, periodo, correlativo,
		/// tipo_documento, temporal, rut and num_documento. It must stay aligned with the
		/// procedure's parameters.
		/// </summary>
		public bool Borrar(int temporal)
		{
			string str = "sp_cyvDocumento_del " + Conversions.ToString(this._tipo_ingreso);
			str = str + "," + Conversions.ToString(this._mes);
			str = str + "," + Conversions.ToString(this._periodo);
			str = str + "," + Conversions.ToString(this._correlativo);
			str = str + "," + Conversions.ToString(this._tipo_documento);
			// temporal is passed through unchanged. BorrarTemporal sends 1 in this position.
			str = str + "," + Conversions.ToString(temporal);
			str = str + "," + Conversions.ToString(this._rut);
			str = str + "," + Conversions.ToString(this._num_documento);
			this._bd.CerrarBD();
			return this._bd.EjecutarSQL(str, false, true);
		}

		/// <summary>
		/// Calls the same procedure as Borrar with temporal fixed at 1 and num_documento at 0.
		/// numdoc is passed in the correlativo position, not the number position.
		/// </summary>
		public bool BorrarTemporal(long numdoc)
		{
			string str = "sp_cyvDocumento_del " + Conversions.ToString(this._tipo_ingreso);
			str = str + "," + Conversions.ToString(this._mes);
			str = str + "," + Conversions.ToString(this._periodo);
			str = str + "," + Conversions.ToString(numdoc);
			str = str + "," + Conversions.ToString(this._tipo_documento);
			str = str + "," + Conversions.ToString(1);
			str = str + "," + Conversions.ToString(this._rut);
			str += ",0";
			this._bd.CerrarBD();
			return this._bd.EjecutarSQL(str, false, true);
		}

		/// <summary>
		/// The parameter order here is number, rut, then type, which differs from
		/// sp_cyvDocumento_del.
		/// </summary>
		public bool BorrarPendientes()
		{
			// There is no correlativo argument. The document is given by tipo_ingreso, mes,
			// periodo and then its number, rut and type.
			string str = "sp_cyvDocumentoPendiente_Del " + Conversions.ToString(this._tipo_ingreso);
			str = str + "," + Conversions.ToString(this._mes);
			str = str + "," + Conversions.ToString(this._periodo);
			str = str + "," + Conversions.ToString(this._num_documento);
			str = str + "," + Conversions.ToString(this._rut);
			str = str + "," + Conversions.ToString(this._tipo_documento);
			this._bd.CerrarBD();
			return this._bd.EjecutarSQL(str, false, true);
		}

		/// <summary>
		/// Sends to sp_cyvDocumentoGrilla_Del the same six arguments as BorrarPendientes, in the
		/// same order, and then correlativo as a seventh.
		/// </summary>
		public bool BorrarDocumentosGrilla()
		{
			string str = "sp_cyvDocumentoGrilla_Del " + Conversions.ToString(this._tipo_ingreso);
			str = str + "," + Conversions.ToString(this._mes);
			str = str + "," + Conversions.ToString(this._periodo);
			str = str + "," + Conversions.ToString(this._num_documento);
			str = str + "," + Conversions.ToString(this._rut);
			str = str + "," + Conversions.ToString(this._tipo_documento);
			str = str + "," + Conversions.ToString(this._correlativo);
			this._bd.CerrarBD();
			return this._bd.EjecutarSQL(str, false, true);
		}

		/// <summary>
		/// Counts payment detail lines for the document and rut, so a payment split across several
		/// lines counts more than once. Any count above zero means the document has payments. This
		/// method does not call CerrarBD, unlike the others.
		/// </summary>
		public int PagosDoctos(int tipodocto, long numdocto, int rut)
		{
			int num;
			string cSQLString = "SELECT count(iddetalle) as pagos ";
			cSQLString = cSQLString + " FROM FinPagoDetalle ";
			cSQLString = cSQLString + " INNER JOIN FinPago  ";
			cSQLString = cSQLString + " on FinpagoDetalle.IDPAGO = FinPago.IDPAGO ";
			cSQLString = cSQLString + " WHERE TIPODOCTO = " + Conversions.ToString(tipodocto);
			cSQLString = cSQLString + " AND NUMDOCTO = " + Conversions.ToString(numdocto);
			// rut is matched on FinPago, while TIPODOCTO and NUMDOCTO are unqualified.
			// ActualizarSaldoDocumentoReferenciado uses those same columns as fd.TIPODOCTO and
			// fd.NUMDOCTO on FinPagoDetalle.
			cSQLString = cSQLString + " AND FinPago.RUT = " + Conversions.ToString(rut);
			SqlDataReader sqlDataReader = this._bd.obtenerDatos(cSQLString, 45);
			// COUNT always yields one row, so this 0 survives only if no row is read at all. A
			// document with no payments gets a count of 0 from the query itself.
			num = 0;
			if (sqlDataReader.Read())
			{
				object obj = sqlDataReader["pagos"];
				if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(obj)))
				{
					num = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(obj));
				}
			}
			sqlDataReader.Close();
			return num;
		}

		/// <summary>
		/// Doubles single quotes so text can sit inside a quoted SQL literal. A null value stays
		/// null, and concatenating null yields an empty literal ''.
		/// </summary>
		private static string EscaparTexto(object valor)
		{
			// Takes object so it can accept login_id and the string fields alike.
			// Conversions.ToString turns the value into text before the quotes are doubled, so a'b
			// becomes a''b.
			string texto = Conversions.ToString(valor);
			return texto == null ? null : texto.Replace("'", "''");
		}
	}
}
