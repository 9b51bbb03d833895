/*
 * Keeps one conCtacte account row in memory as plain fields and moves it to and from the database
 * by building SQL text, with Texto quoting text values and Numero checking values that are spliced
 * in as numbers. A read method such as Leer fills the fields and sets _isondatabase, and the save
 * methods then send an UPDATE when that flag is true and an INSERT when it is false. A successful
 * save sets the flag, and the delete methods clear it. The same fields and flag also serve the
 * branch (ConSucursales) and delivery address (condirecciones) methods, so the order of read, save
 * and delete calls on one object decides which statement each save builds. The account saves and
 * Borrar pass a JSON summary to ClsSyncMaestros through NotificarSync. The remaining methods run
 * stored procedures and lookups for import and export, file and folder steps, usage checks, ledger
 * account checks, country, region and commune codes, and a batch read of every key.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Globalization;
using System.Linq;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using MiviLor;
using Prixusutiles;

namespace Contabilidad
{
    /// <summary>
    /// One instance stands for one record at a time. The field set, the _bd object and the
    /// _isondatabase flag are shared by every method, so account, branch and address calls made on
    /// the same object read and overwrite the same state. Use separate instances, or call
    /// Inicializar and a read method, when switching from one kind of row to another.
    /// </summary>
    public class Clientes
    {
    
    #region Miembros de datos privados

        /// <summary>
        /// Written unquoted through Numero by every save that includes it, so it must hold a plain
        /// decimal such as "1" whenever a save runs.
        /// </summary>
        private string _tipo;
        /// <summary>
        /// Key of every query and statement in this class. It is held as text but spliced unquoted
        /// into SQL after Numero, so it must stay a plain decimal. Limpiar sets it to "0", which
        /// Leer treats as no key and skips.
        /// </summary>
        private string _rutcte;
        /// <summary>
        /// Every insert and Grabar's UPDATE quote it as text. Only Grabar_Cliente's UPDATE sends it
        /// through Numero, so the same value can be accepted by one save and rejected by the other.
        /// </summary>
        private string _codcte;
        /// <summary>
        /// Together with _rutcte it selects one branch in the ConSucursales methods. LeerSucursal
        /// overwrites it with the column value it reads back.
        /// </summary>
        private string _codsuc;
        /// <summary>
        /// Selects a delivery address in LeerDespacho, GrabarDespacho and BorrarDespacho.
        /// LeerDespacho and LeerDespachoNombre fill it from the row they find.
        /// </summary>
        private string _coddes;
        private string _nomsuc;
        private string _digcte;
        private string _nomcte;
        /// <summary>
        /// A numeric id written only by Grabar, without quotes or prefix. id_pais sets it from a
        /// substring match on _nompais.
        /// </summary>
        private int _pais;
        private string _nompais;
        private string _dircte;
        /// <summary>
        /// Integer codes are written with a "0" text prefix, so 15 is sent as 015 and 0 as 00,
        /// which SQL reads as the same numbers. leer_comuna reads this field, and id_comcte writes
        /// it.
        /// </summary>
        private int _comcte;
        private string _nomcomcte;
        private int _ciucte;
        /// <summary>
        /// id_regcte sets this value, and id_comcte then uses it to narrow the commune search to
        /// one region.
        /// </summary>
        private int _regcte;
        private string _nomregcte;
        /// <summary>
        /// The delivery address fields, shared by the address methods, also get the branch dispatch
        /// address in LeerSucursal.
        /// </summary>
        private string _dirdes;
        private string _comdes;
        private string _ciudes;
        private string _regdes;
        private string _foncte1;
        private string _foncte2;
        private string _faxcte1;
        private string _emacte;
        private string _gircte;
        /// <summary>
        /// Every save writes these payment values as numbers. codpag has the "0" prefix everywhere,
        /// and plapag has it only in Grabar's insert.
        /// </summary>
        private string _codpag;
        private string _plapag;
        private string _coment;
        private string _bancopago;
        private string _cuentapago;
        private string _cuentaclientes;
        /// <summary>
        /// Must be numeric text. Grabar_Cliente's insert ignores it and writes 0, while Grabar's
        /// insert prefixes it so that an empty value stores 0.
        /// </summary>
        private string _status;
        /// <summary>
        /// On save it is turned into text by Conversions.ToString and quoted, so the server parses
        /// it in whatever order the client culture prints day and month.
        /// </summary>
        private DateTime _fecsta;
        private string _contrato;
        private string _motivo;
        private string _maxcred;
        private string _uticred;
        /// <summary>
        /// Leer loads it and Limpiar clears it, but no save statement in this class includes it.
        /// </summary>
        private string _discred;
        private DateTime _ingcte;
        private string _codlis;
        private string _codlisp;
        private string _codven;
        private string _codcen;
        private string _cobrador;
        private string _dirsuc;
        private string _comsuc;
        private string _ciusuc;
        private string _regsuc;
        private string _fonsuc;
        private string _faxsuc;
        private string _nomreg;
        private string _nomcom;
        private string _nomciu;
        private string _ciudad;
        /// <summary>
        /// Leer sets it to "-1" when the column is NULL. The saves write it after a "0" prefix, so
        /// that text becomes 0-1 in SQL.
        /// </summary>
        private string _medpag;
        /// <summary>
        /// leer_comuna and leer_comuna_nombres fill it from pricomuna, and Region_PorComuna passes
        /// it to the region procedure.
        /// </summary>
        private string _idcomuna;
        /// <summary>
        /// The saves disagree on its form: Grabar quotes it on both paths, Grabar_Cliente quotes it
        /// on update but writes it as a "0" prefixed number on insert, and validar_CtaContableProv
        /// requires it numeric.
        /// </summary>
        private string _ctacontable;
        private string _fantasia;
        private int _retenedor;
        private int _norequiereaprobacion;
        private string _responsablepostventa;
        /// <summary>
        /// Every method except ObtenerTodosLosRuts issues its SQL through this object, which the
        /// constructor creates once from the connection string.
        /// </summary>
        private BD _bd;
        /// <summary>
        /// Decides UPDATE or INSERT in the save methods and whether the delete methods run. Every
        /// read sets it on a hit or a miss. One flag serves account, branch and address rows, so
        /// reading a branch also changes what the next account save does.
        /// </summary>
        private bool _isondatabase;
        /// <summary>
        /// Leer reads this field from column plapagProV and Grabar writes it. Limpiar does not
        /// reset it, nor _responsablepostventa or _tipoPersona, so those three keep their last
        /// values across Inicializar.
        /// </summary>
        private string _plapagProv;
        /// <summary>
        /// The saves write it as 1 or 0 through Convert.ToByte. Leer and LeerSimple set it from the
        /// exento column with Convert.ToBoolean.
        /// </summary>
        public bool Exento { get; set; }
        /// <summary>
        /// Grabar writes it unprefixed on both paths. As an int it always prints as digits, so the
        /// statement stays valid even at 0.
        /// </summary>
        private int _tipoPersona;

    #endregion

        #region Constructor

        /// <summary>
        /// Only creates the _bd object. Every field keeps its type default, null strings and zero
        /// numbers, until Inicializar or a read fills it. Texto turns a null string into empty
        /// quotes in the SQL.
        /// </summary>
        public Clientes(string strCon)
        {
            _bd = new BD(strCon);
        }

        /// <summary>
        /// Public entry to Limpiar. It leaves _isondatabase alone, so after Inicializar the next
        /// save still updates or inserts according to the last read or save.
        /// </summary>
        public void Inicializar()
        {
            Limpiar();
        }

        private void Limpiar()
        {
            tipo = "";
            // "0" keeps the key numeric, so Numero accepts it in any statement built before a real
            // key is assigned.
            rutcte = "0";
            codcte = "";
            codsuc = "";
            coddes = "";
            nomsuc = "";
            pais = 0;
            nompais = "";
            nomcomcte = "";
            nomregcte = "";
            digcte = "";
            nomcte = "";
            dircte = "";
            comcte = 0;
            ciucte = 0;
            regcte = 0;
            dirdes = "";
            comdes = "";
            ciudes = "";
            regdes = "";
            foncte1 = "";
            foncte2 = "";
            faxcte1 = "";
            emacte = "";
            gircte = "";
            codpag = "";
            plapag = "";
            coment = "";
            bancopago = "";
            cuentapago = "";
            cuentaclientes = "";
            status = "";
            // Conversions.ToDate parses this literal with the current culture. The same value
            // later reaches SQL as text from Conversions.ToString, so a record saved without
            // setting fecsta or ingcte stores this fixed date.
            fecsta = Conversions.ToDate("01-01-1900");
            contrato = "";
            motivo = "";
            maxcred = "";
            uticred = "";
            discred = "";
            ingcte = Conversions.ToDate("01-01-1900");
            codlis = "";
            codlisp = "";
            codven = "";
            codcen = "";
            cobrador = "";
            dirsuc = "";
            comsuc = "";
            ciusuc = "";
            regsuc = "";
            fonsuc = "";
            faxsuc = "";
            nomreg = "";
            nomcom = "";
            nomciu = "";
            ciudad = "";
            medpag = "";
            idcomuna = "";
            ctacontable = "";
            fantasia = "";
            retenedor = 0;
            norequiereaprobacion = 0;
            // Exento is an auto-property, so this resets its hidden field to false, the value the
            // saves write as 0.
            Exento = false;
        }

        #endregion

        #region Propiedades

        /// <summary>
        /// Grabar writes this value to the postResponsable column, and Leer reads it back from
        /// there.
        /// </summary>
        public string responsablepostventa
        {
            get
            {
                return _responsablepostventa;
            }
            set
            {
                _responsablepostventa = value;
            }
        }

        /// <summary>
        /// Every save sends this value unquoted through Numero, so it must be numeric text and not
        /// empty.
        /// </summary>
        public string tipo
        {
            get
            {
                return _tipo;
            }
            set
            {
                _tipo = value;
            }
        }


        /// <summary>
        /// Only id_pais reads it, as a LIKE pattern inside percent signs.
        /// </summary>
        public string nompais
        {
            get
            {
                return _nompais;
            }
            set
            {
                _nompais = value;
            }
        }

        /// <summary>
        /// id_comcte reads this as a LIKE pattern. No save writes it.
        /// </summary>
        public string nomcomcte
        {
            get
            {
                return _nomcomcte;
            }
            set
            {
                _nomcomcte = value;
            }
        }

        /// <summary>
        /// id_regcte reads this as a LIKE pattern. No save writes it.
        /// </summary>
        public string nomregcte
        {
            get
            {
                return _nomregcte;
            }
            set
            {
                _nomregcte = value;
            }
        }

        public string codcte
        {
            get
            {
                return _codcte;
            }
            set
            {
                _codcte = value;
            }
        }

        /// <summary>
        /// The branch methods use it with rutcte as the branch key. Sucursal_Uso and Contacto_Uso
        /// prefix it with "0", so an empty value means branch 0 there.
        /// </summary>
        public string codsuc
        {
            get
            {
                return _codsuc;
            }
            set
            {
                _codsuc = value;
            }
        }

        public string coddes
        {
            get
            {
                return _coddes;
            }
            set
            {
                _coddes = value;
            }
        }

        public string nomsuc
        {
            get
            {
                return _nomsuc;
            }
            set
            {
                _nomsuc = value;
            }
        }

        public string nomcte
        {
            get
            {
                return _nomcte;
            }
            set
            {
                _nomcte = value;
            }
        }

        /// <summary>
        /// Setting the key does not touch _isondatabase. Run Leer or another read afterwards when
        /// the next save must know whether the row already exists.
        /// </summary>
        public string rutcte
        {
            get
            {
                return _rutcte;
            }
            set
            {
                _rutcte = value;
            }
        }

        public string digcte
        {
            get
            {
                return _digcte;
            }
            set
            {
                _digcte = value;
            }
        }

        public string dircte
        {
            get
            {
                return _dircte;
            }
            set
            {
                _dircte = value;
            }
        }

        public string dirsuc
        {
            get
            {
                return _dirsuc;
            }
            set
            {
                _dirsuc = value;
            }
        }

        public string comsuc
        {
            get
            {
                return _comsuc;
            }
            set
            {
                _comsuc = value;
            }
        }

        public string ciusuc
        {
            get
            {
                return _ciusuc;
            }
            set
            {
                _ciusuc = value;
            }
        }

        public string regsuc
        {
            get
            {
                return _regsuc;
            }
            set
            {
                _regsuc = value;
            }
        }

        public string comdes
        {
            get
            {
                return _comdes;
            }
            set
            {
                _comdes = value;
            }
        }

        public string ciudes
        {
            get
            {
                return _ciudes;
            }
            set
            {
                _ciudes = value;
            }
        }

        public string regdes
        {
            get
            {
                return _regdes;
            }
            set
            {
                _regdes = value;
            }
        }

        public string fonsuc
        {
            get
            {
                return _fonsuc;
            }
            set
            {
                _fonsuc = value;
            }
        }

        public string faxsuc
        {
            get
            {
                return _faxsuc;
            }
            set
            {
                _faxsuc = value;
            }
        }

        public string dirdes
        {
            get
            {
                return _dirdes;
            }
            set
            {
                _dirdes = value;
            }
        }

        public string gircte
        {
            get
            {
                return _gircte;
            }
            set
            {
                _gircte = value;
            }
        }

        /// <summary>
        /// Grabar writes it on both paths without a prefix. id_pais is the only method here that
        /// fills it from a name.
        /// </summary>
        public int pais
        {
            get
            {
                return _pais;
            }
            set
            {
                _pais = value;
            }
        }

        public int retenedor
        {
            get
            {
                return _retenedor;
            }
            set
            {
                _retenedor = value;
            }


        }

        public int comcte
        {
            get
            {
                return _comcte;
            }
            set
            {
                _comcte = value;
            }
        }

        public int ciucte
        {
            get
            {
                return _ciucte;
            }
            set
            {
                _ciucte = value;
            }
        }

        public int regcte
        {
            get
            {
                return _regcte;
            }
            set
            {
                _regcte = value;
            }
        }

        public string foncte1
        {
            get
            {
                return _foncte1;
            }
            set
            {
                _foncte1 = value;
            }
        }

        public string foncte2
        {
            get
            {
                return _foncte2;
            }
            set
            {
                _foncte2 = value;
            }
        }

        /// <summary>
        /// LeerPorCorreo uses this value as its search key, besides the saves storing it.
        /// </summary>
        public string emacte
        {
            get
            {
                return _emacte;
            }
            set
            {
                _emacte = value;
            }
        }

        public string faxcte1
        {
            get
            {
                return _faxcte1;
            }
            set
            {
                _faxcte1 = value;
            }
        }

        public string codpag
        {
            get
            {
                return _codpag;
            }
            set
            {
                _codpag = value;
            }
        }

        public string plapag
        {
            get
            {
                return _plapag;
            }
            set
            {
                _plapag = value;
            }
        }


        public string coment
        {
            get
            {
                return _coment;
            }
            set
            {
                _coment = value;
            }
        }

        public string bancopago
        {
            get
            {
                return _bancopago;
            }
            set
            {
                _bancopago = value;
            }
        }

        public string cuentapago
        {
            get
            {
                return _cuentapago;
            }
            set
            {
                _cuentapago = value;
            }
        }

        public string cuentaclientes
        {
            get
            {
                return _cuentaclientes;
            }
            set
            {
                _cuentaclientes = value;
            }
        }

        public string status
        {
            get
            {
                return _status;
            }
            set
            {
                _status = value;
            }
        }

        public DateTime fecsta
        {
            get
            {
                return _fecsta;
            }
            set
            {
                _fecsta = value;
            }
        }

        public string contrato
        {
            get
            {
                return _contrato;
            }
            set
            {
                _contrato = value;
            }
        }

        public string motivo
        {
            get
            {
                return _motivo;
            }
            set
            {
                _motivo = value;
            }
        }

        public string maxcred
        {
            get
            {
                return _maxcred;
            }
            set
            {
                _maxcred = value;
            }
        }

        public string uticred
        {
            get
            {
                return _uticred;
            }
            set
            {
                _uticred = value;
            }
        }

        public string discred
        {
            get
            {
                return _discred;
            }
            set
            {
                _discred = value;
            }
        }

        public DateTime ingcte
        {
            get
            {
                return _ingcte;
            }
            set
            {
                _ingcte = value;
            }
        }

        public string codlis
        {
            get
            {
                return _codlis;
            }
            set
            {
                _codlis = value;
            }
        }

        public string codlisp
        {
            get
            {
                return _codlisp;
            }
            set
            {
                _codlisp = value;
            }
        }

        public string codcen
        {
            get
            {
                return _codcen;
            }
            set
            {
                _codcen = value;
            }
        }

        public string codven
        {
            get
            {
                return _codven;
            }
            set
            {
                _codven = value;
            }
        }

        public string cobrador
        {
            get
            {
                return _cobrador;
            }
            set
            {
                _cobrador = value;
            }
        }

        public string nomreg
        {
            get
            {
                return _nomreg;
            }
            set
            {
                _nomreg = value;
            }
        }

        /// <summary>
        /// Grabar_Cliente's new-account address insert writes this name into comdes.
        /// leer_comuna_nombres uses it as its lookup key and then replaces it with the upper-cased
        /// description.
        /// </summary>
        public string nomcom
        {
            get
            {
                return _nomcom;
            }
            set
            {
                _nomcom = value;
            }
        }

        public string nomciu
        {
            get
            {
                return _nomciu;
            }
            set
            {
                _nomciu = value;
            }
        }

        public string ciudad
        {
            get
            {
                return _ciudad;
            }
            set
            {
                _ciudad = value;
            }
        }

        /// <summary>
        /// Saves write it after a "0" prefix. Leer turns a NULL column into "-1".
        /// </summary>
        public string medpag
        {
            get
            {
                return _medpag;
            }
            set
            {
                _medpag = value;
            }
        }

        /// <summary>
        /// leer_comuna and leer_comuna_nombres fill it, and Region_PorComuna reads it.
        /// </summary>
        public string idcomuna
        {
            get
            {
                return _idcomuna;
            }
            set
            {
                _idcomuna = value;
            }
        }

        /// <summary>
        /// Grabar_Cliente, Grabar and validar_CtaContableProv read this property rather than the
        /// field, and the getter returns the field unchanged.
        /// </summary>
        public string ctacontable
        {
            get
            {
                return _ctacontable;
            }
            set
            {
                _ctacontable = value;
            }
        }

        public string fantasia
        {
            get
            {
                return _fantasia;
            }
            set
            {
                _fantasia = value;
            }
        }

        /// <summary>
        /// Grabar's UPDATE writes it to column plapagpROV and its insert to plapagProv. SQL Server
        /// normally resolves both spellings to one column under a case-insensitive collation.
        /// </summary>
        public string plapagProv
        {
            get
            {
                return _plapagProv;
            }
            set
            {
                _plapagProv = value;
            }
        }

        /// <summary>
        /// Grabar's insert prefixes this int with "0", so 1 is sent as 01. Its UPDATE writes the
        /// plain digits.
        /// </summary>
        public int norequiereaprobacion
        {
            get
            {
                return _norequiereaprobacion;
            }
            set
            {
                _norequiereaprobacion = value;
            }
        }


        public int tipoPersona
        {
            get
            {
                return _tipoPersona;
            }
            set
            {
                _tipoPersona = value;
            }
        }

        #endregion

        #region Metodos

        /// <summary>
        /// Doubles each single quote so the value can sit inside a quoted SQL literal, e.g.
        /// O'Higgins becomes O''Higgins. Null stays null, and concatenating null into the statement
        /// yields nothing between the quotes, so it is stored as ''.
        /// </summary>
        private static string Texto(string valor)
        {
            return valor == null ? null : valor.Replace("'", "''");
        }

        /// <summary>
        /// Checks that a value spliced unquoted into SQL is a plain decimal, then returns the
        /// original text unchanged. Only leading and trailing blanks, a leading sign and a decimal
        /// point are accepted. For example "12.5" and " -3 " pass, while "1,000" and "1e3" throw
        /// FormatException. Null or empty input is returned as is and is not checked.
        /// </summary>
        private static string Numero(string valor)
        {
            if (string.IsNullOrEmpty(valor))
                return valor;
            decimal numero;
            const NumberStyles estilo = NumberStyles.AllowLeadingWhite | NumberStyles.AllowTrailingWhite |
                                        NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint;
            // InvariantCulture fixes the decimal separator as '.', whatever the machine culture
            // is, so "12,5" fails even where a comma is the local separator.
            if (!decimal.TryParse(valor, estilo, CultureInfo.InvariantCulture, out numero))
                throw new FormatException("Valor numérico no válido: " + valor);
            // The original text is returned, not the parsed value, so blanks and signs reach SQL
            // as typed. With a "0" prefix, " +5" becomes "0 +5" and "-3" becomes "0-3", which SQL
            // evaluates to 5 and -3.
            return valor;
        }

        /// <summary>
        /// Loads the account whose rutcte matches. A NULL column leaves the field as it was, so
        /// call Inicializar first if values from a previous record must not carry over.
        /// _isondatabase decides whether the next Grabar or Grabar_Cliente sends an UPDATE or an
        /// INSERT.
        /// </summary>
        public bool Leer()
        {

            bool lector = default;
            string InstrSql = " SELECT * FROM conCtacte ";
            // The "0" prefix keeps the statement valid when rutcte is empty: "" gives "rutcte =
            // 0", and "123" gives "rutcte = 0123", which SQL Server reads as 123.
            InstrSql = InstrSql + " WHERE rutcte = 0" + Numero(_rutcte);
            // Numero has already run on the line above, so a non-numeric key throws
            // FormatException before this test. A key of "0" or "0.0" skips the query, returns
            // false and leaves _isondatabase unchanged.
            if (Conversions.ToDouble(_rutcte) != 0d)
            {
                SqlDataReader RsGen = _bd.obtenerDatos(InstrSql);
                if (Information.IsNothing(RsGen))
                {
                    // A null reader means the query could not run. The record is then treated as
                    // new, so a later save inserts it.
                    _isondatabase = false;
                    lector = false;
                }
                else
                {
                    // Only the first row is consumed. Any further rows with the same key are
                    // ignored.
                    if (RsGen.Read())
                    {
                        if (!Information.IsDBNull(RsGen["tipo"]))
                            _tipo = Conversions.ToString(RsGen["tipo"]);
                        if (!Information.IsDBNull(RsGen["nomcte"]))
                            _nomcte = Conversions.ToString(RsGen["nomcte"]);
                        if (!Information.IsDBNull(RsGen["codcte"]))
                            _codcte = Conversions.ToString(RsGen["codcte"]);
                        if (!Information.IsDBNull(RsGen["digcte"]))
                            _digcte = Conversions.ToString(RsGen["digcte"]);
                        if (!Information.IsDBNull(RsGen["dircte"]))
                            _dircte = Conversions.ToString(RsGen["dircte"]);
                        // Conversions.ToInteger converts the stored commune, city and region codes
                        // and throws if a value does not fit in an int.
                        if (!Information.IsDBNull(RsGen["comcte"]))
                            _comcte = Conversions.ToInteger(RsGen["comcte"]);
                        if (!Information.IsDBNull(RsGen["ciucte"]))
                            _ciucte = Conversions.ToInteger(RsGen["ciucte"]);
                        if (!Information.IsDBNull(RsGen["regcte"]))
                            _regcte = Conversions.ToInteger(RsGen["regcte"]);
                        if (!Information.IsDBNull(RsGen["foncte1"]))
                            _foncte1 = Conversions.ToString(RsGen["foncte1"]);
                        if (!Information.IsDBNull(RsGen["foncte2"]))
                            _foncte2 = Conversions.ToString(RsGen["foncte2"]);
                        if (!Information.IsDBNull(RsGen["faxcte1"]))
                            _faxcte1 = Conversions.ToString(RsGen["faxcte1"]);
                        if (!Information.IsDBNull(RsGen["emacte"]))
                            _emacte = Conversions.ToString(RsGen["emacte"]);
                        if (!Information.IsDBNull(RsGen["gircte"]))
                            _gircte = Conversions.ToString(RsGen["gircte"]);
                        if (!Information.IsDBNull(RsGen["coment"]))
                            _coment = Conversions.ToString(RsGen["coment"]);
                        if (!Information.IsDBNull(RsGen["codpag"]))
                            _codpag = Conversions.ToString(RsGen["codpag"]);
                        if (!Information.IsDBNull(RsGen["plapag"]))
                            _plapag = Conversions.ToString(RsGen["plapag"]);
                        // The indexer is asked for plapagProV. SqlDataReader tries an exact name
                        // match first and then a case-insensitive one, so a column spelled
                        // plapagProv is still found.
                        if (!Information.IsDBNull(RsGen["plapagProV"]))
                            _plapagProv = Conversions.ToString(RsGen["plapagProV"]);
                        if (!Information.IsDBNull(RsGen["cuentapago"]))
                            _cuentapago = Conversions.ToString(RsGen["cuentapago"]);
                        if (!Information.IsDBNull(RsGen["cuentaclientes"]))
                            _cuentaclientes = Conversions.ToString(RsGen["cuentaclientes"]);
                        if (!Information.IsDBNull(RsGen["status"]))
                            _status = Conversions.ToString(RsGen["status"]);
                        // Date columns come back as DateTime objects and are copied by
                        // Conversions.ToDate without a text round trip.
                        if (!Information.IsDBNull(RsGen["fecsta"]))
                            _fecsta = Conversions.ToDate(RsGen["fecsta"]);
                        if (!Information.IsDBNull(RsGen["motivo"]))
                            _motivo = Conversions.ToString(RsGen["motivo"]);
                        if (!Information.IsDBNull(RsGen["maxcred"]))
                            _maxcred = Conversions.ToString(RsGen["maxcred"]);
                        if (!Information.IsDBNull(RsGen["uticred"]))
                            _uticred = Conversions.ToString(RsGen["uticred"]);
                        if (!Information.IsDBNull(RsGen["discred"]))
                            _discred = Conversions.ToString(RsGen["discred"]);
                        if (!Information.IsDBNull(RsGen["ingcte"]))
                            _ingcte = Conversions.ToDate(RsGen["ingcte"]);
                        if (!Information.IsDBNull(RsGen["codlis"]))
                            _codlis = Conversions.ToString(RsGen["codlis"]);
                        if (!Information.IsDBNull(RsGen["codcen"]))
                            _codcen = Conversions.ToString(RsGen["codcen"]);
                        if (!Information.IsDBNull(RsGen["codven"]))
                            _codven = Conversions.ToString(RsGen["codven"]);
                        if (!Information.IsDBNull(RsGen["cobrador"]))
                            _cobrador = Conversions.ToString(RsGen["cobrador"]);
                        if (!Information.IsDBNull(RsGen["medpag"]))
                            _medpag = Conversions.ToString(RsGen["medpag"]);
                        else
                        {
                            // A NULL medpag does not keep the old value. It becomes the text "-1",
                            // which a later save writes as 0-1, and SQL evaluates that to -1, so
                            // the marker survives a save.
                            _medpag = Conversions.ToString(-1);
                        }

                        if (!Information.IsDBNull(RsGen["ciudad"]))
                            _ciudad = Conversions.ToString(RsGen["ciudad"]);
                        if (!Information.IsDBNull(RsGen["ctacontable"]))
                            _ctacontable = Conversions.ToString(RsGen["ctacontable"]);
                        if (!Information.IsDBNull(RsGen["fantasia"]))
                            _fantasia = Conversions.ToString(RsGen["fantasia"]);
                        else
                        {
                            // This assigns through the property setter, which stores into the same
                            // field, so the effect is _fantasia = "".
                            fantasia = "";
                        }

                        if (!Information.IsDBNull(RsGen["norequiereaprobacion"]))
                            _norequiereaprobacion = Conversions.ToInteger(RsGen["norequiereaprobacion"]);
                        else
                        {
                            // A NULL here gives 0 rather than keeping the old value, so a later
                            // Grabar writes 0 for this flag.
                            _norequiereaprobacion = 0;
                        }

                        // Convert.ToBoolean maps a bit or any nonzero number to true. A NULL
                        // column keeps Exento at its previous value.
                        if (!Information.IsDBNull(RsGen["exento"]))
                            Exento = Convert.ToBoolean(RsGen["exento"]);
                        if (!Information.IsDBNull(RsGen["postResponsable"]))
                            _responsablepostventa = Conversions.ToString(RsGen["postResponsable"]);
                        if (!Information.IsDBNull(RsGen["pais"]))
                            _pais = Conversions.ToInteger(RsGen["pais"]);
                        if (!Information.IsDBNull(RsGen["tipoPersona"]))
                            _tipoPersona = Conversions.ToInteger(RsGen["tipoPersona"]);
                        // The flag is set only after every column has been copied. A conversion
                        // exception above leaves _isondatabase as it was and propagates to the
                        // caller.
                        _isondatabase = true;
                        lector = true;
                    }
                    else
                    {
                        // With no matching row the object is marked new, so the next save inserts
                        // a row using whatever the fields hold.
                        _isondatabase = false;
                        lector = false;
                    }

                    // The reader and the connection are closed only on the path where a reader was
                    // returned.
                    RsGen.Close();
                    _bd.CerrarBD();
                }
            }

            // True only when a row was read. A skipped query also returns false, but unlike a miss
            // it leaves _isondatabase untouched.
            return lector;
        }



        /// <summary>
        /// Looks the account up by e-mail address and fills only the identity fields. If several
        /// accounts share the address, the first row the server returns wins.
        /// </summary>
        public bool LeerPorCorreo()
        {
            bool lector = false;
            string InstrSql = " SELECT * FROM conCtacte ";
            // Texto doubles any quote in the address. A null _emacte concatenates as nothing,
            // giving emacte = '', which matches rows stored with an empty address.
            InstrSql = InstrSql + " WHERE emacte = '" + Texto(_emacte) + "'";

            // Unlike Leer there is no guard, so the query runs even when no address was set.
            SqlDataReader RsGen = _bd.obtenerDatos(InstrSql);
            // A null reader marks the record as new, and the method returns false.
            if (Information.IsNothing(RsGen))
                _isondatabase = false;
            else
            {
                if (RsGen.Read())
                {
                    // rutcte is copied from the row, so a following Leer, save or delete targets
                    // the account found by address.
                    if (!Information.IsDBNull(RsGen["rutcte"]))
                        _rutcte = Conversions.ToString(RsGen["rutcte"]);
                    if (!Information.IsDBNull(RsGen["tipo"]))
                        _tipo = Conversions.ToString(RsGen["tipo"]);
                    if (!Information.IsDBNull(RsGen["nomcte"]))
                        _nomcte = Conversions.ToString(RsGen["nomcte"]);
                    if (!Information.IsDBNull(RsGen["codcte"]))
                        _codcte = Conversions.ToString(RsGen["codcte"]);
                    if (!Information.IsDBNull(RsGen["digcte"]))
                        _digcte = Conversions.ToString(RsGen["digcte"]);
                    // Only identity fields were loaded. Other fields still hold earlier values,
                    // and a following Grabar would write them over this row.
                    _isondatabase = true;
                    lector = true;
                }
                else
                {
                    _isondatabase = false;
                    lector = false;
                }

                // The reader is closed before CerrarBD, the same order Leer uses.
                RsGen.Close();

                _bd.CerrarBD();
            }

            return lector;
        }






        /// <summary>
        /// This is a lighter version of Leer that fills only type, name, code, check digit, trade
        /// name and the exempt flag. The guard differs from Leer: only an empty rutcte skips the
        /// query, so "0" still runs it.
        /// </summary>
        public bool LeerSimple()
        {
            bool lector = false;
            string InstrSql = " SELECT * FROM conCtacte ";
            // Numero returns "" unchanged for an empty key, so the statement is built as "rutcte =
            // 0" and then the guard below skips it.
            InstrSql = InstrSql + " WHERE rutcte = 0" + Numero(_rutcte);

            // Operators.CompareString with false is a binary comparison that treats null like "",
            // so a null rutcte is skipped as well.
            if (Operators.CompareString(_rutcte, "", false) != 0)
            {
                SqlDataReader RsGen = _bd.obtenerDatos(InstrSql);
                if (Information.IsNothing(RsGen))
                    _isondatabase = false;
                else
                {
                    if (RsGen.Read())
                    {
                        if (!Information.IsDBNull(RsGen["tipo"]))
                            _tipo = Conversions.ToString(RsGen["tipo"]);
                        if (!Information.IsDBNull(RsGen["nomcte"]))
                            _nomcte = Conversions.ToString(RsGen["nomcte"]);
                        if (!Information.IsDBNull(RsGen["codcte"]))
                            _codcte = Conversions.ToString(RsGen["codcte"]);
                        if (!Information.IsDBNull(RsGen["digcte"]))
                            _digcte = Conversions.ToString(RsGen["digcte"]);
                        if (!Information.IsDBNull(RsGen["fantasia"]))
                            _fantasia = Conversions.ToString(RsGen["fantasia"]);
                        else
                        {
                            fantasia = "";
                        }

                        if (!Information.IsDBNull(RsGen["exento"]))
                            Exento = Convert.ToBoolean(RsGen["exento"]);
                        // Only six fields were refreshed. The rest keep whatever they held, so a
                        // full save after LeerSimple writes those older values.
                        _isondatabase = true;
                        lector = true;
                    }
                    else
                    {
                        _isondatabase = false;
                        lector = false;
                    }

                    RsGen.Close();
                    _bd.CerrarBD();
                }
            }

            return lector;
        }

        /// <summary>
        /// Saves the account. An existing record (_isondatabase) gets an UPDATE. A new one gets
        /// three inserts: the account, a head office branch and a delivery address. The sync
        /// service is told only when the result is true.
        /// </summary>
        public bool Grabar_Cliente()
        {
            var resultado = false;
            string InstrSql;
            // The flag comes from the last read, save or delete on this object, including branch
            // and address calls.
            if (_isondatabase)
            {
                InstrSql = " UPDATE conCtacte ";
                // Text columns are wrapped in quotes around Texto, and numeric columns go through
                // Numero unquoted. Keep that pairing when adding a column.
                InstrSql = InstrSql + " SET    nomcte  = '" + Texto(_nomcte) + "'";
                // codcte and tipo are written here as bare numbers, so both must pass Numero.
                // Grabar writes codcte as quoted text instead.
                InstrSql = InstrSql + "       ,codcte  =  " + Numero(_codcte);
                InstrSql = InstrSql + "       ,tipo    =  " + Numero(_tipo);
                InstrSql = InstrSql + "       ,digcte  = '" + Texto(_digcte) + "'";
                InstrSql = InstrSql + "       ,dircte  = '" + Texto(_dircte) + "'";
                InstrSql = InstrSql + "       ,gircte  = '" + Texto(_gircte) + "'";
                // These are ints, so the "0" prefix only pads them: 15 is sent as 015, which SQL
                // reads as 15.
                InstrSql = InstrSql + "       ,comcte  =  0" + Conversions.ToString(_comcte);
                InstrSql = InstrSql + "       ,ciucte  =  0" + Conversions.ToString(_ciucte);
                InstrSql = InstrSql + "       ,regcte  =  0" + Conversions.ToString(_regcte);
                InstrSql = InstrSql + "       ,foncte1 = '" + Texto(_foncte1) + "'";
                InstrSql = InstrSql + "       ,foncte2 = '" + Texto(_foncte2) + "'";
                InstrSql = InstrSql + "       ,faxcte1 = '" + Texto(_faxcte1) + "'";
                InstrSql = InstrSql + "       ,emacte  = '" + Texto(_emacte) + "'";
                // Columns with the "0" prefix accept an empty property and store 0. Columns
                // without it, such as plapag and status, need a value, or the statement ends in "=
                // " with nothing after it.
                InstrSql = InstrSql + "       ,codpag  = 0" + Numero(_codpag);
                InstrSql = InstrSql + "       ,plapag  = " + Numero(_plapag);
                InstrSql = InstrSql + "       ,coment  = '" + Texto(_coment) + "'";
                InstrSql = InstrSql + "       ,status  = " + Numero(_status);
                // The dates go in as text formatted by the current culture, so the server has to
                // parse the same day/month order.
                InstrSql = InstrSql + "       ,fecsta  = '" + Conversions.ToString(_fecsta) + "'";
                InstrSql = InstrSql + "       ,motivo  = '" + Texto(_motivo) + "'";
                InstrSql = InstrSql + "       ,maxcred = 0" + Numero(_maxcred);
                InstrSql = InstrSql + "       ,uticred = 0" + Numero(_uticred);
                InstrSql = InstrSql + "       ,ingcte = '" + Conversions.ToString(_ingcte) + "'";
                InstrSql = InstrSql + "       ,codlis = 0" + Numero(_codlis);
                InstrSql = InstrSql + "       ,codven = 0" + Numero(_codven);
                InstrSql = InstrSql + "       ,codcen = 0" + Numero(_codcen);
                InstrSql = InstrSql + "       ,cobrador = 0" + Numero(_cobrador);
                // This reads the ctacontable property instead of _ctacontable, and both give the
                // same value. It is quoted on update but written as a number on insert below.
                InstrSql = InstrSql + "       ,ctacontable = '" + Texto(ctacontable) + "'";
                // After a Leer that found medpag NULL this holds "-1", and the prefix turns it
                // into 0-1, so -1 is stored again.
                InstrSql = InstrSql + "       ,medpag = 0" + Numero(_medpag);
                // logmod records the current user from MdlVariables.login_id, and fecmod takes the
                // server clock through GETDATE.
                InstrSql = InstrSql + "       ,logmod = '" + MdlVariables.login_id + "'";
                InstrSql = InstrSql + "       ,ciudad = '" + Texto(_ciudad) + "'";
                InstrSql = InstrSql + "       ,fecmod = GETDATE()";
                InstrSql = InstrSql + "       ,fantasia = '" + Texto(_fantasia) + "'";
                // The bool is written as 1 or 0.
                InstrSql = InstrSql + "       ,exento = " +
                           Conversions.ToString(Convert.ToByte(Exento));
                // The key has no "0" prefix, so _rutcte must not be empty when updating, or the
                // WHERE clause ends with nothing after the equals sign.
                InstrSql = InstrSql + " WHERE  rutcte  =  " + Numero(_rutcte);

                // On a failed UPDATE this returns false without notifying sync.
                if (!_bd.EjecutarSQL(InstrSql, false))
                    return default;
                _isondatabase = true;
                resultado = true;

            }
            else
            {
                // The column list and the VALUES list are matched by position. Add or remove a
                // column at the same place in both lists, or values shift into the wrong columns.
                InstrSql = " INSERT INTO conCtacte (rutcte ";
                InstrSql = InstrSql + ",codcte ";
                InstrSql = InstrSql + ",nomcte ";
                InstrSql = InstrSql + ",digcte ";
                InstrSql = InstrSql + ",dircte ";
                InstrSql = InstrSql + ",gircte ";
                InstrSql = InstrSql + ",comcte ";
                InstrSql = InstrSql + ",ciucte ";
                InstrSql = InstrSql + ",regcte ";
                InstrSql = InstrSql + ",foncte1 ";
                InstrSql = InstrSql + ",foncte2 ";
                InstrSql = InstrSql + ",faxcte1 ";
                InstrSql = InstrSql + ",emacte ";
                InstrSql = InstrSql + ",codpag ";
                InstrSql = InstrSql + ",plapag ";
                InstrSql = InstrSql + ",coment ";
                InstrSql = InstrSql + ",tipo ";
                InstrSql = InstrSql + ",status ";
                InstrSql = InstrSql + ",fecsta ";
                InstrSql = InstrSql + ",motivo ";
                InstrSql = InstrSql + ",maxcred ";
                InstrSql = InstrSql + ",uticred ";
                InstrSql = InstrSql + ",ingcte ";
                InstrSql = InstrSql + ",codlis ";
                InstrSql = InstrSql + ",codven ";
                InstrSql = InstrSql + ",codcen ";
                InstrSql = InstrSql + ",cobrador ";
                InstrSql = InstrSql + ",medpag ";
                InstrSql = InstrSql + ",ctacontable ";
                InstrSql = InstrSql + ",loging ";
                InstrSql = InstrSql + ",fecing ";
                InstrSql = InstrSql + ",logmod ";
                InstrSql = InstrSql + ",ciudad ";
                InstrSql = InstrSql + ",fecmod ";
                InstrSql = InstrSql + ",fantasia ";
                InstrSql = InstrSql + ",exento ";
                InstrSql = InstrSql + ")";
                InstrSql = InstrSql + " VALUES ( " + Numero(_rutcte);
                // Here codcte is quoted as text, unlike the UPDATE above, so the insert accepts
                // any text for it.
                InstrSql = InstrSql + "        , '" + Texto(_codcte) + "'";
                InstrSql = InstrSql + "        , '" + Texto(_nomcte) + "'";
                InstrSql = InstrSql + "        , '" + Texto(_digcte) + "'";
                InstrSql = InstrSql + "        , '" + Texto(_dircte) + "'";
                InstrSql = InstrSql + "        , '" + Texto(_gircte) + "'";
                InstrSql = InstrSql + "        , 0" + Conversions.ToString(_comcte);
                InstrSql = InstrSql + "        , 0" + Conversions.ToString(_ciucte);
                InstrSql = InstrSql + "        , 0" + Conversions.ToString(_regcte);
                InstrSql = InstrSql + "        , '" + Texto(_foncte1) + "'";
                InstrSql = InstrSql + "        , '" + Texto(_foncte2) + "'";
                InstrSql = InstrSql + "        , '" + Texto(_faxcte1) + "'";
                InstrSql = InstrSql + "        , '" + Texto(_emacte) + "'";
                InstrSql = InstrSql + "        , 0" + Numero(_codpag);
                InstrSql = InstrSql + "        , " + Numero(_plapag);
                InstrSql = InstrSql + "        , '" + Texto(_coment) + "'";
                // tipo has no prefix on insert either, so it must be numeric text and not empty.
                InstrSql = InstrSql + "        , " + Numero(_tipo);
                // A new account always starts with status 0, whatever the status property holds.
                InstrSql = InstrSql + "        , 0";
                InstrSql = InstrSql + "        , '" + Conversions.ToString(_fecsta) + "'";
                InstrSql = InstrSql + "        , '" + Texto(_motivo) + "'";
                InstrSql = InstrSql + "        , 0" + Numero(_maxcred);
                InstrSql = InstrSql + "        , 0" + Numero(_uticred);
                InstrSql = InstrSql + "        , '" + Conversions.ToString(_ingcte) + "'";
                InstrSql = InstrSql + "        , 0" + Numero(_codlis);
                InstrSql = InstrSql + "        , 0" + Numero(_codven);
                InstrSql = InstrSql + "        , 0" + Numero(_codcen);
                InstrSql = InstrSql + "        , 0" + Numero(_cobrador);
                InstrSql = InstrSql + "        , 0" + Numero(_medpag);
                // On this path ctacontable goes in as a number with the "0" prefix, so "1234" is
                // sent as 01234 and a non-numeric value throws in Numero. Grabar and this method's
                // UPDATE quote it.
                InstrSql = InstrSql + "        , 0" + Numero(_ctacontable);
                // The creation pair (loging, fecing) and the modification pair (logmod, fecmod)
                // both get the current user and the server time, so a new row shows the same
                // creator and modifier.
                InstrSql = InstrSql + "        , '" + MdlVariables.login_id + "'";
                InstrSql = InstrSql + "        , GETDATE()";
                InstrSql = InstrSql + "        ,'" + MdlVariables.login_id + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_ciudad) + "'";
                InstrSql = InstrSql + "        , GETDATE()";
                InstrSql = InstrSql + "        ,'" + Texto(_fantasia) + "'";
                InstrSql = InstrSql + "        ," +
                           Conversions.ToString(Convert.ToByte(Exento));
                InstrSql = InstrSql + ")";

                // If this insert fails, the method returns false without inserting the branch or
                // the address. The result of the branch insert is not checked.
                if (!_bd.EjecutarSQL(InstrSql, false))
                    return default;
                InstrSql = " INSERT INTO ConSucursales (";
                InstrSql = InstrSql + "rutcte ";
                InstrSql = InstrSql + ",codsuc ";
                InstrSql = InstrSql + ",nomsuc ";
                InstrSql = InstrSql + ",dirdes ";
                InstrSql = InstrSql + ",dirsuc ";
                InstrSql = InstrSql + ",comsuc ";
                InstrSql = InstrSql + ",ciusuc ";
                InstrSql = InstrSql + ",regsuc ";
                InstrSql = InstrSql + ",fonsuc ";
                InstrSql = InstrSql + ",faxsuc ";
                InstrSql = InstrSql + ",loging ";
                InstrSql = InstrSql + ",fecing ";
                InstrSql = InstrSql + ",logmod ";
                InstrSql = InstrSql + ",fecmod ";
                InstrSql = InstrSql + ",ciudad ";
                InstrSql = InstrSql + ")";
                InstrSql = InstrSql + " VALUES ( ";
                // The branch row reuses the account key, so it belongs to the account inserted
                // just above.
                InstrSql = InstrSql + "          " + Numero(_rutcte);
                // The first branch of every new account is code 1, named CASA MATRIZ. It reuses
                // the account address for both the dispatch and branch address.
                InstrSql = InstrSql + "        ,1";
                InstrSql = InstrSql + "        ,'CASA MATRIZ'";
                InstrSql = InstrSql + "        ,'" + Texto(_dircte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_dircte) + "'";
                // Unlike the account insert these codes have no "0" prefix. As ints they always
                // print as digits, so the values stay valid.
                InstrSql = InstrSql + "        , " + Conversions.ToString(_comcte);
                InstrSql = InstrSql + "        , " + Conversions.ToString(_ciucte);
                InstrSql = InstrSql + "        , " + Conversions.ToString(_regcte);
                InstrSql = InstrSql + "        ,'" + Texto(_foncte1) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_faxcte1) + "'";
                InstrSql = InstrSql + "        , '" + MdlVariables.login_id + "'";
                InstrSql = InstrSql + "        , GETDATE()";
                InstrSql = InstrSql + "        ,'" + MdlVariables.login_id + "'";
                InstrSql = InstrSql + "        , GETDATE()";
                InstrSql = InstrSql + "        ,'" + Texto(_ciudad) + "'";
                InstrSql = InstrSql + ")";

                // Whatever the branch insert returns, the method goes on to the address insert.
                _bd.EjecutarSQL(InstrSql, false);
                InstrSql = " INSERT INTO condirecciones (";
                InstrSql = InstrSql + "rutcte ";
                InstrSql = InstrSql + ",dirdes ";
                InstrSql = InstrSql + ",comdes ";
                InstrSql = InstrSql + ",ciudes ";
                InstrSql = InstrSql + ",regdes ";
                InstrSql = InstrSql + ")";
                InstrSql = InstrSql + " VALUES ( ";
                // Here rutcte is sent quoted, as text, while the branch insert above sends it as a
                // bare number.
                InstrSql = InstrSql + "         '" + Texto(_rutcte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_dircte) + "'";
                // The delivery address takes its commune, city and region from the name fields
                // nomcom, nomciu and nomreg, not from the numeric codes used above.
                InstrSql = InstrSql + "        ,'" + Texto(_nomcom) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_nomciu) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_nomreg) + "'";
                InstrSql = InstrSql + ")";

                // A failed address insert returns false after the account row, and possibly the
                // branch row, were already written, and sync is not notified.
                if (!_bd.EjecutarSQL(InstrSql, false))
                    return default;
                _isondatabase = true;
                resultado = true;

            }
            // Both the update and the insert paths report the operation as "upsert".
            if (resultado) NotificarSync("upsert");
            return resultado;
        }
        /// <summary>
        /// Saves the full account, including country, supplier payment term, accounts, approval
        /// flag, after-sales owner and person type. Unlike Grabar_Cliente it does not create a
        /// branch or an address. It returns false without notifying sync when the database call
        /// fails.
        /// </summary>
        public bool Grabar()
        {
            string InstrSql;

            // Unlike Grabar_Cliente, one statement string is built on either path and executed
            // once at the end.
            if (_isondatabase)
            {
                InstrSql = " UPDATE conCtacte ";
                InstrSql = InstrSql + " SET    nomcte  = '" + Texto(_nomcte) + "'";
                // codcte is quoted here on update as well as on insert, so Grabar accepts
                // non-numeric codes that Grabar_Cliente's UPDATE would reject.
                InstrSql = InstrSql + "       ,codcte  =  '" + Texto(_codcte) + "'";
                InstrSql = InstrSql + "       ,tipo    =  " + Numero(_tipo);
                InstrSql = InstrSql + "       ,digcte  = '" + Texto(_digcte) + "'";
                InstrSql = InstrSql + "       ,dircte  = '" + Texto(_dircte) + "'";
                InstrSql = InstrSql + "       ,gircte  = '" + Texto(_gircte) + "'";
                InstrSql = InstrSql + "       ,comcte  =  0" + Conversions.ToString(_comcte);
                InstrSql = InstrSql + "       ,ciucte  =  0" + Conversions.ToString(_ciucte);
                InstrSql = InstrSql + "       ,regcte  =  0" + Conversions.ToString(_regcte);
                // _pais is an int with no prefix, so it always prints as digits, 0 after Limpiar.
                InstrSql = InstrSql + "       ,pais= " + Conversions.ToString(_pais);
                InstrSql = InstrSql + "       ,foncte1 = '" + Texto(_foncte1) + "'";
                InstrSql = InstrSql + "       ,foncte2 = '" + Texto(_foncte2) + "'";
                InstrSql = InstrSql + "       ,faxcte1 = '" + Texto(_faxcte1) + "'";
                InstrSql = InstrSql + "       ,emacte  = '" + Texto(_emacte) + "'";
                InstrSql = InstrSql + "       ,codpag  = 0" + Numero(_codpag);
                // plapag has no prefix on update, so it must hold a number. The insert below
                // prefixes it, so an empty value stores 0 only when inserting.
                InstrSql = InstrSql + "       ,plapag  = " + Numero(_plapag);
                // plapagProv must be numeric here because it has no "0" prefix on update. The
                // insert path prefixes it.
                InstrSql = InstrSql + "       ,plapagpROV  = " + Numero(_plapagProv);
                InstrSql = InstrSql + "       ,coment  = '" + Texto(_coment) + "'";
                // status on update must be numeric and non-empty. The insert below prefixes it
                // with "0".
                InstrSql = InstrSql + "       ,status  = " + Numero(_status);
                InstrSql = InstrSql + "       ,fecsta  = '" + Conversions.ToString(_fecsta) + "'";
                InstrSql = InstrSql + "       ,motivo  = '" + Texto(_motivo) + "'";
                // On update, maxcred and uticred carry no "0" prefix, so an empty value leaves the
                // statement without a value. The insert path prefixes them.
                InstrSql = InstrSql + "       ,maxcred = " + Numero(_maxcred);
                InstrSql = InstrSql + "       ,uticred = " + Numero(_uticred);
                InstrSql = InstrSql + "       ,ingcte = '" + Conversions.ToString(_ingcte) + "'";
                InstrSql = InstrSql + "       ,codlis = 0" + Numero(_codlis);
                InstrSql = InstrSql + "       ,codven = 0" + Numero(_codven);
                InstrSql = InstrSql + "       ,codcen = 0" + Numero(_codcen);
                // cuentapago is stored as text, while cuentaclientes is numeric.
                InstrSql = InstrSql + "       ,cuentapago = '" + Texto(_cuentapago) + "'";
                InstrSql = InstrSql + "       ,cuentaclientes = 0" + Numero(_cuentaclientes);
                InstrSql = InstrSql + "       ,cobrador = 0" + Numero(_cobrador);
                InstrSql = InstrSql + "       ,ctacontable = '" + Texto(ctacontable) + "'";
                InstrSql = InstrSql + "       ,logmod = '" + MdlVariables.login_id + "'";
                InstrSql = InstrSql + "       ,fecmod = GETDATE()";
                InstrSql = InstrSql + "       ,ciudad = '" + Texto(_ciudad) + "'";
                InstrSql = InstrSql + "       ,fantasia = '" + Texto(_fantasia) + "'";
                InstrSql = InstrSql + "       ,exento = " +
                           Conversions.ToString(Convert.ToByte(Exento));
                // These three values are ints or come from Texto, so they never need Numero. A
                // null _responsablepostventa is stored as ''.
                InstrSql = InstrSql + "       ,norequiereaprobacion = " + Conversions.ToString(_norequiereaprobacion);
                InstrSql = InstrSql + "       ,postResponsable = '" + Texto(_responsablepostventa) + "'";
                InstrSql = InstrSql + "       ,tipoPersona = " + Conversions.ToString(_tipoPersona);
                // The update matches on the numeric key only, so every field in memory replaces
                // the stored row's values, including fields a partial read left stale.
                InstrSql = InstrSql + " WHERE  rutcte  =  " + Numero(_rutcte);
            }
            else
            {
                InstrSql = " INSERT INTO conCtacte (rutcte ";
                InstrSql = InstrSql + ",codcte ";
                InstrSql = InstrSql + ",nomcte ";
                InstrSql = InstrSql + ",digcte ";
                InstrSql = InstrSql + ",dircte ";
                InstrSql = InstrSql + ",gircte ";
                InstrSql = InstrSql + ",comcte ";
                InstrSql = InstrSql + ",ciucte ";
                InstrSql = InstrSql + ",regcte ";
                InstrSql = InstrSql + ",pais ";
                InstrSql = InstrSql + ",foncte1 ";
                InstrSql = InstrSql + ",foncte2 ";
                InstrSql = InstrSql + ",faxcte1 ";
                InstrSql = InstrSql + ",emacte ";
                InstrSql = InstrSql + ",codpag ";
                InstrSql = InstrSql + ",plapag ";
                InstrSql = InstrSql + ",plapagProv ";
                InstrSql = InstrSql + ",coment ";
                InstrSql = InstrSql + ",tipo ";
                InstrSql = InstrSql + ",status ";
                InstrSql = InstrSql + ",fecsta ";
                InstrSql = InstrSql + ",motivo ";
                InstrSql = InstrSql + ",maxcred ";
                InstrSql = InstrSql + ",uticred ";
                InstrSql = InstrSql + ",ingcte ";
                InstrSql = InstrSql + ",codlis ";
                InstrSql = InstrSql + ",codven ";
                InstrSql = InstrSql + ",codcen ";
                InstrSql = InstrSql + ",cuentapago ";
                InstrSql = InstrSql + ",cuentaclientes ";
                InstrSql = InstrSql + ",cobrador ";
                InstrSql = InstrSql + ",ctacontable ";
                InstrSql = InstrSql + ",loging ";
                InstrSql = InstrSql + ",ciudad ";
                InstrSql = InstrSql + ",fecing ";
                InstrSql = InstrSql + ",logmod ";
                InstrSql = InstrSql + ",fecmod ";
                InstrSql = InstrSql + ",fantasia ";
                InstrSql = InstrSql + ",exento ";
                InstrSql = InstrSql + ",norequiereaprobacion ";
                InstrSql = InstrSql + ",postResponsable ";
                InstrSql = InstrSql + ",tipoPersona ";
                InstrSql = InstrSql + ")";
                // The first value is the key, unprefixed, so inserting requires a numeric rutcte.
                InstrSql = InstrSql + " VALUES ( " + Numero(_rutcte);
                InstrSql = InstrSql + "        ,'" + Texto(_codcte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_nomcte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_digcte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_dircte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_gircte) + "'";
                InstrSql = InstrSql + "        , 0" + Conversions.ToString(_comcte);
                InstrSql = InstrSql + "        , 0" + Conversions.ToString(_ciucte);
                InstrSql = InstrSql + "        , 0" + Conversions.ToString(_regcte);
                InstrSql = InstrSql + "        ," + Conversions.ToString(_pais);
                InstrSql = InstrSql + "        ,'" + Texto(_foncte1) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_foncte2) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_faxcte1) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_emacte) + "'";
                InstrSql = InstrSql + "        , 0" + Numero(_codpag);
                // Here plapag and plapagProv both take the "0" prefix, so an empty payment term is
                // inserted as 0.
                InstrSql = InstrSql + "        , 0" + Numero(_plapag);
                InstrSql = InstrSql + "        , 0" + Numero(_plapagProv);
                InstrSql = InstrSql + "        ,'" + Texto(_coment) + "'";
                InstrSql = InstrSql + "        , " + Numero(_tipo);
                // The status property is used here, unlike Grabar_Cliente's insert, which always
                // writes 0.
                InstrSql = InstrSql + "        , 0" + Numero(_status);
                InstrSql = InstrSql + "        ,'" + Conversions.ToString(_fecsta) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_motivo) + "'";
                InstrSql = InstrSql + "        , 0" + Numero(_maxcred);
                InstrSql = InstrSql + "        , 0" + Numero(_uticred);
                InstrSql = InstrSql + "        ,'" + Conversions.ToString(_ingcte) + "'";
                InstrSql = InstrSql + "        ,0" + Numero(_codlis);
                InstrSql = InstrSql + "        ,0" + Numero(_codven);
                InstrSql = InstrSql + "        ,0" + Numero(_codcen);
                InstrSql = InstrSql + "        ,'" + Texto(_cuentapago) + "'";
                InstrSql = InstrSql + "        ,0" + Numero(_cuentaclientes);
                InstrSql = InstrSql + "        ,0" + Numero(_cobrador);
                // ctacontable is quoted on insert, matching Grabar's UPDATE.
                InstrSql = InstrSql + "        ,'" + Texto(_ctacontable) + "'";
                // This column list places ciudad between loging and fecing, and the values follow
                // that order: login, city, date, login, date.
                InstrSql = InstrSql + "        ,'" + MdlVariables.login_id + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_ciudad) + "'";
                InstrSql = InstrSql + "        , GETDATE()";
                InstrSql = InstrSql + "        ,'" + MdlVariables.login_id + "'";
                InstrSql = InstrSql + "        , GETDATE()";
                InstrSql = InstrSql + "        ,'" + Texto(_fantasia) + "'";
                InstrSql = InstrSql + "        ," +
                           Conversions.ToString(Convert.ToByte(Exento));
                // The "0" prefix pads this int, so 1 is sent as 01.
                InstrSql = InstrSql + "        ,0" + Conversions.ToString(_norequiereaprobacion);
                InstrSql = InstrSql + "        ,'" + Texto(_responsablepostventa) + "'";
                InstrSql = InstrSql + "        ," + Conversions.ToString(_tipoPersona);
                InstrSql = InstrSql + ")";
            }

            // One execution covers either path, and its success alone decides the return value.
            if (!_bd.EjecutarSQL(InstrSql, false))
                return false;
            // After a successful save the flag is set, so a following save becomes an UPDATE.
            _isondatabase = true;

            // Sync is notified only after a successful statement, and always with "upsert".
            NotificarSync("upsert");

            return true;

        }

        /// <summary>
        /// Sends the main account fields to the sync service as hand-built JSON. Text goes through
        /// EscaparJson and numeric strings through NumeroJson. Any exception is swallowed so that a
        /// failed notification never fails the save that triggered it.
        /// </summary>
        private void NotificarSync(string operacion)
        {
            try
            {
                // idContrato, idEmpresa and _comcte are concatenated without quotes, so they
                // appear in the JSON exactly as they print.
                var json = "{" +
                    "\"idContrato\":" + MdlVariables.idContrato + "," +
                    "\"idEmpresa\":" + MdlVariables.idEmpresa + "," +
                    "\"rutCte\":" + ClsSyncMaestros.NumeroJson(_rutcte) + "," +
                    "\"digCte\":\"" + ClsSyncMaestros.EscaparJson(_digcte) + "\"," +
                    "\"nomCte\":\"" + ClsSyncMaestros.EscaparJson(_nomcte) + "\"," +
                    "\"girCte\":\"" + ClsSyncMaestros.EscaparJson(_gircte) + "\"," +
                    "\"dirCte\":\"" + ClsSyncMaestros.EscaparJson(_dircte) + "\"," +
                    "\"comCte\":" + _comcte + "," +
                    "\"emaCte\":\"" + ClsSyncMaestros.EscaparJson(_emacte) + "\"," +
                    "\"fonCte1\":\"" + ClsSyncMaestros.EscaparJson(_foncte1) + "\"," +
                    "\"codLis\":" + ClsSyncMaestros.NumeroJson(_codlis) + "," +
                    "\"codPag\":" + ClsSyncMaestros.NumeroJson(_codpag) + "," +
                    "\"status\":" + ClsSyncMaestros.NumeroJson(_status) + "," +
                    "\"operation\":\"" + operacion + "\"" +
                    "}";
                // The JSON goes out under the entity name "cliente". Callers in this class pass
                // only "upsert" or "delete" as the operation.
                ClsSyncMaestros.Notificar("cliente", json);
            }
            catch { }
        }
        /// <summary>
        /// Inserts a minimal account with the identity, address, phone and e-mail fields. The
        /// statement is built only for a record not yet in the database. It always returns true and
        /// notifies sync.
        /// </summary>
        public bool Grabar_Basico()
        {
            string InstrSql = null;
            if (!_isondatabase)
            {
                // Columns left out of this insert, such as tipo, status and ctacontable, get
                // whatever default the table defines.
                InstrSql = " INSERT INTO conCtacte (rutcte ";
                InstrSql = InstrSql + ",codcte ";
                InstrSql = InstrSql + ",nomcte ";
                InstrSql = InstrSql + ",digcte ";
                InstrSql = InstrSql + ",dircte ";
                InstrSql = InstrSql + ",gircte ";
                InstrSql = InstrSql + ",comcte ";
                InstrSql = InstrSql + ",ciucte ";
                InstrSql = InstrSql + ",regcte ";
                InstrSql = InstrSql + ",foncte1 ";
                InstrSql = InstrSql + ",emacte ";
                InstrSql = InstrSql + ",loging ";
                InstrSql = InstrSql + ",fecing ";
                InstrSql = InstrSql + ",logmod ";
                InstrSql = InstrSql + ",fecmod ";
                InstrSql = InstrSql + ")";
                InstrSql = InstrSql + " VALUES ( " + Numero(_rutcte);
                InstrSql = InstrSql + "        ,'" + Texto(_codcte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_nomcte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_digcte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_dircte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_gircte) + "'";
                // As in the other inserts, these int codes get a "0" prefix, which only pads the
                // digits.
                InstrSql = InstrSql + "        , 0" + Conversions.ToString(_comcte);
                InstrSql = InstrSql + "        , 0" + Conversions.ToString(_ciucte);
                InstrSql = InstrSql + "        , 0" + Conversions.ToString(_regcte);
                InstrSql = InstrSql + "        ,'" + Texto(_foncte1) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_emacte) + "'";
                InstrSql = InstrSql + "        ,'" + MdlVariables.login_id + "'";
                InstrSql = InstrSql + "        , GETDATE()";
                InstrSql = InstrSql + "        ,'" + MdlVariables.login_id + "'";
                InstrSql = InstrSql + "        , GETDATE()";
                InstrSql = InstrSql + ")";
            }

            _bd.EjecutarSQL(InstrSql, false);
            // This closes the connection right after the statement through CerrarBD. Grabar and
            // Grabar_Cliente do not call it.
            _bd.CerrarBD();
            // The flag is set whatever the statement returned, so the next save on this object
            // becomes an UPDATE.
            _isondatabase = true;
            NotificarSync("upsert");
            return true;
        }




        /// <summary>
        /// This insert is used for file imports. It sets importador to 1 to mark the row's origin,
        /// and stores tipo and the ledger account. Sync is told only when the insert succeeds.
        /// </summary>
        public bool Grabar_Import()
        {
            bool ejecuta;
            string InstrSql = null;
            if (!_isondatabase)
            {
                InstrSql = " INSERT INTO conCtacte (rutcte ";
                InstrSql = InstrSql + ",codcte ";
                InstrSql = InstrSql + ",nomcte ";
                InstrSql = InstrSql + ",digcte ";
                InstrSql = InstrSql + ",dircte ";
                InstrSql = InstrSql + ",gircte ";
                InstrSql = InstrSql + ",comcte ";
                InstrSql = InstrSql + ",ciucte ";
                InstrSql = InstrSql + ",regcte ";
                InstrSql = InstrSql + ",foncte1 ";
                InstrSql = InstrSql + ",emacte ";
                // This column name has no trailing space, but the next item starts with a comma,
                // so the list still reads correctly.
                InstrSql = InstrSql + ",ctacontable";
                InstrSql = InstrSql + ",tipo ";
                InstrSql = InstrSql + ",importador ";
                InstrSql = InstrSql + ",loging ";
                InstrSql = InstrSql + ",fecing ";
                InstrSql = InstrSql + ",logmod ";
                InstrSql = InstrSql + ",fecmod ";
                InstrSql = InstrSql + ")";
                InstrSql = InstrSql + " VALUES ( " + Numero(_rutcte);
                InstrSql = InstrSql + "        ,'" + Texto(_codcte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_nomcte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_digcte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_dircte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_gircte) + "'";
                InstrSql = InstrSql + "        , 0" + Conversions.ToString(_comcte);
                InstrSql = InstrSql + "        , 0" + Conversions.ToString(_ciucte);
                InstrSql = InstrSql + "        , 0" + Conversions.ToString(_regcte);
                InstrSql = InstrSql + "        ,'" + Texto(_foncte1) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_emacte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_ctacontable) + "'";
                // tipo is required and must be numeric here, since it has no prefix.
                InstrSql = InstrSql + "        , " + Numero(_tipo);
                InstrSql = InstrSql + "        , 1";
                InstrSql = InstrSql + "        ,'" + MdlVariables.login_id + "'";
                InstrSql = InstrSql + "        , GETDATE()";
                InstrSql = InstrSql + "        ,'" + MdlVariables.login_id + "'";
                InstrSql = InstrSql + "        , GETDATE()";
                InstrSql = InstrSql + ")";
            }

            // Unlike Grabar_Basico, this method does not set _isondatabase after the insert, so a
            // second call on the same object tries to insert again.
            ejecuta = _bd.EjecutarSQL(InstrSql, false);
            _bd.CerrarBD();
            if (ejecuta) NotificarSync("upsert");
            return ejecuta;
        }
        /// <summary>
        /// Deletes the account together with its branches, delivery addresses and contacts, each
        /// with its own statement. Their results are not checked, so a failure part way can leave
        /// some tables cleared and others not.
        /// </summary>
        public bool Borrar()
        {
            bool resultado = false;
            if (_isondatabase)
            {
                // DELETE without FROM is valid T-SQL. The account row goes first, then its
                // branches, delivery addresses and contacts.
                string instrSql = " DELETE conCtacte ";
                // Every delete uses the unprefixed key, so each needs a numeric _rutcte.
                instrSql = instrSql + " WHERE  rutcte = " + Numero(_rutcte);
                _bd.EjecutarSQL(instrSql, false);
                instrSql = " DELETE conSucursales ";
                instrSql = instrSql + " WHERE  rutcte = " + Numero(_rutcte);
                _bd.EjecutarSQL(instrSql, false);
                instrSql = " DELETE conDirecciones ";
                instrSql = instrSql + " WHERE  rutcte = " + Numero(_rutcte);
                _bd.EjecutarSQL(instrSql, false);
                instrSql = " DELETE conContactos ";
                instrSql = instrSql + " WHERE  rutcte = " + Numero(_rutcte);
                _bd.EjecutarSQL(instrSql, false);
                // The sync notice goes out once, after all four statements have been sent.
                NotificarSync("delete");
                resultado = true;
            }

            // The flag is cleared on both paths, so a save after Borrar inserts a new row.
            _isondatabase = false;

            return resultado;
        }
        /// <summary>
        /// Reads one branch by rutcte and codsuc. Both must be numeric because they go unquoted
        /// into the query. An empty rutcte skips the query and returns false.
        /// </summary>
        public bool LeerSucursal()
        {
            bool lector = default;
            string InstrSql = " SELECT * FROM ConSucursales ";
            // Both keys go in unquoted without a prefix. With rutcte "12" and codsuc "3" the
            // filter reads "rutcte = 12 AND codsuc = 3".
            InstrSql = InstrSql + " WHERE rutcte = " + Numero(_rutcte);
            InstrSql = InstrSql + " AND codsuc = " + Numero(_codsuc);
            InstrSql = InstrSql + " ORDER BY codsuc";

            // An empty rutcte returns false and leaves _isondatabase as it was.
            if (Operators.CompareString(_rutcte, "", false) == 0)
            {
            }

            else
            {
                SqlDataReader RsGen = _bd.obtenerDatos(InstrSql);
                if (RsGen.Read())
                {
                    if (!Information.IsDBNull(RsGen["nomsuc"]))
                        _nomsuc = Conversions.ToString(RsGen["nomsuc"]);
                    // codsuc is read back from the row, so the field holds the value in the form
                    // the column returns it.
                    if (!Information.IsDBNull(RsGen["codsuc"]))
                        _codsuc = Conversions.ToString(RsGen["codsuc"]);
                    if (!Information.IsDBNull(RsGen["dirdes"]))
                        _dirdes = Conversions.ToString(RsGen["dirdes"]);
                    if (!Information.IsDBNull(RsGen["dirsuc"]))
                        _dirsuc = Conversions.ToString(RsGen["dirsuc"]);
                    if (!Information.IsDBNull(RsGen["comsuc"]))
                        _comsuc = Conversions.ToString(RsGen["comsuc"]);
                    if (!Information.IsDBNull(RsGen["ciusuc"]))
                        _ciusuc = Conversions.ToString(RsGen["ciusuc"]);
                    if (!Information.IsDBNull(RsGen["regsuc"]))
                        _regsuc = Conversions.ToString(RsGen["regsuc"]);
                    if (!Information.IsDBNull(RsGen["fonsuc"]))
                        _fonsuc = Conversions.ToString(RsGen["fonsuc"]);
                    if (!Information.IsDBNull(RsGen["faxsuc"]))
                        _faxsuc = Conversions.ToString(RsGen["faxsuc"]);
                    // This sets the same flag the account methods use, so a following Grabar would
                    // send an UPDATE to conCtacte rather than an insert.
                    _isondatabase = true;
                    lector = true;
                }
                else
                {
                    _isondatabase = false;
                    lector = false;
                }

                // The reader is closed, but unlike Leer this method does not call CerrarBD.
                RsGen.Close();
            }

            return lector;
        }



        /// <summary>
        /// Same as LeerSucursal, but it also loads the branch city.
        /// </summary>
        public bool LeerSucursal_Cliente()
        {
            bool lector = default;
            string InstrSql = " SELECT * FROM ConSucursales ";
            InstrSql = InstrSql + " WHERE rutcte = " + Numero(_rutcte);
            InstrSql = InstrSql + " AND codsuc = " + Numero(_codsuc);
            InstrSql = InstrSql + " ORDER BY codsuc";

            // VB string comparison treats null and "" as equal, so this guard also skips an empty
            // rutcte.
            if (Operators.CompareString(_rutcte, null, false) == 0)
            {
            }

            else
            {
                // The query runs for any non-empty rutcte. An empty codsuc passes Numero unchanged
                // and leaves the filter without a value.
                SqlDataReader RsGen = _bd.obtenerDatos(InstrSql);
                if (RsGen.Read())
                {
                    if (!Information.IsDBNull(RsGen["nomsuc"]))
                        _nomsuc = Conversions.ToString(RsGen["nomsuc"]);
                    if (!Information.IsDBNull(RsGen["codsuc"]))
                        _codsuc = Conversions.ToString(RsGen["codsuc"]);
                    if (!Information.IsDBNull(RsGen["dirdes"]))
                        _dirdes = Conversions.ToString(RsGen["dirdes"]);
                    if (!Information.IsDBNull(RsGen["dirsuc"]))
                        _dirsuc = Conversions.ToString(RsGen["dirsuc"]);
                    if (!Information.IsDBNull(RsGen["comsuc"]))
                        _comsuc = Conversions.ToString(RsGen["comsuc"]);
                    if (!Information.IsDBNull(RsGen["ciusuc"]))
                        _ciusuc = Conversions.ToString(RsGen["ciusuc"]);
                    if (!Information.IsDBNull(RsGen["regsuc"]))
                        _regsuc = Conversions.ToString(RsGen["regsuc"]);
                    if (!Information.IsDBNull(RsGen["fonsuc"]))
                        _fonsuc = Conversions.ToString(RsGen["fonsuc"]);
                    if (!Information.IsDBNull(RsGen["faxsuc"]))
                        _faxsuc = Conversions.ToString(RsGen["faxsuc"]);
                    // ciudad is shared with the account, so reading a branch replaces the
                    // account's city field.
                    if (!Information.IsDBNull(RsGen["ciudad"]))
                        _ciudad = Conversions.ToString(RsGen["ciudad"]);
                    _isondatabase = true;
                    lector = true;
                }
                else
                {
                    _isondatabase = false;
                    lector = false;
                }

                RsGen.Close();
            }

            return lector;
        }

        /// <summary>
        /// Updates or inserts one branch keyed by rutcte and codsuc. On insert, the commune, city
        /// and region codes take the "0" prefix so that empty values store 0. This version writes
        /// no audit columns.
        /// </summary>
        public bool GrabarSucursal()
        {
            bool resultado = default;
            string InstrSql;
            // The flag normally comes from LeerSucursal. If the last read was an account read, a
            // hit there leads to an UPDATE of branch rows.
            if (_isondatabase)
            {
                InstrSql = " UPDATE ConSucursales ";
                InstrSql = InstrSql + " SET    nomsuc  = '" + Texto(_nomsuc) + "'";
                InstrSql = InstrSql + "       ,dirdes  = '" + Texto(_dirdes) + "'";
                InstrSql = InstrSql + "       ,dirsuc  = '" + Texto(_dirsuc) + "'";
                // On update these codes have no prefix, so comsuc, ciusuc and regsuc must be
                // non-empty numbers.
                InstrSql = InstrSql + "       ,comsuc  =  " + Numero(_comsuc);
                InstrSql = InstrSql + "       ,ciusuc  =  " + Numero(_ciusuc);
                InstrSql = InstrSql + "       ,regsuc  =  " + Numero(_regsuc);
                InstrSql = InstrSql + "       ,fonsuc  = '" + Texto(_fonsuc) + "'";
                InstrSql = InstrSql + "       ,faxsuc  = '" + Texto(_faxsuc) + "'";
                InstrSql = InstrSql + " WHERE  rutcte  =  " + Numero(_rutcte);
                InstrSql = InstrSql + " AND codsuc =  " + Numero(_codsuc);
            }

            else
            {
                InstrSql = " INSERT INTO ConSucursales (";
                InstrSql = InstrSql + "rutcte ";
                InstrSql = InstrSql + ",codsuc ";
                InstrSql = InstrSql + ",nomsuc ";
                InstrSql = InstrSql + ",dirdes ";
                InstrSql = InstrSql + ",dirsuc ";
                InstrSql = InstrSql + ",comsuc ";
                InstrSql = InstrSql + ",ciusuc ";
                InstrSql = InstrSql + ",regsuc ";
                InstrSql = InstrSql + ",fonsuc ";
                InstrSql = InstrSql + ",faxsuc ";
                InstrSql = InstrSql + ")";
                InstrSql = InstrSql + " VALUES ( ";
                // On insert, rutcte and codsuc are quoted as text and are not passed through
                // Numero.
                InstrSql = InstrSql + "         '" + Texto(_rutcte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_codsuc) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_nomsuc) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_dirdes) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_dirsuc) + "'";
                InstrSql = InstrSql + "        , 0" + Numero(_comsuc);
                InstrSql = InstrSql + "        , 0" + Numero(_ciusuc);
                InstrSql = InstrSql + "        , 0" + Numero(_regsuc);
                InstrSql = InstrSql + "        ,'" + Texto(_fonsuc) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_faxsuc) + "'";
                InstrSql = InstrSql + ")";
            }

            // A failed statement returns false and leaves _isondatabase unchanged, so a retry
            // builds the same statement.
            if (!_bd.EjecutarSQL(InstrSql, false))
                return resultado;
            _isondatabase = true;
            resultado = true;
            return resultado;
        }



        /// <summary>
        /// Same as GrabarSucursal, but it also writes the city and the login and date audit
        /// columns. On insert, codsuc must be supplied and numeric.
        /// </summary>
        public bool GrabarSucursal_Cliente()
        {
            bool resultado = default;
            string InstrSql;
            if (_isondatabase)
            {
                InstrSql = " UPDATE ConSucursales ";
                InstrSql = InstrSql + " SET    nomsuc  = '" + Texto(_nomsuc) + "'";
                InstrSql = InstrSql + "       ,dirdes  = '" + Texto(_dirdes) + "'";
                InstrSql = InstrSql + "       ,dirsuc  = '" + Texto(_dirsuc) + "'";
                InstrSql = InstrSql + "       ,comsuc  =  " + Numero(_comsuc);
                InstrSql = InstrSql + "       ,ciusuc  =  " + Numero(_ciusuc);
                InstrSql = InstrSql + "       ,regsuc  =  " + Numero(_regsuc);
                InstrSql = InstrSql + "       ,fonsuc  = '" + Texto(_fonsuc) + "'";
                InstrSql = InstrSql + "       ,faxsuc  = '" + Texto(_faxsuc) + "'";
                // This version also updates the city and the modification audit columns. The
                // creation columns are left as stored.
                InstrSql = InstrSql + "       ,ciudad  = '" + Texto(_ciudad) + "'";
                InstrSql = InstrSql + "       ,logmod = '" + MdlVariables.login_id + "'";
                InstrSql = InstrSql + "       ,fecmod = GETDATE() ";
                InstrSql = InstrSql + " WHERE  rutcte  =  " + Numero(_rutcte);
                InstrSql = InstrSql + " AND codsuc =  " + Numero(_codsuc);
            }

            else
            {
                InstrSql = " INSERT INTO ConSucursales (";
                InstrSql = InstrSql + "rutcte ";
                InstrSql = InstrSql + ",codsuc ";
                InstrSql = InstrSql + ",nomsuc ";
                InstrSql = InstrSql + ",dirdes ";
                InstrSql = InstrSql + ",dirsuc ";
                InstrSql = InstrSql + ",comsuc ";
                InstrSql = InstrSql + ",ciusuc ";
                InstrSql = InstrSql + ",regsuc ";
                InstrSql = InstrSql + ",fonsuc ";
                InstrSql = InstrSql + ",faxsuc ";
                InstrSql = InstrSql + ",loging ";
                InstrSql = InstrSql + ",fecing ";
                InstrSql = InstrSql + ",logmod ";
                InstrSql = InstrSql + ",fecmod ";
                InstrSql = InstrSql + ",ciudad ";
                InstrSql = InstrSql + ")";
                InstrSql = InstrSql + " VALUES ( ";
                InstrSql = InstrSql + "          " + Numero(_rutcte);
                // codsuc is unquoted and unprefixed here, so an empty value leaves a gap in the
                // VALUES list.
                InstrSql = InstrSql + "        ," + Numero(_codsuc);
                InstrSql = InstrSql + "        ,'" + Texto(_nomsuc) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_dirdes) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_dirsuc) + "'";
                InstrSql = InstrSql + "        , 0" + Numero(_comsuc);
                InstrSql = InstrSql + "        , 0" + Numero(_ciusuc);
                InstrSql = InstrSql + "        , 0" + Numero(_regsuc);
                InstrSql = InstrSql + "        ,'" + Texto(_fonsuc) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_faxsuc) + "'";
                InstrSql = InstrSql + "        , '" + MdlVariables.login_id + "'";
                InstrSql = InstrSql + "        , GETDATE()";
                InstrSql = InstrSql + "        ,'" + MdlVariables.login_id + "'";
                InstrSql = InstrSql + "        , GETDATE()";
                InstrSql = InstrSql + "        ,'" + Texto(_ciudad) + "'";
                InstrSql = InstrSql + ")";
            }

            // On success the flag is set, so a second call on the same object updates the branch
            // it just inserted.
            if (!_bd.EjecutarSQL(InstrSql, false))
                return resultado;
            _isondatabase = true;
            resultado = true;
            return resultado;
        }

        /// <summary>
        /// Removes one branch and its contacts. The flag is cleared afterwards, so the object then
        /// stands for a new branch.
        /// </summary>
        public bool BorrarSucursal()
        {
            bool resultado = false;
            if (_isondatabase)
            {
                string InstrSql = " DELETE ConSucursales ";
                InstrSql = InstrSql + " WHERE  rutcte = " + Numero(_rutcte);
                InstrSql = InstrSql + " AND codsuc = " + Numero(_codsuc);
                _bd.EjecutarSQL(InstrSql, false);
                // Contacts are matched on both rutcte and codsuc, so only this branch's contacts
                // are removed.
                InstrSql = " DELETE ConContactos ";
                InstrSql = InstrSql + " WHERE  rutcte = " + Numero(_rutcte);
                InstrSql = InstrSql + " AND codsuc = " + Numero(_codsuc);
                _bd.EjecutarSQL(InstrSql, false);
                // The result is true whenever the deletes were attempted, and their own results
                // are discarded.
                resultado = true;
            }

            // Cleared on both paths, so the next branch save inserts.
            _isondatabase = false;

            return resultado;
        }
        /// <summary>
        /// Reads one delivery address. An empty coddes becomes "coddes = 0".
        /// </summary>
        public bool LeerDespacho()
        {
            bool lector = default;
            string InstrSql = " SELECT * FROM condirecciones ";
            InstrSql = InstrSql + " WHERE rutcte = " + Numero(_rutcte);
            // The "0" prefix pads the code, so coddes "3" gives "coddes = 03".
            InstrSql = InstrSql + " AND coddes = 0" + Numero(_coddes);
            // An empty rutcte returns false and leaves _isondatabase unchanged.
            if (Operators.CompareString(_rutcte, "", false) == 0)
            {
            }

            else
            {
                SqlDataReader RsGen = _bd.obtenerDatos(InstrSql);
                if (RsGen.Read())
                {
                    if (!Information.IsDBNull(RsGen["coddes"]))
                        _coddes = Conversions.ToString(RsGen["coddes"]);
                    if (!Information.IsDBNull(RsGen["dirdes"]))
                        _dirdes = Conversions.ToString(RsGen["dirdes"]);
                    if (!Information.IsDBNull(RsGen["comdes"]))
                        _comdes = Conversions.ToString(RsGen["comdes"]);
                    if (!Information.IsDBNull(RsGen["ciudes"]))
                        _ciudes = Conversions.ToString(RsGen["ciudes"]);
                    if (!Information.IsDBNull(RsGen["regdes"]))
                        _regdes = Conversions.ToString(RsGen["regdes"]);
                    // The shared flag now says stored, so a following account save would update
                    // conCtacte.
                    _isondatabase = true;
                    lector = true;
                }
                else
                {
                    _isondatabase = false;
                    lector = false;
                }

                RsGen.Close();
            }

            return lector;
        }

        /// <summary>
        /// Finds a delivery address by its exact text for the given account. Surrounding blanks are
        /// trimmed before the comparison. _isondatabase is reset first, so a miss leaves the object
        /// ready to insert.
        /// </summary>
        public bool LeerDespachoNombre(int cliente, string direccion)
        {
            bool resul = false;
            _isondatabase = false;
            string instrSql = " SELECT * FROM condirecciones ";
            // cliente is an int parameter, so it prints as digits and needs no Numero check.
            instrSql = instrSql + " WHERE rutcte = " + Conversions.ToString(cliente);
            // Trim runs on the argument, so a null direccion throws NullReferenceException before
            // any query.
            instrSql = instrSql + " AND dirdes = '" + Texto(direccion.Trim()) + "'";
            SqlDataReader nRs = _bd.obtenerDatos(instrSql);
            if (nRs.Read())
            {
                if (!Information.IsDBNull(nRs["coddes"]))
                    _coddes = Conversions.ToString(nRs["coddes"]);
                if (!Information.IsDBNull(nRs["dirdes"]))
                    _dirdes = Conversions.ToString(nRs["dirdes"]);
                if (!Information.IsDBNull(nRs["comdes"]))
                    _comdes = Conversions.ToString(nRs["comdes"]);
                if (!Information.IsDBNull(nRs["ciudes"]))
                    _ciudes = Conversions.ToString(nRs["ciudes"]);
                if (!Information.IsDBNull(nRs["regdes"]))
                    _regdes = Conversions.ToString(nRs["regdes"]);
                resul = true;
                _isondatabase = true;
            }

            // The reader is closed without CerrarBD, as in the other address and branch reads.
            nRs.Close();

            return resul;
        }

        /// <summary>
        /// The UPDATE needs coddes from an earlier read. The INSERT omits coddes, so the database
        /// must assign it.
        /// </summary>
        public bool GrabarDespacho()
        {
            string InstrSql;
            if (_isondatabase)
            {
                InstrSql = " UPDATE condirecciones ";
                InstrSql = InstrSql + " SET    dirdes  = '" + Texto(_dirdes) + "'";
                InstrSql = InstrSql + "       ,comdes  = '" + Texto(_comdes) + "'";
                InstrSql = InstrSql + "       ,ciudes  = '" + Texto(_ciudes) + "'";
                InstrSql = InstrSql + "       ,regdes  = '" + Texto(_regdes) + "'";
                InstrSql = InstrSql + " WHERE  rutcte  =  " + Numero(_rutcte);
                // coddes has no prefix on update, so it must hold the code LeerDespacho or
                // LeerDespachoNombre read.
                InstrSql = InstrSql + " AND coddes =  " + Numero(_coddes);
            }

            else
            {
                InstrSql = " INSERT INTO condirecciones (";
                InstrSql = InstrSql + "rutcte ";
                InstrSql = InstrSql + ",dirdes ";
                InstrSql = InstrSql + ",comdes ";
                InstrSql = InstrSql + ",ciudes ";
                InstrSql = InstrSql + ",regdes ";
                InstrSql = InstrSql + ")";
                InstrSql = InstrSql + " VALUES ( ";
                // On insert rutcte is quoted as text, and coddes is left out.
                InstrSql = InstrSql + "         '" + Texto(_rutcte) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_dirdes) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_comdes) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_ciudes) + "'";
                InstrSql = InstrSql + "        ,'" + Texto(_regdes) + "'";
                InstrSql = InstrSql + ")";
            }

            // The statement's result is ignored, and the method always returns true.
            _bd.EjecutarSQL(InstrSql, false);
            _isondatabase = true;

            return true;
        }
        /// <summary>
        /// Always inserts, even if the same address already exists. Bulk loads use this and get the
        /// database result back.
        /// </summary>
        public bool GrabarDespachoCarga()
        {
            string InstrSql = " INSERT INTO condirecciones (";
            InstrSql = InstrSql + "rutcte ";
            InstrSql = InstrSql + ",dirdes ";
            InstrSql = InstrSql + ",comdes ";
            InstrSql = InstrSql + ",ciudes ";
            InstrSql = InstrSql + ",regdes ";
            InstrSql = InstrSql + ")";
            InstrSql = InstrSql + " VALUES ( ";
            InstrSql = InstrSql + "         '" + Texto(_rutcte) + "'";
            InstrSql = InstrSql + "        ,'" + Texto(_dirdes) + "'";
            InstrSql = InstrSql + "        ,'" + Texto(_comdes) + "'";
            InstrSql = InstrSql + "        ,'" + Texto(_ciudes) + "'";
            InstrSql = InstrSql + "        ,'" + Texto(_regdes) + "'";
            InstrSql = InstrSql + ")";
            // It neither reads nor changes _isondatabase, so it can be called repeatedly between
            // other operations.
            return _bd.EjecutarSQL(InstrSql, false);
        }

        /// <summary>
        /// Deletes the delivery address chosen by rutcte and coddes when the object is marked as
        /// stored, then clears _isondatabase either way. It returns true whenever the delete was
        /// attempted, and the statement's own result is discarded.
        /// </summary>
        public bool BorrarDespacho()
        {
            bool resultado = false;
            if (_isondatabase)
            {
                string InstrSql = " DELETE condirecciones ";
                InstrSql = InstrSql + " WHERE  rutcte = " + Numero(_rutcte);
                InstrSql = InstrSql + " AND coddes = " + Numero(_coddes);
                _bd.EjecutarSQL(InstrSql, false);
                resultado = true;
            }

            _isondatabase = false;

            return resultado;
        }
        #region Import - Export

        /// <summary>
        /// Runs the import procedure on the server and collects its "output" rows into
        /// MdlVariables.mensajes_exp, replacing any previous messages. Returns true when at least
        /// one row came back, even if every output was NULL.
        /// </summary>
        public bool Importar_Clientes(string archivo, int tipo, string unidad)
        {
            bool resultado = false;
            string InstrSql;
            SqlDataReader lee;
            // The procedure is named with the three-part form Contabilidad..name, so it runs in
            // that database on the default schema, whatever database the connection uses.
            InstrSql = "exec Contabilidad..sp_Importacion_Clientes ";
            InstrSql = InstrSql + "'" + Texto(archivo) + "'";
            InstrSql = InstrSql + ", " + Conversions.ToString(tipo);
            InstrSql = InstrSql + ", '" + Texto(unidad) + "'";
            // The last argument is the server name taken from MdlVariables.mi_Servidor.
            InstrSql = InstrSql + ", '" + MdlVariables.mi_Servidor + "'";
            lee = _bd.obtenerDatos(InstrSql);
            ArrayList aMensajes = new ArrayList();
            while (lee.Read())
            {
                if (!Information.IsDBNull(lee["output"]))
                    aMensajes.Add(lee["output"]);
                resultado = true;
            }

            // The array has exactly Count slots (Count - 1 + 1). No rows gives an empty array, not
            // null.
            MdlVariables.mensajes_exp = new string[aMensajes.Count - 1 + 1];
            // CopyTo into a string[] needs every collected output to be a string. Any other type
            // throws InvalidCastException.
            aMensajes.CopyTo(MdlVariables.mensajes_exp);
            lee.Close();
            return resultado;
        }


        /// <summary>
        /// This export checks for a null reader. The sibling exports call Read directly.
        /// </summary>
        public bool Exportar_Clientes_CC(string hora, string unidad)
        {
            bool resultado = false;
            string InstrSql;
            SqlDataReader lee;
            InstrSql = "exec sp_VenExportacion_Clientes_CC ";
            InstrSql = InstrSql + "'" + Texto(hora) + "'";
            InstrSql = InstrSql + ", '" + Texto(unidad) + "'";
            InstrSql = InstrSql + ", '" + MdlVariables.mi_Servidor + "'";
            lee = _bd.obtenerDatos(InstrSql);
            // A null reader returns false and leaves MdlVariables.mensajes_exp as it was.
            if (Information.IsNothing(lee))
                resultado = false;

            else
            {
                ArrayList aMensajes = new ArrayList();
                while (lee.Read())
                {
                    if (!Information.IsDBNull(lee["output"]))
                        aMensajes.Add(lee["output"]);
                    resultado = true;
                }
                MdlVariables.mensajes_exp = new string[aMensajes.Count - 1 + 1];
                aMensajes.CopyTo(MdlVariables.mensajes_exp);
                lee.Close();
            }

            return resultado;
        }


        /// <summary>
        /// Runs sp_VenExportacion_Clientes_CON with the time text, the unit and the server name,
        /// then replaces MdlVariables.mensajes_exp with the non-NULL output values in row order. It
        /// returns true when the procedure produced at least one row.
        /// </summary>
        public bool Exportar_Clientes_CON(string hora, string unidad)
        {
            bool resultado = false;
            string InstrSql;
            SqlDataReader lee;
            InstrSql = "exec sp_VenExportacion_Clientes_CON ";
            InstrSql = InstrSql + "'" + Texto(hora) + "'";
            InstrSql = InstrSql + ", '" + Texto(unidad) + "'";
            InstrSql = InstrSql + ", '" + MdlVariables.mi_Servidor + "'";
            lee = _bd.obtenerDatos(InstrSql);
            ArrayList aMensajes = new ArrayList();
            while (lee.Read())
            {
                if (!Information.IsDBNull(lee["output"]))
                    aMensajes.Add(lee["output"]);
                resultado = true;
            }

            MdlVariables.mensajes_exp = new string[aMensajes.Count - 1 + 1];
            aMensajes.CopyTo(MdlVariables.mensajes_exp);
            lee.Close();
            return resultado;
        }


        /// <summary>
        /// Same steps as Exportar_Clientes_CON for sp_VenExportacion_Clientes_DES: hora and unidad
        /// are quoted through Texto, and the output column fills mensajes_exp with NULL rows
        /// skipped.
        /// </summary>
        public bool Exportar_Clientes_DES(string hora, string unidad)
        {
            bool resultado = false;
            string InstrSql;
            SqlDataReader lee;
            InstrSql = "exec sp_VenExportacion_Clientes_DES ";
            InstrSql = InstrSql + "'" + Texto(hora) + "'";
            InstrSql = InstrSql + ", '" + Texto(unidad) + "'";
            InstrSql = InstrSql + ", '" + MdlVariables.mi_Servidor + "'";
            lee = _bd.obtenerDatos(InstrSql);
            ArrayList aMensajes = new ArrayList();
            while (lee.Read())
            {
                if (!Information.IsDBNull(lee["output"]))
                    aMensajes.Add(lee["output"]);
                resultado = true;
            }

            MdlVariables.mensajes_exp = new string[aMensajes.Count - 1 + 1];
            aMensajes.CopyTo(MdlVariables.mensajes_exp);
            lee.Close();
            return resultado;
        }


        /// <summary>
        /// Same steps as the other exports for sp_venExportacion_Clientes_SUC. mensajes_exp is
        /// replaced even when no rows come back, and then it becomes an empty array.
        /// </summary>
        public bool Exportar_Clientes_SUC(string hora, string unidad)
        {
            bool resultado = false;
            string InstrSql;
            SqlDataReader lee;
            InstrSql = "exec sp_venExportacion_Clientes_SUC ";
            InstrSql = InstrSql + "'" + Texto(hora) + "'";
            InstrSql = InstrSql + ", '" + Texto(unidad) + "'";
            InstrSql = InstrSql + ", '" + MdlVariables.mi_Servidor + "'";
            lee = _bd.obtenerDatos(InstrSql);
            ArrayList aMensajes = new ArrayList();
            while (lee.Read())
            {
                if (!Information.IsDBNull(lee["output"]))
                    aMensajes.Add(lee["output"]);
                resultado = true;
            }

            MdlVariables.mensajes_exp = new string[aMensajes.Count - 1 + 1];
            aMensajes.CopyTo(MdlVariables.mensajes_exp);
            lee.Close();
            return resultado;
        }

        #endregion
        /// <summary>
        /// Returns the region name for idcomuna, or "" when there is no row or the column is NULL.
        /// </summary>
        public string Region_PorComuna()
        {

            string sREGION = "";
            // The "0" prefix pads the id, so idcomuna "7" runs "exec sp_SolRegion_Sel_Por_Comuna
            // 07", and an empty idcomuna runs it with 0.
            string sql = "exec sp_SolRegion_Sel_Por_Comuna 0" + Numero(_idcomuna);
            var recordset = _bd.obtenerDatos(sql);
            if (Information.IsDBNull(recordset))
                return sREGION;

            // Only the first row is used, and its Region value is copied when not NULL.
            if (recordset.Read())
                if (!Information.IsDBNull(recordset["Region"]))
                    sREGION = Conversions.ToString(recordset["Region"]);
            recordset.Close();

            return sREGION;
        }

        /// <summary>
        /// Returns true unless some row has estado "N" or a NULL estado. No rows at all also gives
        /// true.
        /// </summary>
        public bool Buscar_Archivo(string archivo, string unidad_busqueda)
        {
            // The result starts true and can only turn false. Once false it stays false through
            // the remaining rows.
            bool resultado = true;
            string InstrSql;
            SqlDataReader lee;
            InstrSql = "exec sp_solBusca_Archivo ";
            InstrSql = InstrSql + "'" + Texto(archivo) + "'";
            InstrSql = InstrSql + ", '" + Texto(unidad_busqueda) + "'";
            lee = _bd.obtenerDatos(InstrSql);
            // Every row is read, and the loop does not stop at the first "N".
            while (lee.Read())
                if (!Information.IsDBNull(lee["estado"]))
                {
                    // The comparison is exact and binary, so "n" or "N " does not count as "N".
                    if (Operators.CompareString(lee["estado"].ToString(), "N", false) == 0)
                        resultado = false;
                }

                else
                {
                    resultado = false;
                }

            lee.Close();
            return resultado;
        }
        /// <summary>
        /// Reads the procedure's text output. "denegado" (access denied) stops with false, and "1
        /// archivo" stops with true. If neither text appears, the result is false.
        /// </summary>
        public bool Mover_Archivo(string archivo)
        {
            bool resultado = false;
            string InstrSql;
            SqlDataReader lee;
            InstrSql = "exec sp_solMover_Archivo ";
            InstrSql = InstrSql + "'" + Texto(archivo) + "'";
            // The folder argument comes from MdlVariables.uni_import and is quoted as given.
            InstrSql = InstrSql + ", '" + MdlVariables.uni_import + "'";
            lee = _bd.obtenerDatos(InstrSql);
            while (lee.Read())
                if (!Information.IsDBNull(lee["output"]))
                {
                    // The first row containing either text decides. "denegado" is tested first, so
                    // a row containing both texts gives false.
                    if (lee["output"].ToString().Contains("denegado"))
                    {
                        resultado = false;
                        break;
                    }

                    // Rows that contain neither text are skipped, and the scan goes on to the next
                    // row.
                    if (!lee["output"].ToString().Contains("1 archivo"))
                        continue;
                    resultado = true;
                    break;
                }

            lee.Close();
            return resultado;
        }
        /// <summary>
        /// The first row containing "1" gives true, and one containing "0" gives false. "1" is
        /// tested first, so a value like "10" counts as true.
        /// </summary>
        public bool Activar_CMDSHELL()
        {
            bool resultado = false;
            string InstrSql;
            SqlDataReader lee;
            // The procedure takes no arguments, and its result column is named "resultado".
            InstrSql = "exec sp_solActiva_Cmd_Shell ";
            lee = _bd.obtenerDatos(InstrSql);
            // NULL rows are skipped, and the scan continues until a row contains "1" or "0".
            while (lee.Read())
                if (!Information.IsDBNull(lee["resultado"]))
                {
                    if (lee["resultado"].ToString().Contains("1"))
                    {
                        resultado = true;
                        break;
                    }

                    if (!lee["resultado"].ToString().Contains("0"))
                        continue;
                    resultado = false;
                    break;
                }

            lee.Close();
            return resultado;
        }


        /// <summary>
        /// directorio selects which marker ends the scan with false: 1 is existe_input, 2 is
        /// existe_backup, 3 is existe_output.
        /// </summary>
        public bool Crear_Directorio(int directorio)
        {
            bool resultado = false;
            string InstrSql;
            SqlDataReader RsGen;
            InstrSql = "exec sp_solCrear_Directorios ";
            // The procedure gets both folder roots from MdlVariables and the directorio number,
            // which also selects the marker checked below.
            InstrSql = InstrSql + "'" + MdlVariables.uni_import + "'";
            InstrSql = InstrSql + ", '" + MdlVariables.uni_export + "'";
            InstrSql = InstrSql + ", " + Conversions.ToString(directorio);
            RsGen = _bd.obtenerDatos(InstrSql);
            while (RsGen.Read())
                if (!Information.IsDBNull(RsGen["output"]))
                {
                    // For directorio 1 or 2, a row without that marker falls through to the
                    // directorio != 3 test and the scan continues.
                    if (directorio == 1)
                        if (RsGen["output"].ToString().Contains("existe_input"))
                        {
                            resultado = false;
                            break;
                        }

                    if (directorio == 2)
                        if (RsGen["output"].ToString().Contains("existe_backup"))
                        {
                            resultado = false;
                            break;
                        }

                    if (directorio != 3)
                        continue;
                    if (!RsGen["output"].ToString().Contains("existe_output"))
                        continue;
                    resultado = false;
                    break;
                }

            RsGen.Close();
            return resultado;
        }

        /// <summary>
        /// Fills idcomuna and nomcom for the commune code in comcte. The name is upper-cased by the
        /// query. The return value stays false.
        /// </summary>
        public bool leer_comuna()
        {
            bool lector = default;
            // The "0" prefix pads the int code, so _comcte 12 gives IdComuna=012. The name column
            // is upper-cased in SQL and aliased COMUNA.
            string InstrSql = "SELECT UPPER(Descripcion) AS COMUNA ,IDCOMUNA FROM pricomuna WHERE IdComuna=0" + Conversions.ToString(_comcte);
            SqlDataReader RsGen = _bd.obtenerDatos(InstrSql);
            if (Information.IsDBNull(RsGen))
            {
            }

            else
            {
                if (RsGen.Read())
                {
                    // These assign through the properties, which set _idcomuna and _nomcom. A
                    // missing row leaves both unchanged.
                    if (!Information.IsDBNull(RsGen["IdComuna"]))
                        idcomuna = Conversions.ToString(RsGen["IdComuna"]);
                    if (!Information.IsDBNull(RsGen["comuna"]))
                        nomcom = Conversions.ToString(RsGen["comuna"]);
                }

                RsGen.Close();
            }

            return lector;
        }


        /// <summary>
        /// Looks the commune up by the name in nomcom and overwrites nomcom with the upper-cased
        /// description.
        /// </summary>
        public bool leer_comuna_nombres()
        {
            bool lector = default;
            // The filter uses the comuna column, with an exact match rather than LIKE, while the
            // value returned comes from Descripcion.
            string InstrSql = "SELECT UPPER(Descripcion) AS COMUNA ,IDCOMUNA FROM pricomuna WHERE comuna='" + Texto(_nomcom) + "'";
            SqlDataReader RsGen = _bd.obtenerDatos(InstrSql);
            if (Information.IsDBNull(RsGen))
            {
            }

            else
            {
                if (RsGen.Read())
                {
                    if (!Information.IsDBNull(RsGen["IdComuna"]))
                        idcomuna = Conversions.ToString(RsGen["IdComuna"]);
                    // A hit replaces the name used for the search with the upper-cased
                    // description, so calling this twice can search by a different text.
                    if (!Information.IsDBNull(RsGen["comuna"]))
                        nomcom = Conversions.ToString(RsGen["comuna"]);
                }

                RsGen.Close();
            }

            return lector;
        }

        /// <summary>
        /// Lists the modules where the account is in use, one "* name" line each. "" means it is in
        /// none of them. No rows also gives "".
        /// </summary>
        public string Cliente_Uso()
        {
            // This initial value is replaced by "" before anything reads it.
            string lector = Conversions.ToString(false);
            string InstrSql = "exec sp_conCuentaCorriente_Uso " + Numero(_rutcte);
            SqlDataReader RsGen = _bd.obtenerDatos(InstrSql);
            lector = "";
            // HasRows and then Read mean only the first row counts.
            if (RsGen.HasRows)
                if (RsGen.Read())
                {
                    // Conversions.ToInteger throws on a NULL TOT column, so the procedure has to
                    // return numbers in all three columns.
                    if (Conversions.ToInteger(RsGen["TOTVEN"]) > 0)
                        lector = lector + "* Sistema de Ventas\r\n";
                    if (Conversions.ToInteger(RsGen["TOTCOT"]) > 0)
                        lector = lector + "* Cotizaciones\r\n";
                    if (Conversions.ToInteger(RsGen["TOTINV"]) > 0)
                        lector = lector + "* Sistema de Inventario\r\n";
                }

            // The reader is closed without CerrarBD.
            RsGen.Close();
            return lector;
        }



        /// <summary>
        /// Returns how many vouchers reference the account, or -1 when no row comes back or an
        /// exception occurs. The exception is shown to the user. A NULL count returns 0.
        /// </summary>
        public int RevisaMovimientos()
        {
            int resultado = default;

            try
            {
                string strSql = " SELECT COUNT(numero) existen FROM conComprobantes WHERE ctacte = " +
                                Numero(_rutcte);
                SqlDataReader lector = _bd.obtenerDatos(strSql);
                // The count is taken from the first row. On a hit the reader and connection are
                // closed before returning.
                if (lector.Read())
                {
                    // When existen is NULL the method skips to the end and returns resultado,
                    // which is still 0.
                    if (!Information.IsDBNull(lector["existen"]))
                    {
                        int cantidad = Conversions.ToInteger(lector["existen"]);
                        lector.Close();
                        _bd.CerrarBD();
                        return cantidad;
                    }
                }
                else
                {
                    lector.Close();
                    _bd.CerrarBD();
                    return -1;
                }
            }
            catch (Exception ex)
            {
                // The message is shown through MdlVariables.Alerta_Msgbox, and -1 is returned so
                // callers can tell it apart from a real count.
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
                resultado = -1;
            }

            return resultado;
        }


        /// <summary>
        /// Same idea as Cliente_Uso, for one branch. An empty codsuc becomes 0.
        /// </summary>
        public string Sucursal_Uso()
        {
            string lector = Conversions.ToString(false);
            string InstrSql = "exec sp_conSucursal_uso " + Numero(_rutcte);
            InstrSql = InstrSql + " ,0" + Numero(_codsuc);
            SqlDataReader RsGen = _bd.obtenerDatos(InstrSql);
            lector = "";
            // A null reader gives "", the same as no usage.
            if (Information.IsNothing(RsGen))
            {
            }

            else
            {
                if (RsGen.HasRows)
                    if (RsGen.Read())
                    {
                        if (Conversions.ToInteger(RsGen["TOTVEN"]) > 0)
                            lector = lector + "* Sistema de Ventas\r\n";
                        if (Conversions.ToInteger(RsGen["TOTCOT"]) > 0)
                            lector = lector + "* Cotizaciones\r\n";
                        if (Conversions.ToInteger(RsGen["TOTINV"]) > 0)
                            lector = lector + "* Sistema de Inventario\r\n";
                    }

                RsGen.Close();
            }

            return lector;
        }

        /// <summary>
        /// Same idea as Cliente_Uso, for one contact of the current branch.
        /// </summary>
        public string Contacto_Uso(int codcon)
        {
            string lector = Conversions.ToString(false);
            string InstrSql = "exec sp_ConContacto_uso " + Numero(_rutcte);
            InstrSql = InstrSql + " ,0" + Numero(_codsuc);
            // codcon is an int, so the "0" prefix gives 04 for contact 4. The branch comes from
            // _codsuc, prefixed the same way.
            InstrSql = InstrSql + " ,0" + Conversions.ToString(codcon);
            SqlDataReader RsGen = _bd.obtenerDatos(InstrSql);
            lector = "";
            if (Information.IsNothing(RsGen))
            {
            }

            else
            {
                if (RsGen.HasRows)
                    if (RsGen.Read())
                    {
                        if (Conversions.ToInteger(RsGen["TOTVEN"]) > 0)
                            lector = lector + "* Sistema de Ventas\r\n";
                        if (Conversions.ToInteger(RsGen["TOTCOT"]) > 0)
                            lector = lector + "* Cotizaciones\r\n";
                        if (Conversions.ToInteger(RsGen["TOTINV"]) > 0)
                            lector = lector + "* Sistema de Inventario\r\n";
                    }

                RsGen.Close();
            }

            return lector;
        }

        /// <summary>
        /// Substring match on the country name. The first matching row wins, so a short name can
        /// pick a different country. An empty name matches any row.
        /// </summary>
        public bool id_pais()
        {
            bool retorno;
            string strSql = " SELECT id FROM priPaises ";
            // Texto stops a quote from ending the pattern early, but % and _ inside the name still
            // act as LIKE wildcards.
            strSql = strSql + " WHERE descripcion LIKE '%" + Texto(_nompais) + "%'";
            SqlDataReader RsGen = _bd.obtenerDatos(strSql);
            if (RsGen.Read())
            {
                // A NULL id leaves _pais unchanged but still returns true.
                if (!Information.IsDBNull(RsGen["id"]))
                    _pais = Conversions.ToInteger(RsGen["id"]);
                retorno = true;
            }
            else
            {
                retorno = false;
            }

            RsGen.Close();
            _bd.CerrarBD();
            return retorno;
        }

        /// <summary>
        /// Finds the region id by substring of nomregcte and stores it in regcte. The first match
        /// wins.
        /// </summary>
        public bool id_regcte()
        {
            bool retorno;
            string strSql = " SELECT idRegion FROM priRegion ";
            // Same substring rule as id_pais: "Sur" can match any region whose description
            // contains it.
            strSql = strSql + " WHERE descripcion LIKE '%" + Texto(_nomregcte) + "%'";
            SqlDataReader RsGen = _bd.obtenerDatos(strSql);
            if (RsGen.Read())
            {
                // A NULL idRegion leaves _regcte as it was and still returns true.
                if (!Information.IsDBNull(RsGen["idRegion"]))
                    _regcte = Conversions.ToInteger(RsGen["idRegion"]);
                retorno = true;
            }
            else
            {
                retorno = false;
            }

            RsGen.Close();
            _bd.CerrarBD();
            return retorno;
        }


        /// <summary>
        /// Call id_regcte first: the commune is searched within the region held in regcte. The
        /// space before AND comes from the line above.
        /// </summary>
        public bool id_comcte()
        {
            bool retorno;
            string strSql = " SELECT idComuna FROM priComuna ";
            strSql = strSql + " WHERE descripcion LIKE '%" + Texto(_nomcomcte) + "%'";
            // With regcte 5 the clause reads "AND idRegion LIKE 5". With no wildcard, LIKE
            // compares the text forms for equality.
            strSql = strSql + "AND idRegion LIKE " + Conversions.ToString(_regcte);
            SqlDataReader RsGen = _bd.obtenerDatos(strSql);
            if (RsGen.Read())
            {
                if (!Information.IsDBNull(RsGen["idComuna"]))
                    _comcte = Conversions.ToInteger(RsGen["idComuna"]);
                retorno = true;
            }
            else
            {
                retorno = false;
            }

            RsGen.Close();
            _bd.CerrarBD();
            return retorno;
        }

        /// <summary>
        /// Reads the current period from conParametros. It is 0 when there is no row or the value
        /// is NULL.
        /// </summary>
        public int get_periodo()
        {
            int resultado = default;
            // The first row is taken. There is no ORDER BY, so with several rows any one of them
            // may come back.
            string instrSql = " SELECT periodo FROM conParametros ";
            SqlDataReader nRs = _bd.obtenerDatos(instrSql);
            if (nRs.Read())
            {
                if (!Information.IsDBNull(nRs["periodo"]))
                    resultado = Conversions.ToInteger(nRs["periodo"]);
            }

            nRs.Close();
            _bd.CerrarBD();

            return resultado;
        }
        /// <summary>
        /// Checks that ctacontable exists in the chart of accounts for the current period. It must
        /// be numeric, and no row returns false.
        /// </summary>
        public bool validar_CtaContableProv()
        {
            bool resultado = default;
            // get_periodo runs and closes its own query on the same _bd before this one starts.
            var periodo = get_periodo();

            string strSql = " SELECT periodo, cuenta ";
            strSql = strSql + " FROM conPlanCuentas ";
            strSql = strSql + " WHERE periodo = " + Conversions.ToString(periodo);
            strSql = strSql + " AND cuenta = " + Numero(ctacontable);
            SqlDataReader RsGen = _bd.obtenerDatos(strSql);
            if (RsGen.Read())
            {
                // True only when a row exists and its cuenta is not NULL. With no row the result
                // stays false.
                if (!Information.IsDBNull(RsGen["cuenta"]))
                    resultado = true;
                else
                    resultado = false;
            }

            RsGen.Close();
            _bd.CerrarBD();

            return resultado;
        }
        /// <summary>
        /// True when the stored ledger account differs from the one in memory. No row or a NULL
        /// stored value gives false.
        /// </summary>
        public bool revisa_CtaContable()
        {
            bool retorno = false;

            string strSql = " exec sp_conCtaCte_revisa_ctacontable " + Numero(_rutcte);
            SqlDataReader RsGen = _bd.obtenerDatos(strSql);
            if (RsGen.Read())
            {
                if (!Information.IsDBNull(RsGen["ctacontable"]))
                    if (Operators.ConditionalCompareObjectNotEqual(RsGen["ctacontable"], _ctacontable, false))
                        retorno = true;
            }

            RsGen.Close();
            _bd.CerrarBD();
            return retorno;
        }

        /// <summary>
        /// Writes only the ledger account through the procedure and reports the database result. No
        /// sync notice is sent.
        /// </summary>
        public bool graba_CtaContable()
        {
            bool retorno = false;

            // The key is unquoted and must be numeric, while the ledger account is passed quoted
            // through Texto.
            string strSql = " exec sp_conCtaCte_update_ctacontable " + Numero(_rutcte);
            strSql = strSql + ", '" + Texto(_ctacontable) + "'";


            // The method does not call CerrarBD and leaves _isondatabase and sync untouched.
            if (_bd.EjecutarSQL(strSql, false))
                retorno = true;

            return retorno;
        }


        #endregion


        #region batch

         /// <summary>
         /// Uses its own connection from MdlVariables.StrCon instead of _bd. Non-numeric or NULL
         /// rutcte values are skipped. On error it writes to the console and returns whatever was
         /// collected so far, possibly an empty list.
         /// </summary>
         internal List<long> ObtenerTodosLosRuts()
        {
                var ruts = new List<long>();

                try
                {
                    // A blank connection string is reported as an error, and the method returns an
                    // empty list.
                    if (string.IsNullOrWhiteSpace(MdlVariables.StrCon))
                        throw new InvalidOperationException("La cadena de conexión no está configurada.");

                    // The using blocks close the reader, command and connection even when an
                    // exception leaves the loop early.
                    using (SqlConnection conexion = new SqlConnection(MdlVariables.StrCon))
                {
                    // DISTINCT removes repeated keys, and the list keeps the order the server
                    // returns.
                    string consultaSql = "SELECT DISTINCT rutcte FROM conCtacte ORDER BY rutcte";

                    using (SqlCommand comando = new SqlCommand(consultaSql, conexion))
                    {
                        conexion.Open();
                        using (SqlDataReader lector = comando.ExecuteReader())
                        {
                            while (lector.Read())
                            {
                                // Versioned.IsNumeric accepts values Convert.ToInt64 can reject. A
                                // text value such as "12.5" passes the test, then throws, and the
                                // generic catch returns the keys gathered so far.
                                if (!Information.IsDBNull(lector["rutcte"]) &&
                                    Versioned.IsNumeric(lector["rutcte"]))
                                {
                                    ruts.Add(Convert.ToInt64(lector["rutcte"]));
                                }
                            }
                        }
                    }
                }
            }
            catch (SqlException ex)
            {
                // Manejar error de conexión o consulta
                Console.WriteLine("Error de SQL: " + ex.Message);
            }
            catch (Exception ex)
            {
                // Manejar otros errores
                Console.WriteLine("Error: " + ex.Message);
            }

            return ruts;
        }


        #endregion
    }
}
