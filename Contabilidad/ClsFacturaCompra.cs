/*
 * Holds the data of one purchase document as two plain nested types: a header type with document
 * identifiers, codes, dates kept as strings and amounts, and a line type with per-line quantities,
 * prices, discounts and extra amounts. Neither type computes anything. Each public property only
 * reads or writes its private field, with no validation, conversion or change notification, so
 * every figure, totals included, holds exactly what a caller last assigned. The private fields are
 * marked DebuggerBrowsable(Never), which is why System.Diagnostics is imported. The two types hold
 * no reference to each other, so any pairing of a header with its lines is kept outside them.
 */
using System.Diagnostics;

namespace Contabilidad
{
    /// <summary>
    /// The outer class has no members of its own and only groups the nested types. Callers reach
    /// them as ClsFacturaCompra.Encabezado and ClsFacturaCompra.Detalle without ever creating an
    /// instance of this class.
    /// </summary>
    public class ClsFacturaCompra
    {
        /// <summary>
        /// Header type, one instance per document. Its fields mix int, int?, decimal?, string and
        /// bool, and that choice fixes what an unassigned value reads as: 0 for int, null for int?,
        /// decimal? and string, and false for bool. Code that checks whether a value was filled
        /// must use the matching test for each type.
        /// </summary>
        public class Encabezado
        {
            /// <summary>
            /// Hides the field from debugger variable windows, so inspecting an object shows each
            /// value once, through its property. Every private field in both nested types carries
            /// the same attribute. It has no effect at run time.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private int _idContrato;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private int _idEmpresa;

            /// <summary>
            /// NumDoc, GrupDoc, Coddoc and Codsii are non-nullable ints. A fresh header therefore
            /// reports 0 for each of them, and an unassigned value cannot be told apart from an
            /// explicit 0.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private int _NumDoc;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private int _GrupDoc;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private int _Coddoc;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private int _Codsii;

            /// <summary>
            /// Dates are kept as plain strings. Whatever text is assigned is returned unchanged, in
            /// any format or none. Sorting or comparing these values compares text, not dates: an
            /// ordinal comparison puts "10-01" before "9-01" because '1' sorts before '9'.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Fecdoc;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Rutcte;

            /// <summary>
            /// Like Fecdoc, this is stored as unparsed text. Nothing here checks that it is a valid
            /// date or that it falls on or after Fecdoc.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Fecven;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Codmon;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Codcen;

            /// <summary>
            /// A nullable decimal, so "not set" (null) stays distinct from an explicit 0m.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal? _Monpar;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Codbod;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Glosa;

            /// <summary>
            /// Subtotal, Descuentos, Neto, Iva and Exento are independent nullable decimals, and
            /// none is derived from another. Setting Subtotal to 1000 and Descuentos to 100 leaves
            /// Neto null until it is assigned. C# lifted arithmetic makes any sum that includes a
            /// null operand null: Subtotal + Iva is null if either one is unset, unless the caller
            /// applies ?? 0 first.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal? _Subtotal;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal? _Descuentos;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal? _Neto;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal? _Iva;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Codpag;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Plapag;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Coment;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Codlis;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Codloc;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Codcon;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Codsuc;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal? _Exento;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Codven;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Pattra;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Ruttra;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Digtra;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Ciudes;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Comdes;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Motivo;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Codana;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _Tipret;

            /// <summary>
            /// An int?, unlike the decimal? amounts around it. Any fractional value must be
            /// converted before it is assigned, and null marks it as unset.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private int? _Ivaret;

            /// <summary>
            /// Pordescuento and Poriva accept any decimal, negative values included. No range is
            /// enforced, and nothing applies them to Subtotal or Neto.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal? _Pordescuento;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal? _Poriva;

            /// <summary>
            /// An int? rather than a bool. It can be null, 0 or any other integer, and callers that
            /// test it must handle all three.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private int? _Desdeguia;

            /// <summary>
            /// CodItem, DescuentosAdi and Total are non-nullable ints even though the other header
            /// amounts are decimal?. A decimal amount must be cast explicitly, and the cast
            /// truncates toward zero: (int)1234.56m gives 1234. Total is never computed from the
            /// other fields.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private int _CodItem;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private int _DescuentosAdi;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private int _Total;

            /// <summary>
            /// Defaults to false on a new header until it is assigned.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private bool _Termico;

            /// <summary>
            /// The empty constructor leaves every field at its type default. Callers typically fill
            /// a header through its setters or an object initializer.
            /// </summary>
            public Encabezado()
            {
            }

            /// <summary>
            /// All header properties follow this pass-through pattern: the getter returns the field
            /// and the setter stores the value as given. Assigning one property never changes
            /// another.
            /// </summary>
            public int idContrato
            {
                get
                {
                    return _idContrato;
                }

                set
                {
                    _idContrato = value;
                }
            }

            public int idEmpresa
            {
                get
                {
                    return _idEmpresa;
                }

                set
                {
                    _idEmpresa = value;
                }
            }

            public int NumDoc
            {
                get
                {
                    return _NumDoc;
                }

                set
                {
                    _NumDoc = value;
                }
            }

            public int GrupDoc
            {
                get
                {
                    return _GrupDoc;
                }

                set
                {
                    _GrupDoc = value;
                }
            }

            public int Coddoc
            {
                get
                {
                    return _Coddoc;
                }

                set
                {
                    _Coddoc = value;
                }
            }

            public int Codsii
            {
                get
                {
                    return _Codsii;
                }

                set
                {
                    _Codsii = value;
                }
            }

            public string Fecdoc
            {
                get
                {
                    return _Fecdoc;
                }

                set
                {
                    _Fecdoc = value;
                }
            }

            public string Rutcte
            {
                get
                {
                    return _Rutcte;
                }

                set
                {
                    _Rutcte = value;
                }
            }

            public string Fecven
            {
                get
                {
                    return _Fecven;
                }

                set
                {
                    _Fecven = value;
                }
            }

            public string Codmon
            {
                get
                {
                    return _Codmon;
                }

                set
                {
                    _Codmon = value;
                }
            }

            public string Codcen
            {
                get
                {
                    return _Codcen;
                }

                set
                {
                    _Codcen = value;
                }
            }

            /// <summary>
            /// Reading Monpar.Value while it is null throws InvalidOperationException.
            /// GetValueOrDefault() or ?? gives a fallback instead.
            /// </summary>
            public decimal? Monpar
            {
                get
                {
                    return _Monpar;
                }

                set
                {
                    _Monpar = value;
                }
            }

            public string Codbod
            {
                get
                {
                    return _Codbod;
                }

                set
                {
                    _Codbod = value;
                }
            }

            public string Glosa
            {
                get
                {
                    return _Glosa;
                }

                set
                {
                    _Glosa = value;
                }
            }

            /// <summary>
            /// Returns exactly what was last assigned, or null. It is not recomputed from line data
            /// or from Descuentos and Neto.
            /// </summary>
            public decimal? Subtotal
            {
                get
                {
                    return _Subtotal;
                }

                set
                {
                    _Subtotal = value;
                }
            }

            public decimal? Descuentos
            {
                get
                {
                    return _Descuentos;
                }

                set
                {
                    _Descuentos = value;
                }
            }

            public decimal? Neto
            {
                get
                {
                    return _Neto;
                }

                set
                {
                    _Neto = value;
                }
            }

            public decimal? Iva
            {
                get
                {
                    return _Iva;
                }

                set
                {
                    _Iva = value;
                }
            }

            public string Codpag
            {
                get
                {
                    return _Codpag;
                }

                set
                {
                    _Codpag = value;
                }
            }

            public string Plapag
            {
                get
                {
                    return _Plapag;
                }

                set
                {
                    _Plapag = value;
                }
            }

            public string Coment
            {
                get
                {
                    return _Coment;
                }

                set
                {
                    _Coment = value;
                }
            }

            public string Codlis
            {
                get
                {
                    return _Codlis;
                }

                set
                {
                    _Codlis = value;
                }
            }

            public string Codloc
            {
                get
                {
                    return _Codloc;
                }

                set
                {
                    _Codloc = value;
                }
            }

            public string Codcon
            {
                get
                {
                    return _Codcon;
                }

                set
                {
                    _Codcon = value;
                }
            }

            public string Codsuc
            {
                get
                {
                    return _Codsuc;
                }

                set
                {
                    _Codsuc = value;
                }
            }

            public decimal? Exento
            {
                get
                {
                    return _Exento;
                }

                set
                {
                    _Exento = value;
                }
            }

            public string Codven
            {
                get
                {
                    return _Codven;
                }

                set
                {
                    _Codven = value;
                }
            }

            public string Pattra
            {
                get
                {
                    return _Pattra;
                }

                set
                {
                    _Pattra = value;
                }
            }

            public string Ruttra
            {
                get
                {
                    return _Ruttra;
                }

                set
                {
                    _Ruttra = value;
                }
            }

            public string Digtra
            {
                get
                {
                    return _Digtra;
                }

                set
                {
                    _Digtra = value;
                }
            }

            public string Ciudes
            {
                get
                {
                    return _Ciudes;
                }

                set
                {
                    _Ciudes = value;
                }
            }

            public string Comdes
            {
                get
                {
                    return _Comdes;
                }

                set
                {
                    _Comdes = value;
                }
            }

            public string Motivo
            {
                get
                {
                    return _Motivo;
                }

                set
                {
                    _Motivo = value;
                }
            }

            public string Codana
            {
                get
                {
                    return _Codana;
                }

                set
                {
                    _Codana = value;
                }
            }

            public string Tipret
            {
                get
                {
                    return _Tipret;
                }

                set
                {
                    _Tipret = value;
                }
            }

            /// <summary>
            /// Like the other nullable properties, Ivaret.Value throws InvalidOperationException
            /// when nothing has been assigned.
            /// </summary>
            public int? Ivaret
            {
                get
                {
                    return _Ivaret;
                }

                set
                {
                    _Ivaret = value;
                }
            }

            public decimal? Pordescuento
            {
                get
                {
                    return _Pordescuento;
                }

                set
                {
                    _Pordescuento = value;
                }
            }

            public decimal? Poriva
            {
                get
                {
                    return _Poriva;
                }

                set
                {
                    _Poriva = value;
                }
            }

            public int? Desdeguia
            {
                get
                {
                    return _Desdeguia;
                }

                set
                {
                    _Desdeguia = value;
                }
            }

            public int CodItem
            {
                get
                {
                    return _CodItem;
                }

                set
                {
                    _CodItem = value;
                }
            }

            public int DescuentosAdi
            {
                get
                {
                    return _DescuentosAdi;
                }

                set
                {
                    _DescuentosAdi = value;
                }
            }

            /// <summary>
            /// Returns the stored int as assigned. It is not kept consistent with Subtotal, Neto,
            /// Iva or Exento.
            /// </summary>
            public int Total
            {
                get
                {
                    return _Total;
                }

                set
                {
                    _Total = value;
                }
            }

            public bool Termico
            {
                get
                {
                    return _Termico;
                }

                set
                {
                    _Termico = value;
                }
            }
        }


        /// <summary>
        /// Line type, one instance per document line. Every numeric field is a non-nullable decimal
        /// or int, so an unassigned amount reads 0m or 0 and cannot be told apart from an explicit
        /// zero. String fields start as null.
        /// </summary>
        public class Detalle
        {
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _CodBus;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _CodFam;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _NomArt;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _AbrUni;

            /// <summary>
            /// Cantidad, PreUni and PreTot are stored separately and are not linked. Setting
            /// Cantidad to 3 and PreUni to 10 leaves PreTot at 0m until a caller assigns 30 or any
            /// other value.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal _Cantidad;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal _PreUni;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal _PreTot;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _GloLin;

            /// <summary>
            /// PreUniPar and PreTotPar are a second pair of unit and total prices. They are stored
            /// beside PreUni and PreTot, and neither pair is derived from the other.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal _PreUniPar;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal _PreTotPar;

            /// <summary>
            /// PorcDescuento and Descuento are independent. A PorcDescuento of 10 on a PreTot of
            /// 500 does not place 50 in Descuento; both values must be assigned.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal _PorcDescuento;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal _Descuento;

            /// <summary>
            /// PorcAdicional and Adicional work like the discount pair: a stored rate and a stored
            /// amount, with no calculation between them.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal _PorcAdicional;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal _Adicional;

            /// <summary>
            /// An int, so an unassigned line reads 0 here.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private int _TipImpAdi;

            /// <summary>
            /// Kept as a string, not a number, so any text can be stored and equality is a text
            /// comparison.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _IdLineaRef;

            /// <summary>
            /// An int here but a decimal? on the header, so copying between them needs explicit
            /// conversion. Casting a null decimal? to int throws InvalidOperationException, so the
            /// null case must be handled first, for example with ?? 0.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private int _Exento;

            /// <summary>
            /// DescuentoNeto and DescuentoGlobal are stored amounts. Neither is spread from or
            /// summed into the header's Descuentos.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal _DescuentoNeto;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal _DescuentoGlobal;

            /// <summary>
            /// ColumnIvaLinealTotal, ColumnPrecioNetoLinealTotal and ColumnUnitarioNetoExento are
            /// plain decimals holding whatever was assigned. Nothing here computes them from the
            /// line's prices or quantity.
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal _ColumnIvaLinealTotal;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal _ColumnPrecioNetoLinealTotal;

            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private decimal _ColumnUnitarioNetoExento;

            /// <summary>
            /// A string, so ordering lines by it is textual: ordinal comparison puts "10" before
            /// "2".
            /// </summary>
            [DebuggerBrowsable(DebuggerBrowsableState.Never)]
            private string _PosItem;


            /// <summary>
            /// The empty constructor leaves every amount at 0m or 0 and every string at null until
            /// the setters are called.
            /// </summary>
            public Detalle()
            {
            }


            /// <summary>
            /// All line properties follow the same pass-through pattern as the header's: they get
            /// and set their field with no checks and no side effects on other properties.
            /// </summary>
            public string CodBus
            {
                get
                {
                    return _CodBus;
                }

                set
                {
                    _CodBus = value;
                }
            }

            public string CodFam
            {
                get
                {
                    return _CodFam;
                }

                set
                {
                    _CodFam = value;
                }
            }

            public string NomArt
            {
                get
                {
                    return _NomArt;
                }

                set
                {
                    _NomArt = value;
                }
            }

            public string AbrUni
            {
                get
                {
                    return _AbrUni;
                }

                set
                {
                    _AbrUni = value;
                }
            }

            public decimal Cantidad
            {
                get
                {
                    return _Cantidad;
                }

                set
                {
                    _Cantidad = value;
                }
            }

            public decimal PreUni
            {
                get
                {
                    return _PreUni;
                }

                set
                {
                    _PreUni = value;
                }
            }

            public decimal PreTot
            {
                get
                {
                    return _PreTot;
                }

                set
                {
                    _PreTot = value;
                }
            }

            public string GloLin
            {
                get
                {
                    return _GloLin;
                }

                set
                {
                    _GloLin = value;
                }
            }

            public decimal PreUniPar
            {
                get
                {
                    return _PreUniPar;
                }

                set
                {
                    _PreUniPar = value;
                }
            }

            public decimal PreTotPar
            {
                get
                {
                    return _PreTotPar;
                }

                set
                {
                    _PreTotPar = value;
                }
            }

            public decimal PorcDescuento
            {
                get
                {
                    return _PorcDescuento;
                }

                set
                {
                    _PorcDescuento = value;
                }
            }

            public decimal Descuento
            {
                get
                {
                    return _Descuento;
                }

                set
                {
                    _Descuento = value;
                }
            }

            public decimal PorcAdicional
            {
                get
                {
                    return _PorcAdicional;
                }

                set
                {
                    _PorcAdicional = value;
                }
            }

            public decimal Adicional
            {
                get
                {
                    return _Adicional;
                }

                set
                {
                    _Adicional = value;
                }
            }

            public int TipImpAdi
            {
                get
                {
                    return _TipImpAdi;
                }

                set
                {
                    _TipImpAdi = value;
                }
            }

            public string IdLineaRef
            {
                get
                {
                    return _IdLineaRef;
                }

                set
                {
                    _IdLineaRef = value;
                }
            }

            /// <summary>
            /// Returns the stored int. Unlike the header's Exento, it can never be null.
            /// </summary>
            public int Exento
            {
                get
                {
                    return _Exento;
                }

                set
                {
                    _Exento = value;
                }
            }

            public decimal DescuentoNeto
            {
                get
                {
                    return _DescuentoNeto;
                }

                set
                {
                    _DescuentoNeto = value;
                }
            }

            public decimal DescuentoGlobal
            {
                get
                {
                    return _DescuentoGlobal;
                }

                set
                {
                    _DescuentoGlobal = value;
                }
            }

            /// <summary>
            /// Returns the stored value unchanged. Callers that total these across lines get sums
            /// of assigned values, with unassigned lines adding 0m.
            /// </summary>
            public decimal ColumnIvaLinealTotal
            {
                get
                {
                    return _ColumnIvaLinealTotal;
                }

                set
                {
                    _ColumnIvaLinealTotal = value;
                }
            }

            public decimal ColumnPrecioNetoLinealTotal
            {
                get
                {
                    return _ColumnPrecioNetoLinealTotal;
                }

                set
                {
                    _ColumnPrecioNetoLinealTotal = value;
                }
            }

            public decimal ColumnUnitarioNetoExento
            {
                get
                {
                    return _ColumnUnitarioNetoExento;
                }

                set
                {
                    _ColumnUnitarioNetoExento = value;
                }
            }

            /// <summary>
            /// Returns the stored text or null. Nothing checks that positions are unique across a
            /// header's lines.
            /// </summary>
            public string PosItem
            {
                get
                {
                    return _PosItem;
                }

                set
                {
                    _PosItem = value;
                }
            }
        }
    }
}
