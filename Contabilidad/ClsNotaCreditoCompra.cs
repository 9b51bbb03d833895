/*
 * Holds data in two nested types: a header type and a per-line type. Each type is only private
 * fields exposed through get/set properties, with no validation, conversion or computed values.
 * Any totals, defaults or consistency between fields must come from the code that fills these
 * objects. Instances share no state, and properties can be set in any order.
 */
namespace Contabilidad
{
    /// <summary>
    /// The outer class declares no fields or methods of its own and only scopes the two nested
    /// types, which callers reach as ClsNotaCreditoCompra.EncabezadoNC and
    /// ClsNotaCreditoCompra.Detalle.
    /// </summary>
    public class ClsNotaCreditoCompra
    {

        /// <summary>
        /// Single-record type that holds one document's header values; nothing in it links it to
        /// any Detalle instances, so callers keep header and lines together themselves.
        /// </summary>
        public class EncabezadoNC
        {
            /// <summary>
            /// Non-nullable ints such as these default to 0 on a new instance, so an unset
            /// identifier cannot be told apart from an explicit zero.
            /// </summary>
            private int _idContrato;
            private int _idEmpresa;
            private int _NumDoc;
            private int _GrupDoc;
            private int _Coddoc;
            private int _Codsii;
            /// <summary>
            /// Fecdoc, Fecven and FecDocRef are plain strings, so no format is parsed or enforced
            /// here and an unset value stays null rather than a default date.
            /// </summary>
            private string _Fecdoc;
            private string _Rutcte;
            private string _Fecven;
            private string _Codmon;
            private string _Codcen;
            /// <summary>
            /// The decimal? fields start as null, unlike the plain decimals in Detalle, so a reader
            /// can tell "not provided" from 0; callers doing arithmetic on them must handle null,
            /// since adding null to a decimal? yields null.
            /// </summary>
            private decimal? _Monpar;
            private string _Codbod;
            private string _Glosa;
            private decimal? _Subtotal;
            private decimal? _Descuentos;
            private decimal? _Neto;
            private decimal? _Iva;
            private string _Codpag;
            private string _Plapag;
            private string _Coment;
            private string _Codlis;
            private string _Codloc;
            private string _Codcon;
            private string _Codsuc;
            private decimal? _Exento;
            private string _Codven;
            private string _Pattra;
            private string _Ruttra;
            private string _Digtra;
            private string _Ciudes;
            private string _Comdes;
            private string _Motivo;
            private string _Codana;
            private string _Tipret;
            /// <summary>
            /// Ivaret and Desdeguia are int? while most other whole-number fields here are plain
            /// int, so these two alone can be left null.
            /// </summary>
            private int? _Ivaret;
            private decimal? _Pordescuento;
            private decimal? _Poriva;
            private int? _Desdeguia;
            private int _CodItem;
            /// <summary>
            /// DescuentosAdi and Total are int, while Subtotal, Neto, Iva and Exento are decimal?.
            /// A decimal must be explicitly converted before it can be stored in these two, and a
            /// cast to int drops any fraction toward zero: for example, 1234.9m cast to int gives
            /// 1234.
            /// </summary>
            private int _DescuentosAdi;
            private int _Total;
            /// <summary>
            /// A bool that defaults to false when not set.
            /// </summary>
            private bool _Termico;
            /// <summary>
            /// TipoDocRef and NumDocRef default to 0 and FecDocRef to null on a new instance.
            /// </summary>
            private int _TipoDocRef;
            private int _NumDocRef;
            private string _FecDocRef;

            #region UDF
            /// <summary>
            /// Every property in this region reads and writes its backing field directly, so
            /// assigning a property has no side effects and no other field changes with it.
            /// </summary>
            public int idContrato { get => _idContrato; set => _idContrato = value; }
            public int idEmpresa { get => _idEmpresa; set => _idEmpresa = value; }
            public int NumDoc { get => _NumDoc; set => _NumDoc = value; }
            public int GrupDoc { get => _GrupDoc; set => _GrupDoc = value; }
            public int Coddoc { get => _Coddoc; set => _Coddoc = value; }
            public int Codsii { get => _Codsii; set => _Codsii = value; }
            public string Fecdoc { get => _Fecdoc; set => _Fecdoc = value; }
            public string Rutcte { get => _Rutcte; set => _Rutcte = value; }
            public string Fecven { get => _Fecven; set => _Fecven = value; }
            public string Codmon { get => _Codmon; set => _Codmon = value; }
            public string Codcen { get => _Codcen; set => _Codcen = value; }
            public decimal? Monpar { get => _Monpar; set => _Monpar = value; }
            public string Codbod { get => _Codbod; set => _Codbod = value; }
            public string Glosa { get => _Glosa; set => _Glosa = value; }
            public decimal? Subtotal { get => _Subtotal; set => _Subtotal = value; }
            public decimal? Descuentos { get => _Descuentos; set => _Descuentos = value; }
            public decimal? Neto { get => _Neto; set => _Neto = value; }
            public decimal? Iva { get => _Iva; set => _Iva = value; }
            public string Codpag { get => _Codpag; set => _Codpag = value; }
            public string Plapag { get => _Plapag; set => _Plapag = value; }
            public string Coment { get => _Coment; set => _Coment = value; }
            public string Codlis { get => _Codlis; set => _Codlis = value; }
            public string Codloc { get => _Codloc; set => _Codloc = value; }
            public string Codcon { get => _Codcon; set => _Codcon = value; }
            public string Codsuc { get => _Codsuc; set => _Codsuc = value; }
            public decimal? Exento { get => _Exento; set => _Exento = value; }
            public string Codven { get => _Codven; set => _Codven = value; }
            public string Pattra { get => _Pattra; set => _Pattra = value; }
            public string Ruttra { get => _Ruttra; set => _Ruttra = value; }
            public string Digtra { get => _Digtra; set => _Digtra = value; }
            public string Ciudes { get => _Ciudes; set => _Ciudes = value; }
            public string Comdes { get => _Comdes; set => _Comdes = value; }
            public string Motivo { get => _Motivo; set => _Motivo = value; }
            public string Codana { get => _Codana; set => _Codana = value; }
            public string Tipret { get => _Tipret; set => _Tipret = value; }
            public int? Ivaret { get => _Ivaret; set => _Ivaret = value; }
            public decimal? Pordescuento { get => _Pordescuento; set => _Pordescuento = value; }
            public decimal? Poriva { get => _Poriva; set => _Poriva = value; }
            public int? Desdeguia { get => _Desdeguia; set => _Desdeguia = value; }
            public int CodItem { get => _CodItem; set => _CodItem = value; }
            public int DescuentosAdi { get => _DescuentosAdi; set => _DescuentosAdi = value; }
            public int Total { get => _Total; set => _Total = value; }
            public bool Termico { get => _Termico; set => _Termico = value; }
            public int TipoDocRef { get => _TipoDocRef; set => _TipoDocRef = value; }
            public int NumDocRef { get => _NumDocRef; set => _NumDocRef = value; }
            public string FecDocRef { get => _FecDocRef; set => _FecDocRef = value; }
            #endregion
        }

        /// <summary>
        /// Holds the values of one line; a document with several lines needs one instance per line,
        /// kept in a collection owned by the caller.
        /// </summary>
        public class Detalle
        {
            private string _CodBus;
            private string _CodFam;
            private string _NomArt;
            private string _AbrUni;
            /// <summary>
            /// These decimals are non-nullable and default to 0, so an unset quantity, price or
            /// discount reads as zero rather than null.
            /// </summary>
            private decimal _Cantidad;
            private decimal _PreUni;
            /// <summary>
            /// PreTot is stored independently of Cantidad and PreUni, so nothing here keeps it
            /// equal to their product; for example, setting Cantidad to 2 and PreUni to 500 leaves
            /// PreTot at 0 until it is assigned.
            /// </summary>
            private decimal _PreTot;
            private string _GloLin;
            private decimal _PreUniPar;
            private decimal _PreTotPar;
            private decimal _PorcDescuento;
            private decimal _Descuento;
            private decimal _PorcAdicional;
            private decimal _Adicional;
            /// <summary>
            /// TipImpAdi is an int that defaults to 0 when not set.
            /// </summary>
            private int _TipImpAdi;
            /// <summary>
            /// IdLineaRef and PosItem are strings even though they are named like positions or
            /// identifiers, so they are stored as given with no numeric checks.
            /// </summary>
            private string _IdLineaRef;
            /// <summary>
            /// The line-level Exento is an int, while EncabezadoNC.Exento is a decimal?, so copying
            /// a value between the two needs an explicit conversion.
            /// </summary>
            private int _Exento;
            private decimal _DescuentoNeto;
            private decimal _DescuentoGlobal;
            /// <summary>
            /// The three Column values are independent stored decimals like the rest; none of them
            /// is recalculated here when quantity, price or discounts change.
            /// </summary>
            private decimal _ColumnIvaLinealTotal;
            private decimal _ColumnPrecioNetoLinealTotal;
            private decimal _ColumnUnitarioNetoExento;
            private string _PosItem;

            #region UDF
            /// <summary>
            /// As in EncabezadoNC, each property in this region is a direct pass-through to its
            /// field, and the string properties stay null until assigned.
            /// </summary>
            public string CodBus { get => _CodBus; set => _CodBus = value; }
            public string CodFam { get => _CodFam; set => _CodFam = value; }
            public string NomArt { get => _NomArt; set => _NomArt = value; }
            public string AbrUni { get => _AbrUni; set => _AbrUni = value; }
            public decimal Cantidad { get => _Cantidad; set => _Cantidad = value; }
            public decimal PreUni { get => _PreUni; set => _PreUni = value; }
            public decimal PreTot { get => _PreTot; set => _PreTot = value; }
            public string GloLin { get => _GloLin; set => _GloLin = value; }
            public decimal PreUniPar { get => _PreUniPar; set => _PreUniPar = value; }
            public decimal PreTotPar { get => _PreTotPar; set => _PreTotPar = value; }
            public decimal PorcDescuento { get => _PorcDescuento; set => _PorcDescuento = value; }
            public decimal Descuento { get => _Descuento; set => _Descuento = value; }
            public decimal PorcAdicional { get => _PorcAdicional; set => _PorcAdicional = value; }
            public decimal Adicional { get => _Adicional; set => _Adicional = value; }
            public int TipImpAdi { get => _TipImpAdi; set => _TipImpAdi = value; }
            public string IdLineaRef { get => _IdLineaRef; set => _IdLineaRef = value; }
            public int Exento { get => _Exento; set => _Exento = value; }
            public decimal DescuentoNeto { get => _DescuentoNeto; set => _DescuentoNeto = value; }
            public decimal DescuentoGlobal { get => _DescuentoGlobal; set => _DescuentoGlobal = value; }
            public decimal ColumnIvaLinealTotal { get => _ColumnIvaLinealTotal; set => _ColumnIvaLinealTotal = value; }
            public decimal ColumnPrecioNetoLinealTotal { get => _ColumnPrecioNetoLinealTotal; set => _ColumnPrecioNetoLinealTotal = value; }
            public decimal ColumnUnitarioNetoExento { get => _ColumnUnitarioNetoExento; set => _ColumnUnitarioNetoExento = value; }
            public string PosItem { get => _PosItem; set => _PosItem = value; }
            #endregion
        }
    }
}
