/*
 * Holds the accounting module's settings as one in-memory object. Leer loads the conParametros row
 * into private fields, the properties expose those fields to callers, and Grabar writes them back
 * with either an UPDATE or an INSERT. Leer_Periodo and Grabar_Periodo do the same for one year's
 * twelve month flags in ConPeriodos, keyed by agno, and LeerUninegocioUsuario reads one user's
 * unineg value. These methods share the _isondatabase flag, so the last read or save decides
 * whether the next save updates or inserts. SQL is built by concatenation, with text passed
 * through SqlTexto, and the remaining helpers fetch the server date, a token, test-procedure
 * results and a month list.
 */
using Microsoft.VisualBasic;
using System;
using System.Data;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
	
	/// <summary>
	/// An instance is bound to one connection string through _bd and is never reloaded on its own,
	/// so its values are those of the last read plus any property sets made since.
	/// </summary>
	public class ClsParametrosCon
	{
		
		private int _largo_Nat;
		/// <summary>
		/// Segment lengths for the main account plan, loaded from largo_Cla, largo_Sub and
		/// largo_Cta and written back by both branches of Grabar.
		/// </summary>
		private int _largo_Cla;
		private int _largo_Sub;
		private int _largo_Cta;
		
		private int _largo_Nat_IFRS;
		/// <summary>
		/// IFRS counterparts of the lengths above, read from and saved to the largo_*_IFRS columns.
		/// </summary>
		private int _largo_Cla_IFRS;
		private int _largo_Sub_IFRS;
		private int _largo_Cta_IFRS;
		
		private int _largo_Nat_Clas;
		/// <summary>
		/// Lengths read from and saved to the largo_*_Clas columns.
		/// </summary>
		private int _largo_Cla_Clas;
		private int _largo_Sub_Clas;
		private int _largo_Cta_Clas;
		
		private int _largo_Nat_Resul;
		/// <summary>
		/// Lengths read from and saved to the largo_*_Resul columns.
		/// </summary>
		private int _largo_Cla_Resul;
		private int _largo_Sub_Resul;
		private int _largo_Cta_Resul;
		
		private int _foliacion;
		private int _fechaFija;
		
		private int _periodo;
		private int _mes;
		/// <summary>
		/// Kept as the text read from the column; Fecha converts it to and from DateTime on each
		/// access, and Grabar writes this text quoted.
		/// </summary>
		private string _fecha;
		private string _version;
		
		/// <summary>
		/// Purchase-side text settings, one per column of the same name in conParametros; Leer
		/// loads them and only the UPDATE branch of Grabar writes them back.
		/// </summary>
		private string _afedefcompra;
		private string _exedefcompra;
		private string _ivadefcompra;
		private string _adidefcompra;
		private string _espdefcompra;
		private string _retdefcompra;
		private string _recdefcompra;
		private string _totDefcompra;
		
		/// <summary>
		/// Sales-side counterparts of the purchase settings, with the same load and save rules.
		/// </summary>
		private string _afedefventa;
		private string _exedefventa;
		private string _ivadefventa;
		private string _adidefventa;
		private string _espdefventa;
		private string _retdefventa;
		private string _recdefventa;
		private string _totDefventa;
		
		/// <summary>
		/// Loaded by Leer and saved only by the UPDATE branch of Grabar.
		/// </summary>
		private string _honctabruto;
		private string _honctaretencion;
		private string _honctaliquido;
		
		private string _cyvconiva;
		private string _ctacentralizacion;
		/// <summary>
		/// Month flags for the year in _agno; Leer_Periodo loads them and Grabar_Periodo saves them
		/// as 1 or 0, and they are not part of conParametros.
		/// </summary>
		private bool _mes01;
		private bool _mes02;
		private bool _mes03;
		private bool _mes04;
		private bool _mes05;
		private bool _mes06;
		private bool _mes07;
		private bool _mes08;
		private bool _mes09;
		private bool _mes10;
		private bool _mes11;
		private bool _mes12;
		/// <summary>
		/// Year key used in both the WHERE clause and the INSERT for ConPeriodos, so it must be set
		/// before Leer_Periodo or Grabar_Periodo.
		/// </summary>
		private string _agno;
		private string _cred_proporcional;
		private string _corrUsuario;
		private string _checkCuentasUnegocio;
		private string _checkImpHonorario;
		private string _aprobacionescompras;
		private string _noValidaUniNeg;
		private string _totBolDefventa;
		private string _centralizarAuto;
		private int _bloqueoUnegocio;
		/// <summary>
		/// Filled only by LeerUninegocioUsuario and never saved by this class.
		/// </summary>
		private int _uninegocioUsuario;
		private int _activaMINEDUC;
		
		/// <summary>
		/// Auto-property read from permitirDecimales and written back only by the UPDATE branch of
		/// Grabar.
		/// </summary>
		public bool PermitirDecimales { get; set; }
		
		/// <summary>
		/// Private auto-property that serves as the backing store for guardaDirectoImpCV; Leer and
		/// Grabar use it directly.
		/// </summary>
		private bool _guardaDirectoImpCV { get; set; }
		
		private bool _betaCtaCte;
		/// <summary>
		/// Saved by both branches of Grabar, unlike most of the text settings.
		/// </summary>
		private string _ApiKeySbif;
		/// <summary>
		/// Holds the key exactly as it was read or set: either plain text or the three-character
		/// marker followed by cipher text. The two getters below interpret that form.
		/// </summary>
		private string _claveSii;
		/// <summary>
		/// Write-only; the value is kept as given, so callers may pass plain text or an already
		/// prefixed value.
		/// </summary>
		public string ClaveSii
		{
			set
			{
				_claveSii = value;
			}
		}
		
		/// <summary>
		/// Returns plain text. With the marker it strips the three characters and deciphers the
		/// rest; without it the stored value comes back as is. Example: a stored value of the
		/// marker plus "abc" passes "abc" to Descifrar.
		/// </summary>
		public string ClaveSiiDescifrada
		{
			get
			{
				string PassPlano = "";
				// A null or empty key yields an empty string and no decryption call is made.
				if (Information.IsNothing(_claveSii) || _claveSii.Length == 0)
				{
					PassPlano = "";
				}
				else
				{
					if (_claveSii.StartsWith("&&&"))
					{
						
						PassPlano = SIMPLE_API.Security.Encrypt.Encrypter.
                           Descifrar(_claveSii.Substring(3, _claveSii.Length - 3));
					}
					else
					{
						PassPlano = _claveSii;
					}
				}
				
				return PassPlano;
			}
		}
		/// <summary>
		/// Returns the form that Grabar stores. An already prefixed value is returned unchanged;
		/// otherwise the result is the marker plus Cifrar of the plain text. The prefix check keeps
		/// a ciphered value from being ciphered twice.
		/// </summary>
		public string ClaveSiiCifrada
		{
			get
			{
				string claveCifrada = "";
				if (Information.IsNothing(_claveSii) || _claveSii.Length == 0)
				{
					claveCifrada = "";
				}
				else
				{
					if (_claveSii.StartsWith("&&&"))
					{
						claveCifrada = _claveSii;
					}
					else
					{
						claveCifrada = "&&&" + SIMPLE_API.Security.Encrypt.Encrypter.Cifrar(_claveSii);
					}
				}
				return claveCifrada;
			}
		}
		
		/// <summary>
		/// Database helper built from the constructor's connection string; every query here goes
		/// through it except the one in ObtenerToken, which opens its own connection.
		/// </summary>
		private BD _bd;
		/// <summary>
		/// True when the last read found its row or the last save succeeded; Grabar and
		/// Grabar_Periodo choose UPDATE when it is true and INSERT when it is false. The flag is
		/// shared across three tables, so call the matching read right before each save.
		/// </summary>
		private bool _isondatabase;
		internal string directorio3;
		
		/// <summary>
		/// Only creates the helper; no data is loaded until Leer or another read method runs, so
		/// until then the properties hold type defaults.
		/// </summary>
		public ClsParametrosCon(string strCon)
		{
			_bd = new BD(strCon);
		}
		
		/// <summary>
		/// Doubles each single quote so the value stays one SQL string literal: a'b becomes a''b.
		/// Null stays null, and concatenating null in C# adds nothing, so a null field is written
		/// as ''.
		/// </summary>
		private static string SqlTexto(string valor)
		{
			return valor == null ? null : valor.Replace("'", "''");
		}
		
		
		public virtual int uninegocioUsuario
		{
			get
			{
				return _uninegocioUsuario;
			}
			set
			{
				_uninegocioUsuario = value;
			}
		}
		
		
		public virtual int bloqueoUnegocio
		{
			get
			{
				return _bloqueoUnegocio;
			}
			set
			{
				_bloqueoUnegocio = value;
			}
		}
		
		public virtual int Largo_cla
		{
			get
			{
				return _largo_Cla;
			}
			set
			{
				_largo_Cla = value;
			}
		}
		
		public virtual int Largo_sub
		{
			get
			{
				return _largo_Sub;
			}
			set
			{
				_largo_Sub = value;
			}
		}
		
		public virtual int Largo_cta
		{
			get
			{
				return _largo_Cta;
			}
			set
			{
				_largo_Cta = value;
			}
		}
		
		public virtual int Largo_cla_IFRS
		{
			get
			{
				return _largo_Cla_IFRS;
			}
			set
			{
				_largo_Cla_IFRS = value;
			}
		}
		
		
		public virtual int Largo_sub_IFRS
		{
			get
			{
				return _largo_Sub_IFRS;
			}
			set
			{
				_largo_Sub_IFRS = value;
			}
		}
		
		public virtual int Largo_cta_IFRS
		{
			get
			{
				return _largo_Cta_IFRS;
			}
			set
			{
				_largo_Cta_IFRS = value;
			}
		}
		
		public virtual int Foliacion
		{
			get
			{
				return _foliacion;
			}
			set
			{
				_foliacion = value;
			}
		}
		
		public virtual string Version
		{
			get
			{
				return _version;
			}
			set
			{
				_version = value;
			}
		}
		
		public virtual int Periodo
		{
			get
			{
				return _periodo;
			}
			set
			{
				_periodo = value;
			}
		}
		
		public virtual int Mes
		{
			get
			{
				return _mes;
			}
			set
			{
				_mes = value;
			}
		}
		
		public virtual int FechaFija
		{
			get
			{
				return _fechaFija;
			}
			set
			{
				_fechaFija = value;
			}
		}
		
		
		
		/// <summary>
		/// Converts _fecha with the Visual Basic conversion rules on every get; setting stores the
		/// text that Conversions.ToString produces, which Grabar then writes.
		/// </summary>
		public virtual DateTime Fecha
		{
			get
			{
				return Conversions.ToDate(_fecha);
			}
			set
			{
				_fecha = Conversions.ToString(value);
			}
		}
		
		public virtual string Afedefcompra
		{
			get
			{
				return _afedefcompra;
			}
			set
			{
				_afedefcompra = value;
			}
		}
		
		public virtual string Exedefcompra
		{
			get
			{
				return _exedefcompra;
			}
			set
			{
				_exedefcompra = value;
			}
		}
		
		public virtual string Ivadefcompra
		{
			get
			{
				return _ivadefcompra;
			}
			set
			{
				_ivadefcompra = value;
			}
		}
		
		public virtual string Adidefcompra
		{
			get
			{
				return _adidefcompra;
			}
			set
			{
				_adidefcompra = value;
			}
		}
		
		public virtual string Espdefcompra
		{
			get
			{
				return _espdefcompra;
			}
			set
			{
				_espdefcompra = value;
			}
		}
		
		public virtual string Retdefcompra
		{
			get
			{
				return _retdefcompra;
			}
			set
			{
				_retdefcompra = value;
			}
		}
		
		public virtual string Recdefcompra
		{
			get
			{
				return _recdefcompra;
			}
			set
			{
				_recdefcompra = value;
			}
		}
		
		public virtual string TotDefcompra
		{
			get
			{
				return _totDefcompra;
			}
			set
			{
				_totDefcompra = value;
			}
		}
		
		public virtual string Afedefventa
		{
			get
			{
				return _afedefventa;
			}
			set
			{
				_afedefventa = value;
			}
		}
		
		public virtual string Exedefventa
		{
			get
			{
				return _exedefventa;
			}
			set
			{
				_exedefventa = value;
			}
		}
		
		public virtual string Ivadefventa
		{
			get
			{
				return _ivadefventa;
			}
			set
			{
				_ivadefventa = value;
			}
		}
		
		public virtual string Adidefventa
		{
			get
			{
				return _adidefventa;
			}
			set
			{
				_adidefventa = value;
			}
		}
		
		
		public virtual string Espdefventa
		{
			get
			{
				return _espdefventa;
			}
			set
			{
				_espdefventa = value;
			}
		}
		
		public virtual string Retdefventa
		{
			get
			{
				return _retdefventa;
			}
			set
			{
				_retdefventa = value;
			}
		}
		
		public virtual string Recdefventa
		{
			get
			{
				return _recdefventa;
			}
			set
			{
				_recdefventa = value;
			}
		}
		
		public virtual string TotDefventa
		{
			get
			{
				return _totDefventa;
			}
			set
			{
				_totDefventa = value;
			}
		}
		
		public virtual string cyvconiva
		{
			get
			{
				return _cyvconiva;
			}
			set
			{
				_cyvconiva = value;
			}
		}
		
		
		
		public virtual string ctacentralizacion
		{
			get
			{
				return _ctacentralizacion;
			}
			set
			{
				_ctacentralizacion = value;
			}
		}
		
		public string agno
		{
			get
			{
				return _agno;
			}
			set
			{
				_agno = value;
			}
		}
		
		public bool mes01
		{
			get
			{
				return _mes01;
			}
			set
			{
				_mes01 = value;
			}
		}
		
		public bool mes02
		{
			get
			{
				return _mes02;
			}
			set
			{
				_mes02 = value;
			}
		}
		
		public bool mes03
		{
			get
			{
				return _mes03;
			}
			set
			{
				_mes03 = value;
			}
		}
		
		public bool mes04
		{
			get
			{
				return _mes04;
			}
			set
			{
				_mes04 = value;
			}
		}
		
		public bool mes05
		{
			get
			{
				return _mes05;
			}
			set
			{
				_mes05 = value;
			}
		}
		
		public bool mes06
		{
			get
			{
				return _mes06;
			}
			set
			{
				_mes06 = value;
			}
		}
		
		public bool mes07
		{
			get
			{
				return _mes07;
			}
			set
			{
				_mes07 = value;
			}
		}
		
		public bool mes08
		{
			get
			{
				return _mes08;
			}
			set
			{
				_mes08 = value;
			}
		}
		
		public bool mes09
		{
			get
			{
				return _mes09;
			}
			set
			{
				_mes09 = value;
			}
		}
		
		public bool mes10
		{
			get
			{
				return _mes10;
			}
			set
			{
				_mes10 = value;
			}
		}
		
		
		public bool mes11
		{
			get
			{
				return _mes11;
			}
			set
			{
				_mes11 = value;
			}
		}
		
		public bool mes12
		{
			get
			{
				return _mes12;
			}
			set
			{
				_mes12 = value;
			}
		}
		
		public string cred_proporcional
		{
			get
			{
				return _cred_proporcional;
			}
			set
			{
				_cred_proporcional = value;
			}
		}
		
		private string _sinderechocreditocheck;
		public string sinderechocreditocheck
		{
			get
			{
				return _sinderechocreditocheck;
			}
			set
			{
				_sinderechocreditocheck = value;
			}
		}
		
		private string _cyvCentporDocumento;
		public string cyvCentporDocumento
		{
			get
			{
				return _cyvCentporDocumento;
			}
			set
			{
				_cyvCentporDocumento = value;
			}
		}
		
		private string _completa;
		public string completa
		{
			get
			{
				return _completa;
			}
			set
			{
				_completa = value;
			}
		}
		
		
		public string honctabruto
		{
			get
			{
				return _honctabruto;
			}
			set
			{
				_honctabruto = value;
			}
		}
		
		public string honctaretencion
		{
			get
			{
				return _honctaretencion;
			}
			set
			{
				_honctaretencion = value;
			}
		}
		
		public string honctaliquido
		{
			get
			{
				return _honctaliquido;
			}
			set
			{
				_honctaliquido = value;
			}
		}
		
		
		public string corrUsuario
		{
			get
			{
				return _corrUsuario;
			}
			set
			{
				_corrUsuario = value;
			}
		}
		
		private string _preglosa;
		public virtual string preglosa
		{
			get
			{
				return _preglosa;
			}
			set
			{
				_preglosa = value;
			}
		}
		
		public string checkCuentasUnegocio
		{
			get
			{
				return _checkCuentasUnegocio;
			}
			set
			{
				_checkCuentasUnegocio = value;
			}
		}
		
		public string checkImpHonorario
		{
			get
			{
				return _checkImpHonorario;
			}
			set
			{
				_checkImpHonorario = value;
			}
		}
		
		public string noValidaUniNeg
		{
			get
			{
				return _noValidaUniNeg;
			}
			set
			{
				_noValidaUniNeg = value;
			}
		}
		
		public string aprobacionescompras
		{
			get
			{
				return _aprobacionescompras;
			}
			set
			{
				_aprobacionescompras = value;
			}
		}
		
		public string centralizarAuto
		{
			get
			{
				return _centralizarAuto;
			}
			set
			{
				_centralizarAuto = value;
			}
		}
		
		public virtual string TotBolDefventa
		{
			get
			{
				return _totBolDefventa;
			}
			set
			{
				_totBolDefventa = value;
			}
		}
		
		public int Largo_Cla_Resul
		{
			get
			{
				return _largo_Cla_Resul;
			}
			set
			{
				_largo_Cla_Resul = value;
			}
		}
		
		public int Largo_Sub_Resul
		{
			get
			{
				return _largo_Sub_Resul;
			}
			set
			{
				_largo_Sub_Resul = value;
			}
		}
		
		public int Largo_Cta_Resul
		{
			get
			{
				return _largo_Cta_Resul;
			}
			set
			{
				_largo_Cta_Resul = value;
			}
		}
		
		public int Largo_Cla_Clas
		{
			get
			{
				return _largo_Cla_Clas;
			}
			set
			{
				_largo_Cla_Clas = value;
			}
		}
		
		public int Largo_Sub_Clas
		{
			get
			{
				return _largo_Sub_Clas;
			}
			set
			{
				_largo_Sub_Clas = value;
			}
		}
		
		public int Largo_Cta_Clas
		{
			get
			{
				return _largo_Cta_Clas;
			}
			set
			{
				_largo_Cta_Clas = value;
			}
		}
		
		public virtual string ApiKeySbif
		{
			get
			{
				return _ApiKeySbif;
			}
			set
			{
				_ApiKeySbif = value;
			}
		}
		
		public bool betaCtaCte
		{
			get
			{
				return _betaCtaCte;
			}
			set
			{
				_betaCtaCte = value;
			}
		}
		
		private int _ubiAutomatico;
		public int UbiAutomatico
		{
			get
			{
				return _ubiAutomatico;
			}
			set
			{
				_ubiAutomatico = value;
			}
		}
		
		public int ActivaMINEDUC
		{
			get
			{
				return _activaMINEDUC;
			}
			set
			{
				_activaMINEDUC = value;
			}
		}
		
		public bool guardaDirectoImpCV
		{
			get
			{
				return _guardaDirectoImpCV;
			}
			set
			{
				_guardaDirectoImpCV = value;
			}
		}
		
		/// <summary>
		/// Loads the first row of conParametros. A column that is NULL leaves its field at the
		/// previous value, which on a fresh instance is the type default. Returns true, and marks
		/// the object as stored, only when a row exists.
		/// </summary>
		public bool Leer()
		{
			
			// Reset first so that a missing row or a null reader makes the next Grabar insert.
			_isondatabase = false;
			
			bool retorno = false;
			// SELECT * means every column named below must exist in conParametros, because reading
			// a missing name through the reader's indexer throws.
			string consulta = " SELECT * FROM conParametros ";
			
			SqlDataReader dr = _bd.obtenerDatos(consulta, 45);
			
			// A null reader means no result; the method then returns false without touching any
			// field.
			if (!Information.IsNothing(dr))
			{
				if (dr.Read())
				{
					// Every line below follows the same pattern: skip NULL, otherwise convert with
					// the Visual Basic rules and store the value in the private field, bypassing
					// the property setters.
					if (!Information.IsDBNull(dr["largo_Cla"])) _largo_Cla = Conversions.ToInteger(dr["largo_Cla"]);
					if (!Information.IsDBNull(dr["largo_Sub"])) _largo_Sub = Conversions.ToInteger(dr["largo_Sub"]);
					if (!Information.IsDBNull(dr["largo_Cta"])) _largo_Cta = Conversions.ToInteger(dr["largo_Cta"]);
					
					if (!Information.IsDBNull(dr["largo_Cla_IFRS"])) _largo_Cla_IFRS = Conversions.ToInteger(dr["largo_Cla_IFRS"]);
					if (!Information.IsDBNull(dr["largo_Sub_IFRS"])) _largo_Sub_IFRS = Conversions.ToInteger(dr["largo_Sub_IFRS"]);
					if (!Information.IsDBNull(dr["largo_Cta_IFRS"])) _largo_Cta_IFRS = Conversions.ToInteger(dr["largo_Cta_IFRS"]);
					
					if (!Information.IsDBNull(dr["largo_cla_Clas"])) _largo_Cla_Clas = Conversions.ToInteger(dr["largo_cla_Clas"]);
					if (!Information.IsDBNull(dr["largo_sub_Clas"])) _largo_Sub_Clas = Conversions.ToInteger(dr["largo_sub_Clas"]);
					if (!Information.IsDBNull(dr["largo_cta_Clas"])) _largo_Cta_Clas = Conversions.ToInteger(dr["largo_cta_Clas"]);
					
					if (!Information.IsDBNull(dr["largo_cla_Resul"])) _largo_Cla_Resul = Conversions.ToInteger(dr["largo_cla_Resul"]);
					if (!Information.IsDBNull(dr["largo_sub_Resul"])) _largo_Sub_Resul = Conversions.ToInteger(dr["largo_sub_Resul"]);
					if (!Information.IsDBNull(dr["largo_cta_Resul"])) _largo_Cta_Resul = Conversions.ToInteger(dr["largo_cta_Resul"]);
					
					if (!Information.IsDBNull(dr["foliacion"])) _foliacion = Conversions.ToInteger(dr["foliacion"]);
					if (!Information.IsDBNull(dr["fecha"])) _fecha = Conversions.ToString(dr["fecha"]);
					if (!Information.IsDBNull(dr["fechaFija"])) _fechaFija = Conversions.ToInteger(dr["fechaFija"]);
					
					if (!Information.IsDBNull(dr["periodo"])) _periodo = Conversions.ToInteger(dr["periodo"]);
					if (!Information.IsDBNull(dr["mes"])) _mes = Conversions.ToInteger(dr["mes"]);
					
					if (!Information.IsDBNull(dr["version"])) _version = Conversions.ToString(dr["version"]);
					
					if (!Information.IsDBNull(dr["Afedefcompra"])) _afedefcompra = Conversions.ToString(dr["Afedefcompra"]);
					if (!Information.IsDBNull(dr["exedefcompra"])) _exedefcompra = Conversions.ToString(dr["exedefcompra"]);
					if (!Information.IsDBNull(dr["ivadefcompra"])) _ivadefcompra = Conversions.ToString(dr["ivadefcompra"]);
					if (!Information.IsDBNull(dr["adidefcompra"])) _adidefcompra = Conversions.ToString(dr["adidefcompra"]);
					if (!Information.IsDBNull(dr["espdefcompra"])) _espdefcompra = Conversions.ToString(dr["espdefcompra"]);
					if (!Information.IsDBNull(dr["retdefcompra"])) _retdefcompra = Conversions.ToString(dr["retdefcompra"]);
					if (!Information.IsDBNull(dr["recdefcompra"])) _recdefcompra = Conversions.ToString(dr["recdefcompra"]);
					if (!Information.IsDBNull(dr["totdefcompra"])) _totDefcompra = Conversions.ToString(dr["totdefcompra"]);
					
					if (!Information.IsDBNull(dr["Afedefventa"])) _afedefventa = Conversions.ToString(dr["Afedefventa"]);
					if (!Information.IsDBNull(dr["exedefventa"])) _exedefventa = Conversions.ToString(dr["exedefventa"]);
					if (!Information.IsDBNull(dr["ivadefventa"])) _ivadefventa = Conversions.ToString(dr["ivadefventa"]);
					if (!Information.IsDBNull(dr["adidefventa"])) _adidefventa = Conversions.ToString(dr["adidefventa"]);
					if (!Information.IsDBNull(dr["espdefventa"])) _espdefventa = Conversions.ToString(dr["espdefventa"]);
					if (!Information.IsDBNull(dr["retdefventa"])) _retdefventa = Conversions.ToString(dr["retdefventa"]);
					if (!Information.IsDBNull(dr["recdefventa"])) _recdefventa = Conversions.ToString(dr["recdefventa"]);
					if (!Information.IsDBNull(dr["totdefventa"])) _totDefventa = Conversions.ToString(dr["totdefventa"]);
					if (!Information.IsDBNull(dr["totBolDefventa"])) _totBolDefventa = Conversions.ToString(dr["totBolDefventa"]);
					
					if (!Information.IsDBNull(dr["cyvconiva"])) _cyvconiva = Conversions.ToString(dr["cyvconiva"]);
					if (!Information.IsDBNull(dr["ctacentralizacion"])) _ctacentralizacion = Conversions.ToString(dr["ctacentralizacion"]);
					if (!Information.IsDBNull(dr["cred_proporcional"])) _cred_proporcional = Conversions.ToString(dr["cred_proporcional"]);
					if (!Information.IsDBNull(dr["sinderechocreditocheck"])) _sinderechocreditocheck = Conversions.ToString(dr["sinderechocreditocheck"]);
					if (!Information.IsDBNull(dr["cyvCentporDocumento"])) _cyvCentporDocumento = Conversions.ToString(dr["cyvCentporDocumento"]);
					if (!Information.IsDBNull(dr["completa"])) _completa = Conversions.ToString(dr["completa"]);
					
					if (!Information.IsDBNull(dr["honctabruto"])) _honctabruto = Conversions.ToString(dr["honctabruto"]);
					if (!Information.IsDBNull(dr["honctaretencion"])) _honctaretencion = Conversions.ToString(dr["honctaretencion"]);
					if (!Information.IsDBNull(dr["honctaliquido"])) _honctaliquido = Conversions.ToString(dr["honctaliquido"]);
					
					if (!Information.IsDBNull(dr["corrUsuario"])) _corrUsuario = Conversions.ToString(dr["corrUsuario"]);
					
					if (!Information.IsDBNull(dr["preglosa"])) _preglosa = Conversions.ToString(dr["preglosa"]);
					if (!Information.IsDBNull(dr["cuentas_unegocio"])) _checkCuentasUnegocio = Conversions.ToString(dr["cuentas_unegocio"]);
					if (!Information.IsDBNull(dr["imphonorario"])) _checkImpHonorario = Conversions.ToString(dr["imphonorario"]);
					if (!Information.IsDBNull(dr["aprobacionescompras"])) _aprobacionescompras = Conversions.ToString(dr["aprobacionescompras"]);
					// Goes through the public auto-property because it has no separate backing
					// field.
					if (!Information.IsDBNull(dr["permitirDecimales"])) PermitirDecimales = Conversions.ToBoolean(dr["permitirDecimales"]);
					if (!Information.IsDBNull(dr["centralizarAuto"])) centralizarAuto = Conversions.ToString(dr["centralizarAuto"]);
					
					// Stored as read, prefixed or not; ClaveSiiDescifrada and ClaveSiiCifrada
					// decide how to treat it.
					if (!Information.IsDBNull(dr["claveSii"])) _claveSii = dr["claveSii"].ToString();
					
					if (!Information.IsDBNull(dr["bloqueoUnegocio"])) _bloqueoUnegocio = Conversions.ToInteger(dr["bloqueoUnegocio"]);
					
					if (!Information.IsDBNull(dr["apikeysbif"])) _ApiKeySbif = Conversions.ToString(dr["apikeysbif"]);
					if (!Information.IsDBNull(dr["betaCtaCte"])) _betaCtaCte = Conversions.ToBoolean(dr["betaCtaCte"]);
					if (!Information.IsDBNull(dr["noValidaUniNeg"])) _noValidaUniNeg = Conversions.ToString(dr["noValidaUniNeg"]);
					if (!Information.IsDBNull(dr["ubiAutomatico"])) _ubiAutomatico = Conversions.ToInteger(dr["ubiAutomatico"]);
					if (!Information.IsDBNull(dr["activaMINEDUC"])) _activaMINEDUC = Conversions.ToInteger(dr["activaMINEDUC"]);
					
					if (!Information.IsDBNull(dr["guardaDirectoImpCV"])) _guardaDirectoImpCV = Conversions.ToBoolean(dr["guardaDirectoImpCV"]);
					// Set before closing, so success is reported once the values are in memory.
					retorno = true;
					
					// Both the reader and the helper's connection are closed once the row has been
					// copied.
					dr.Close();
					_bd.CerrarBD();
					
					_isondatabase = true;
				}
				else
				{
					// Closed here too, so the INSERT of the next Grabar can use the connection.
					dr.Close();
				}
				
			}
			return retorno;
			
		}
		
		/// <summary>
		/// Asks SQL Server for today's date as text in style 105 (dd-mm-yyyy) and converts it with
		/// Conversions.ToDate. If no row comes back, or anything throws, including the conversion,
		/// the local machine's date is returned instead. Either way the result carries no time
		/// part.
		/// </summary>
		public DateTime Fecha_Server()
		{
			
			DateTime fechaServidor;
			
			try
			{
				
				string consulta = "SELECT     CONVERT(varchar, GETDATE(), 105) AS fecha_servidor";
				
				SqlDataReader dr = _bd.obtenerDatos(consulta, 45);
				
				
				if (dr.Read())
				{
					fechaServidor = Conversions.ToDate(dr["fecha_servidor"]);
				}
				else
				{
					fechaServidor = DateAndTime.Now.Date;
				}
				
				dr.Close();
				_bd.CerrarBD();
				
			}
			catch (Exception)
			{
				fechaServidor = DateAndTime.Now.Date;
			}
			
			return fechaServidor;
		}
		
		
		public bool Existen_Cuentas()
		{
			return false;
		}
		
		
		public bool Existen_Cuentas_IFRS()
		{
			return false;
		}
		
		
		
		/// <summary>
		/// Writes every field with one UPDATE when the object came from the database. Otherwise it
		/// runs an INSERT of only the lengths, period values, date and a few flags, and columns
		/// left out of that INSERT get whatever the table supplies. The result of EjecutarSQL
		/// becomes the new _isondatabase, so after a failed UPDATE the next call tries an INSERT.
		/// </summary>
		public bool Grabar()
		{
			
			bool retorno = false;
			string consulta = "";
			
			if (_isondatabase == true)
			{
				// There is no WHERE clause, so the UPDATE applies to every row of conParametros,
				// in line with Leer treating the table as a single settings row.
				consulta = consulta + "   Update conParametros ";
				// Integers are written bare, while the text fields below are quoted and pass
				// through SqlTexto.
				consulta = consulta + "   SET largo_cla = " + Conversions.ToString(_largo_Cla);
				consulta = consulta + "   ,largo_sub =  " + Conversions.ToString(_largo_Sub);
				consulta = consulta + "   ,largo_cta =  " + Conversions.ToString(_largo_Cta);
				consulta = consulta + "   ,largo_cla_IFRS =  " + Conversions.ToString(_largo_Cla_IFRS);
				consulta = consulta + "   ,largo_sub_IFRS =  " + Conversions.ToString(_largo_Sub_IFRS);
				consulta = consulta + "   ,largo_cta_IFRS =  " + Conversions.ToString(_largo_Cta_IFRS);
				consulta = consulta + "   ,largo_cla_Clas =  " + Conversions.ToString(_largo_Cla_Clas);
				consulta = consulta + "   ,largo_sub_Clas =  " + Conversions.ToString(_largo_Sub_Clas);
				consulta = consulta + "   ,largo_cta_Clas =  " + Conversions.ToString(_largo_Cta_Clas);
				consulta = consulta + "   ,largo_cla_Resul = " + Conversions.ToString(_largo_Cla_Resul);
				consulta = consulta + "   ,largo_sub_Resul = " + Conversions.ToString(_largo_Sub_Resul);
				consulta = consulta + "   ,largo_cta_Resul = " + Conversions.ToString(_largo_Cta_Resul);
				consulta = consulta + "   ,foliacion =  " + Conversions.ToString(_foliacion);
				consulta = consulta + "   ,periodo =  " + Conversions.ToString(_periodo);
				consulta = consulta + "   ,mes =  " + Conversions.ToString(_mes);
				consulta = consulta + "   ,fechaFija =  " + Conversions.ToString(_fechaFija);
				consulta = consulta + "   ,fecha = '" + SqlTexto(_fecha) + "'";
				consulta = consulta + "   ,Afedefcompra = '" + SqlTexto(_afedefcompra) + "'";
				consulta = consulta + "   ,exedefcompra = '" + SqlTexto(_exedefcompra) + "'";
				consulta = consulta + "   ,ivadefcompra = '" + SqlTexto(_ivadefcompra) + "'";
				consulta = consulta + "   ,adidefcompra = '" + SqlTexto(_adidefcompra) + "'";
				consulta = consulta + "   ,espdefcompra = '" + SqlTexto(_espdefcompra) + "'";
				consulta = consulta + "   ,retdefcompra = '" + SqlTexto(_retdefcompra) + "'";
				consulta = consulta + "   ,recdefcompra = '" + SqlTexto(_recdefcompra) + "'";
				consulta = consulta + "   ,totdefcompra = '" + SqlTexto(_totDefcompra) + "'";
				consulta = consulta + "   ,Afedefventa = '" + SqlTexto(_afedefventa) + "'";
				consulta = consulta + "   ,exedefventa = '" + SqlTexto(_exedefventa) + "'";
				consulta = consulta + "   ,ivadefventa = '" + SqlTexto(_ivadefventa) + "'";
				consulta = consulta + "   ,adidefventa = '" + SqlTexto(_adidefventa) + "'";
				consulta = consulta + "   ,espdefventa = '" + SqlTexto(_espdefventa) + "'";
				consulta = consulta + "   ,retdefventa = '" + SqlTexto(_retdefventa) + "'";
				consulta = consulta + "   ,recdefventa = '" + SqlTexto(_recdefventa) + "'";
				consulta = consulta + "   ,totdefventa = '" + SqlTexto(_totDefventa) + "'";
				consulta = consulta + "   ,totBolDefventa = '" + SqlTexto(_totBolDefventa) + "'";
				consulta = consulta + "   ,cyvconiva = '" + SqlTexto(_cyvconiva) + "'";
				consulta = consulta + "   ,ctacentralizacion = '" + SqlTexto(_ctacentralizacion) + "'";
				consulta = consulta + "   ,cred_proporcional = '" + SqlTexto(_cred_proporcional) + "'";
				consulta = consulta + "   ,sinderechocreditocheck = '" + SqlTexto(_sinderechocreditocheck) + "'";
				consulta = consulta + "   ,cyvCentporDocumento = '" + SqlTexto(_cyvCentporDocumento) + "'";
				consulta = consulta + "   ,completa = '" + SqlTexto(_completa) + "'";
				consulta = consulta + "   ,honctabruto = '" + SqlTexto(_honctabruto) + "'";
				consulta = consulta + "   ,honctaretencion = '" + SqlTexto(_honctaretencion) + "'";
				consulta = consulta + "   ,honctaliquido = '" + SqlTexto(_honctaliquido) + "'";
				consulta = consulta + "   ,corrusuario = '" + SqlTexto(_corrUsuario) + "'";
				consulta = consulta + "   ,preglosa = '" + SqlTexto(_preglosa) + "'";
				consulta = consulta + "   ,cuentas_unegocio = '" + SqlTexto(_checkCuentasUnegocio) + "'";
				consulta = consulta + "   ,imphonorario = '" + SqlTexto(_checkImpHonorario) + "'";
				consulta = consulta + "   ,aprobacionescompras = '" + SqlTexto(_aprobacionescompras) + "'";
				// Conversions.ToString turns a Boolean into True or False, which is written here
				// as quoted text.
				consulta = consulta + "   ,permitirDecimales = '" + Conversions.ToString(PermitirDecimales) + "'";
				consulta = consulta + "   ,centralizarAuto = '" + SqlTexto(centralizarAuto) + "'";
				
				// Saves the ciphered form, so a plain key set through ClaveSii is stored ciphered
				// from this save on.
				consulta = consulta + "   ,claveSii = '" + SqlTexto(ClaveSiiCifrada) + "'";
				consulta = consulta + "   ,bloqueoUnegocio =  " + Conversions.ToString(_bloqueoUnegocio);
				
				consulta = consulta + "   ,apikeysbif = '" + SqlTexto(_ApiKeySbif) + "'";
				
				consulta = consulta + "   ,betaCtaCte = '" + Conversions.ToString(_betaCtaCte) + "'";
				
				consulta = consulta + "   ,noValidaUniNeg = '" + SqlTexto(_noValidaUniNeg) + "'";
				
				consulta = consulta + "   ,ubiAutomatico = " + Conversions.ToString(_ubiAutomatico);
				
				consulta = consulta + "   ,activaMINEDUC = " + Conversions.ToString(_activaMINEDUC);
				
				consulta = consulta + "   ,guardaDirectoImpCV = '" + Conversions.ToString(_guardaDirectoImpCV) + "'";
			}
			else
			{
				// The INSERT lists 23 columns, and the VALUES part below must keep the same order
				// and count.
				consulta = consulta + "   INSERT INTO conParametros";
				consulta = consulta + "  (largo_cla";
				consulta = consulta + "   ,largo_sub";
				consulta = consulta + "   ,largo_cta";
				consulta = consulta + "   ,largo_cla_IFRS";
				consulta = consulta + "   ,largo_sub_IFRS";
				consulta = consulta + "   ,largo_cta_IFRS";
				consulta = consulta + "   ,largo_cla_Clas";
				consulta = consulta + "   ,largo_sub_Clas";
				consulta = consulta + "   ,largo_cta_Clas";
				consulta = consulta + "   ,largo_cla_Resul";
				consulta = consulta + "   ,largo_sub_Resul";
				consulta = consulta + "   ,largo_cta_Resul";
				consulta = consulta + "   ,foliacion";
				consulta = consulta + "   ,periodo";
				consulta = consulta + "   ,mes";
				consulta = consulta + "   ,fechaFija";
				consulta = consulta + "   ,fecha";
				consulta = consulta + "   ,bloqueoUnegocio";
				consulta = consulta + "   ,apikeysbif";
				consulta = consulta + "   ,betaCtaCte";
				consulta = consulta + "   ,ubiAutomatico";
				consulta = consulta + "   ,activaMINEDUC";
				consulta = consulta + "   ,guardaDirectoImpCV)";
				consulta = consulta + "     VALUES(";
				consulta = consulta + "         " + Conversions.ToString(_largo_Cla);
				consulta = consulta + "         ," + Conversions.ToString(_largo_Sub);
				consulta = consulta + "         ," + Conversions.ToString(_largo_Cta);
				consulta = consulta + "         ," + Conversions.ToString(_largo_Cla_IFRS);
				consulta = consulta + "         ," + Conversions.ToString(_largo_Sub_IFRS);
				consulta = consulta + "         ," + Conversions.ToString(_largo_Cta_IFRS);
				consulta = consulta + "         ," + Conversions.ToString(_largo_Cla_Clas);
				consulta = consulta + "         ," + Conversions.ToString(_largo_Sub_Clas);
				consulta = consulta + "         ," + Conversions.ToString(_largo_Cta_Clas);
				consulta = consulta + "         ," + Conversions.ToString(_largo_Cla_Resul);
				consulta = consulta + "         ," + Conversions.ToString(_largo_Sub_Resul);
				consulta = consulta + "         ," + Conversions.ToString(_largo_Cta_Resul);
				consulta = consulta + "         ," + Conversions.ToString(_foliacion);
				consulta = consulta + "         ," + Conversions.ToString(_periodo);
				consulta = consulta + "         ," + Conversions.ToString(_mes);
				consulta = consulta + "         ," + Conversions.ToString(_fechaFija);
				// Only the date and the key are text in this branch, so only they go through
				// SqlTexto.
				consulta = consulta + "         ,'" + SqlTexto(_fecha) + "'";
				consulta = consulta + "         ," + Conversions.ToString(_bloqueoUnegocio);
				consulta = consulta + "         ,'" + SqlTexto(_ApiKeySbif) + "'";
				consulta = consulta + "         ,'" + Conversions.ToString(_betaCtaCte) + "'";
				consulta = consulta + "         ," + Conversions.ToString(_ubiAutomatico);
				consulta = consulta + "         ," + Conversions.ToString(_activaMINEDUC);
				// As in the UPDATE branch, this boolean is written inside quotes.
				consulta = consulta + "         ,'" + Conversions.ToString(_guardaDirectoImpCV) + "')";
			}
			
			retorno = _bd.EjecutarSQL(consulta, false, true);
			_isondatabase = retorno;
			return retorno;
		}
		
		/// <summary>
		/// Reads the ConPeriodos row whose año equals _agno, compared as quoted text after
		/// SqlTexto, so agno must be set first. Flags whose column is NULL keep their previous
		/// values, and so do all flags when no row exists; Grabar_Periodo would then insert those
		/// values. The method sets _isondatabase for the next Grabar_Periodo and closes the reader
		/// and connection in both cases.
		/// </summary>
		public bool Leer_Periodo()
		{
			
			
			bool retorno = false;
			string consulta = " SELECT * FROM ConPeriodos WHERE año = '" + SqlTexto(_agno) + "'";
			
			SqlDataReader dr = _bd.obtenerDatos(consulta, 45);
			// Only the first matching row is read.
			if (dr.Read())
			{
				if (!Information.IsDBNull(dr["mes01"])) _mes01 = Conversions.ToBoolean(dr["mes01"]);
				if (!Information.IsDBNull(dr["mes02"])) _mes02 = Conversions.ToBoolean(dr["mes02"]);
				if (!Information.IsDBNull(dr["mes03"])) _mes03 = Conversions.ToBoolean(dr["mes03"]);
				if (!Information.IsDBNull(dr["mes04"])) _mes04 = Conversions.ToBoolean(dr["mes04"]);
				if (!Information.IsDBNull(dr["mes05"])) _mes05 = Conversions.ToBoolean(dr["mes05"]);
				if (!Information.IsDBNull(dr["mes06"])) _mes06 = Conversions.ToBoolean(dr["mes06"]);
				if (!Information.IsDBNull(dr["mes07"])) _mes07 = Conversions.ToBoolean(dr["mes07"]);
				if (!Information.IsDBNull(dr["mes08"])) _mes08 = Conversions.ToBoolean(dr["mes08"]);
				if (!Information.IsDBNull(dr["mes09"])) _mes09 = Conversions.ToBoolean(dr["mes09"]);
				if (!Information.IsDBNull(dr["mes10"])) _mes10 = Conversions.ToBoolean(dr["mes10"]);
				if (!Information.IsDBNull(dr["mes11"])) _mes11 = Conversions.ToBoolean(dr["mes11"]);
				if (!Information.IsDBNull(dr["mes12"])) _mes12 = Conversions.ToBoolean(dr["mes12"]);
				_isondatabase = true;
				retorno = true;
				
			}
			else
			{
				_isondatabase = false;
				retorno = false;
			}
			
			dr.Close();
			_bd.CerrarBD();
			
			return retorno;
			
		}
		
		/// <summary>
		/// Updates or inserts the year's month flags depending on the last read, and stamps the
		/// login and today's date. The return value is what EjecutarSQL reports, and
		/// _isondatabase is set to true only when it succeeds.
		/// </summary>
		public bool Grabar_Periodo()
		{
			
			string consulta;
			// Computed once so that the same escaped login goes into every column recording the
			// user.
			string loginId = SqlTexto(Conversions.ToString(MdlVariables.login_id));
			
			if (_isondatabase == true)
			{
				consulta = " UPDATE ConPeriodos ";
				// Booleans become a literal 1 or 0 here, unlike in Grabar, which writes True or
				// False in quotes.
				consulta = consulta + " SET    mes01 = " + (_mes01 == true ? "1" : "0");
				consulta = consulta + ",          mes02 = " + (_mes02 == true ? "1" : "0");
				consulta = consulta + ",          mes03 = " + (_mes03 == true ? "1" : "0");
				consulta = consulta + ",          mes04 = " + (_mes04 == true ? "1" : "0");
				consulta = consulta + ",          mes05 = " + (_mes05 == true ? "1" : "0");
				consulta = consulta + ",          mes06 = " + (_mes06 == true ? "1" : "0");
				consulta = consulta + ",          mes07 = " + (_mes07 == true ? "1" : "0");
				consulta = consulta + ",          mes08 = " + (_mes08 == true ? "1" : "0");
				consulta = consulta + ",          mes09 = " + (_mes09 == true ? "1" : "0");
				consulta = consulta + ",          mes10 = " + (_mes10 == true ? "1" : "0");
				consulta = consulta + ",          mes11 = " + (_mes11 == true ? "1" : "0");
				consulta = consulta + ",          mes12 = " + (_mes12 == true ? "1" : "0");
				consulta = consulta + ",          logmod = '" + loginId + "'";
				// ToShortDateString follows the current culture, so the stored text depends on the
				// machine's regional settings.
				consulta = consulta + ",          fecmod = '" + DateAndTime.Now.ToShortDateString() + "'";
				consulta = consulta + " WHERE año = '" + SqlTexto(_agno) + "'";
				
			}
			else
			{
				
				// A new row records the same login and date as both creator and last modifier.
				consulta = " INSERT INTO ConPeriodos ( ";
				consulta += "        año ";
				consulta += "       ,mes01 ";
				consulta += "       ,mes02 ";
				consulta += "       ,mes03 ";
				consulta += "       ,mes04 ";
				consulta += "       ,mes05 ";
				consulta += "       ,mes06 ";
				consulta += "       ,mes07 ";
				consulta += "       ,mes08 ";
				consulta += "       ,mes09 ";
				consulta += "       ,mes10 ";
				consulta += "       ,mes11 ";
				consulta += "       ,mes12 ";
				consulta += ",          loging ";
				consulta += ",          fecing ";
				consulta += ",          logmod ";
				consulta += ",          fecmod ";
				consulta += ")";
				consulta += " VALUES ( ";
				consulta = consulta + "          '" + SqlTexto(_agno) + "'";
				consulta = consulta + "         ," + (_mes01 == true ? "1" : "0");
				consulta = consulta + "         ," + (_mes02 == true ? "1" : "0");
				consulta = consulta + "         ," + (_mes03 == true ? "1" : "0");
				consulta = consulta + "         ," + (_mes04 == true ? "1" : "0");
				consulta = consulta + "         ," + (_mes05 == true ? "1" : "0");
				consulta = consulta + "         ," + (_mes06 == true ? "1" : "0");
				consulta = consulta + "         ," + (_mes07 == true ? "1" : "0");
				consulta = consulta + "         ," + (_mes08 == true ? "1" : "0");
				consulta = consulta + "         ," + (_mes09 == true ? "1" : "0");
				consulta = consulta + "         ," + (_mes10 == true ? "1" : "0");
				consulta = consulta + "         ," + (_mes11 == true ? "1" : "0");
				consulta = consulta + "         ," + (_mes12 == true ? "1" : "0");
				consulta = consulta + ",          '" + loginId + "'";
				consulta = consulta + ",          '" + DateAndTime.Now.ToShortDateString() + "'";
				consulta = consulta + ",          '" + loginId + "'";
				consulta = consulta + ",          '" + DateAndTime.Now.ToShortDateString() + "'";
				consulta += " )";
				
			}
			
			bool retorno = _bd.EjecutarSQL(consulta, false, true);
			
			// Unlike Grabar, a failure leaves the flag as it was instead of clearing it.
			if (retorno) _isondatabase = true;
			return retorno;
			
		}
		
		/// <summary>
		/// Loads unineg for the given login from priParametrosUsuario into uninegocioUsuario. It
		/// also overwrites _isondatabase, so a Grabar or Grabar_Periodo called after it follows
		/// this lookup's outcome rather than that of its own matching read.
		/// </summary>
		public bool LeerUninegocioUsuario(string usuario)
		{
			
			bool retorno = false;
			string consulta = " SELECT * FROM " + "priParametrosUsuario ";
			consulta = consulta + "WHERE login = '" + SqlTexto(usuario) + "'";
			
			SqlDataReader dr = _bd.obtenerDatos(consulta, 45);
			if (dr.Read())
			{
				// A NULL unineg leaves the previous value in place while still reporting success.
				if (!Information.IsDBNull(dr["unineg"])) _uninegocioUsuario = Conversions.ToInteger(dr["unineg"]);
				_isondatabase = true;
				retorno = true;
			}
			else
			{
				_isondatabase = false;
				retorno = false;
			}
			
			dr.Close();
			_bd.CerrarBD();
			
			return retorno;
			
		}
		
		/// <summary>
		/// Opens its own connection to the Master catalog on the server named in MdlVariables,
		/// using the stored user and password and a 5-second connect timeout. It then looks up a
		/// token for the current login and contract through SQL parameters. On a match it stores
		/// the token in MdlVariables.token and returns true; no row or any exception returns false.
		/// </summary>
		public bool ObtenerToken()
		{
			string consulta;
			try
			{
				
				object connectionString = "Data Source=" + MdlVariables.mi_Servidor + ";Initial Catalog=Master;Persist Security Info=False;User ID=" + MdlVariables.usuario + ";Password=" + MdlVariables.pass + ";Connect Timeout=5";
				// The table is addressed by its database-qualified name because the connection
				// opens on Master.
				consulta = "SELECT token FROM " + "PELDAREX.DBO.ObusToken " + "WHERE usuario = @usuario AND contrato = @contrato";
				
				
				SqlConnection cnn = new SqlConnection(Conversions.ToString(connectionString));
				cnn.Open();
				
				SqlDataReader dr;
				SqlCommand cmd = new SqlCommand(consulta, cnn);
				cmd.Parameters.AddWithValue("@usuario", Conversions.ToString(MdlVariables.login_id) ?? "");
				cmd.Parameters.AddWithValue("@contrato", MdlVariables.contrato);
				dr = cmd.ExecuteReader();
				cmd.Dispose();
				
				if (dr.Read())
				{
					MdlVariables.token = Conversions.ToString(dr["token"]);
					dr.Close();
					return true;
				}
				
				dr.Close();
				return false;
			}
			catch (Exception)
			{
				return false;
			}
			
		}
		
		/// <summary>
		/// Maps a check name to a test stored procedure and calls it with periodo appended as its
		/// argument. Example: "Cuenta" with 5 runs sp_conTestDatosCuentasComprobantes 5. Returns
		/// true when the first result table has at least one row, and false when it has none or the
		/// call throws.
		/// </summary>
		public bool ValidarDatosTest(string sp, int periodo)
		{
			string strCon = default;
			
			bool retorno;
			DataSet ds;
			
			retorno = false;
			
			try
			{
				
				switch (sp)
				{
					case "Descuadre":
						
						strCon = "sp_conTestDatosComprobanteDescuadrado " + periodo;
						break;
					case "Cuenta":
						
						strCon = "sp_conTestDatosCuentasComprobantes " + periodo;
						break;
					case "CtaCte":
						
						strCon = "sp_conTestDatosCtacteComprobantes " + periodo;
						break;
					case "Marcas":
						
						strCon = "sp_conTestDatosMarcasComprobante " + periodo;
						break;
					case "Item":
						
						strCon = "sp_conTestDatosItemComprobantes " + periodo;
						break;
					case "Unineg":
						
						strCon = "sp_conTestDatosUninegPlanCuentas " + periodo;
						break;
				}
				
				_bd.SetSentencia(strCon);
				ds = _bd.ObtenerDataset();
				// Only the first table of the DataSet is checked; the content of its rows is never
				// read.
				if ((ds.Tables[0].Rows.Count > 0))
				{
					return true;
				}
				else
				{
					return retorno;
				}
				
			}
			catch (Exception)
			{
				return retorno;
			}
		}
		
		/// <summary>
		/// Builds the month list on the server without touching any table: twelve rows with MES 1
		/// to 12 and the Spanish month name in DESCRIPCION, combined with UNION ALL so all twelve
		/// rows are kept.
		/// </summary>
		public DataSet CargarMeses()
		{
			
			DataSet ds;
			
			string consulta = "SELECT 1 AS MES, 'ENERO' AS DESCRIPCION ";
			consulta += "UNION ALL ";
			consulta += "SELECT 2 AS MES, 'FEBRERO' AS DESCRIPCION ";
			consulta += "UNION ALL ";
			consulta += "SELECT 3 AS MES, 'MARZO' AS DESCRIPCION ";
			consulta += "UNION ALL ";
			consulta += "SELECT 4 AS MES, 'ABRIL' AS DESCRIPCION ";
			consulta += "UNION ALL ";
			consulta += "SELECT 5 AS MES, 'MAYO' AS DESCRIPCION ";
			consulta += "UNION ALL ";
			consulta += "SELECT 6 AS MES, 'JUNIO' AS DESCRIPCION ";
			consulta += "UNION ALL ";
			consulta += "SELECT 7 AS MES, 'JULIO' AS DESCRIPCION ";
			consulta += "UNION ALL ";
			consulta += "SELECT 8 AS MES, 'AGOSTO' AS DESCRIPCION ";
			consulta += "UNION ALL ";
			consulta += "SELECT 9 AS MES, 'SEPTIEMBRE' AS DESCRIPCION ";
			consulta += "UNION ALL ";
			consulta += "SELECT 10 AS MES, 'OCTUBRE' AS DESCRIPCION ";
			consulta += "UNION ALL ";
			consulta += "SELECT 11 AS MES, 'NOVIEMBRE' AS DESCRIPCION ";
			consulta += "UNION ALL ";
			consulta += "SELECT 12 AS MES, 'DICIEMBRE' AS DESCRIPCION ";
			
			
			_bd.SetSentencia(consulta);
			ds = _bd.ObtenerDataset();
			
			return ds;
		}
	}
}
