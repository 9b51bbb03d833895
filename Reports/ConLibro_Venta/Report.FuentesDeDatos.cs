/*
 * Supplies the SQL text for each Stimulsoft data source of a sales ledger report and defines typed
 * accessors for the columns of those sources. Each public handler rewrites one source's SqlCommand
 * from report variables: RutEmpresa, UnidadIni, UnidadFin, Sucursales, FECINI and FECFIN. Numeric
 * identifiers pass through IdText, so only a reparsed integer is spliced into the query text. The
 * company code is quoted with its single quotes doubled. The ledger procedure gets its values
 * through named parameters instead of concatenation. The nested StiSqlSource subclasses all use
 * the connection named CONECCIONAPRIXUS, and each property reads the current row's column by name
 * and converts it with ChangeType.
 */
using System;
using Stimulsoft.Base;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Painters;
using Stimulsoft.Report.Preview;
using Stimulsoft.Report.Components;

namespace Reports
{
    public partial class Report : StiReport
    {
        /// <summary>
        /// Builds the call that loads the company header row for the company selected by
        /// RutEmpresa. For a value of 12345 the command becomes execute sp_Registro_Sel '12345'.
        /// </summary>
        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
        {
            // Doubling each single quote keeps the whole value inside the SQL string literal, so a
            // value a'b is sent as 'a''b' rather than ending the literal early.
            this.sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel '" + this.ToString(RutEmpresa).Replace("'", "''") + "'";
        }

        /// <summary>
        /// Resolves the starting business unit to one labeled row. The two synthetic choices
        /// offered by venUnidad are reproduced here, so they resolve as well: -1 gives 'TODAS' and
        /// 0 gives 'SIN UNIDAD'.
        /// </summary>
        public void GetDatosUnidadIni_SqlCommand(object sender, System.EventArgs e)
        {
            // The union is wrapped in a derived table so the WHERE clause filters the combined
            // rows rather than only the last SELECT. A real unit with id 5 and description Norte
            // comes back as the row ('5 - Norte', 5).
            this.DatosUnidadIni.SqlCommand = "select * from \r\n(SELECT 'TODAS' as descripcion, -1 AS idUniNeg\r\nUNION\r\nSELECT 'SIN UNIDAD' as descripcion, 0 AS idUniNeg\r\nUNION\r\nSELECT convert(varchar,idUniNeg) + ' - ' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio) as t\r\nwhere t.idUniNeg = " + IdText(UnidadIni) + "\r\n";
        }

        /// <summary>
        /// Unlike the starting unit, this queries conUnidadNegocio alone with no synthetic rows. An
        /// ending unit of -1 or 0 therefore yields no row unless the table itself holds that id.
        /// </summary>
        public void GetDatosUnidadFin_SqlCommand(object sender, System.EventArgs e)
        {
            this.DatosUnidadFin.SqlCommand = "SELECT conUnidadNegocio.idUniNeg, conUnidadNegocio.descripcion\r\nFROM conUnidadNegocio where idUniNeg =" + IdText(UnidadFin);
        }

        /// <summary>
        /// Produces the full list of unit choices: the two synthetic entries plus every real unit
        /// labeled as "id - descripcion".
        /// </summary>
        public void GetvenUnidad_SqlCommand(object sender, System.EventArgs e)
        {
            // The ORDER BY sorts the whole union by idUniNeg, so -1 and 0 precede any real unit
            // with a positive id.
            this.venUnidad.SqlCommand = "SELECT 'TODAS' as descripcion, -1 AS idUniNeg\r\nUNION\r\nSELECT 'SIN UNIDAD' as descripcion, 0 AS idUniNeg\r\nUNION\r\nSELECT convert(varchar,idUniNeg) + ' - ' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio ORDER BY idUniNeg";
        }

        /// <summary>
        /// Lists branches with a synthetic 0 / 'TODAS' entry added. No ORDER BY is given, so the
        /// database decides the row order.
        /// </summary>
        public void GetpriSucursales_SqlCommand(object sender, System.EventArgs e)
        {
            this.priSucursales.SqlCommand = "SELECT 0 AS codsuc, 'TODAS' as nomsuc\r\nUNION\r\nSELECT codsuc,nomsuc FROM priSucursales";
        }

        /// <summary>
        /// Looks up the branch chosen in Sucursales. The synthetic 0 / 'TODAS' entry is not part of
        /// this query, so 0 returns no row unless priSucursales holds codsuc 0.
        /// </summary>
        public void GetDatosSucursal_SqlCommand(object sender, System.EventArgs e)
        {
            this.DatosSucursal.SqlCommand = "select codsuc,nomsuc from priSucursales where codsuc = " + IdText(Sucursales);
        }

        /// <summary>
        /// Normalizes an identifier before it is concatenated into SQL. NumberStyles.Integer
        /// accepts surrounding whitespace and a leading sign, so " +007 " becomes "7" and "-1"
        /// stays "-1". Text that is not an integer throws FormatException, and a value outside the
        /// long range throws OverflowException. Either exception stops the command from being
        /// built.
        /// </summary>
        private string IdText(object value)
        {
            long id = long.Parse(this.ToString(value), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture);
            // Formatting with the invariant culture guarantees an ASCII minus sign and plain
            // digits whatever the current culture's number settings are.
            return id.ToString(System.Globalization.CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// Keeps the placeholders in the command text and sends the values as parameters. The four
        /// indexer lookups below expect parameters with exactly these names to be registered on the
        /// source. FECINI and FECFIN form the date range, and UnidadIni and UnidadFin form the unit
        /// range. The unit values are passed unchanged, including -1 or 0 when a synthetic choice
        /// is selected.
        /// </summary>
        public void Getsp_conLibro_Venta_SqlCommand(object sender, System.EventArgs e)
        {
            this.sp_conLibro_Venta.SqlCommand = "execute sp_conLibro_Venta @fechai,@fechaf,@codunidesde,@codunihasta";
            this.sp_conLibro_Venta.Parameters["@fechai"].ParameterValue = FECINI;
            this.sp_conLibro_Venta.Parameters["@fechaf"].ParameterValue = FECFIN;
            this.sp_conLibro_Venta.Parameters["@codunidesde"].ParameterValue = UnidadIni;
            this.sp_conLibro_Venta.Parameters["@codunihasta"].ParameterValue = UnidadFin;
        }

        #region Dictionary
        /// <summary>
        /// Typed view of the company header returned by sp_Registro_Sel. The empty command text
        /// given to the base constructor is replaced by Getsp_Registro_Sel_SqlCommand, and 30 is
        /// the command timeout in seconds.
        /// </summary>
        public class sp_Registro_SelDataSource : StiSqlSource
        {
            public sp_Registro_SelDataSource() : base("CONECCIONAPRIXUS", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
            {
            }
            public virtual int idcomuna
            {
                get
                {
                    // Reads the column by name from the current row. The string must match the
                    // result column name returned by the procedure, and the cast requires
                    // ChangeType to yield an int.
                    return (int)ChangeType(((StiDataSource)(this))["idcomuna"], typeof(int), true);
                }
            }
            public virtual string empresa
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["empresa"], typeof(string), true);
                }
            }
            public virtual int rutemp
            {
                get
                {
                    return (int)ChangeType(((StiDataSource)(this))["rutemp"], typeof(int), true);
                }
            }
            public virtual string digemp
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["digemp"], typeof(string), true);
                }
            }
            public virtual string diremp
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["diremp"], typeof(string), true);
                }
            }
            public virtual int regemp
            {
                get
                {
                    return (int)ChangeType(((StiDataSource)(this))["regemp"], typeof(int), true);
                }
            }
            public virtual string ciudad
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["ciudad"], typeof(string), true);
                }
            }
            public virtual string fonemp1
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["fonemp1"], typeof(string), true);
                }
            }
            public virtual string faxemp1
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["faxemp1"], typeof(string), true);
                }
            }
            public virtual string emaemp
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["emaemp"], typeof(string), true);
                }
            }
            public virtual string giremp
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["giremp"], typeof(string), true);
                }
            }
            public virtual string Comuna
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["Comuna"], typeof(string), true);
                }
            }
            /// <summary>
            /// The binary column is returned as a raw byte array, with no decoding done here.
            /// </summary>
            public virtual byte[] imagen1
            {
                get
                {
                    return (byte[])ChangeType(((StiDataSource)(this))["imagen1"], typeof(byte[]), true);
                }
            }
            public virtual string codigo_postal
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["codigo_postal"], typeof(string), true);
                }
            }
            public virtual int codigo_actividad
            {
                get
                {
                    return (int)ChangeType(((StiDataSource)(this))["codigo_actividad"], typeof(int), true);
                }
            }
            public virtual string nombre_rep
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["nombre_rep"], typeof(string), true);
                }
            }
            public virtual int rut_rep
            {
                get
                {
                    return (int)ChangeType(((StiDataSource)(this))["rut_rep"], typeof(int), true);
                }
            }
            public virtual string dv_rep
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["dv_rep"], typeof(string), true);
                }
            }
            public virtual string giro
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["giro"], typeof(string), true);
                }
            }
            public virtual string oficina_sii
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["oficina_sii"], typeof(string), true);
                }
            }
            /// <summary>
            /// The conversion target is DateTime, so the unboxing cast depends on ChangeType
            /// producing that exact type.
            /// </summary>
            public virtual DateTime fecha_resol
            {
                get
                {
                    return (DateTime)ChangeType(((StiDataSource)(this))["fecha_resol"], typeof(DateTime), true);
                }
            }
            public virtual int numero_resol
            {
                get
                {
                    return (int)ChangeType(((StiDataSource)(this))["numero_resol"], typeof(int), true);
                }
            }
            public virtual string observaciones
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["observaciones"], typeof(string), true);
                }
            }
            public virtual string nombre_fantasia
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["nombre_fantasia"], typeof(string), true);
                }
            }
        }

        /// <summary>
        /// Typed view of the labeled starting unit produced by GetDatosUnidadIni_SqlCommand. It
        /// normally holds one row, because that query filters on a single idUniNeg.
        /// </summary>
        public class DatosUnidadIniDataSource : StiSqlSource
        {
            public DatosUnidadIniDataSource() : base("CONECCIONAPRIXUS", "DatosUnidadIni", "DatosUnidadIni", "", true, false, 30)
            {
            }
            public virtual int idUniNeg
            {
                get
                {
                    // The id is read as int here, so a unit id beyond the int range would not fit
                    // this accessor.
                    return (int)ChangeType(((StiDataSource)(this))["idUniNeg"], typeof(int), true);
                }
            }
            public virtual string descripcion
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["descripcion"], typeof(string), true);
                }
            }
        }

        /// <summary>
        /// Typed view of the ending unit read straight from conUnidadNegocio. Its descripcion
        /// carries no "id - " prefix, unlike the starting unit's.
        /// </summary>
        public class DatosUnidadFinDataSource : StiSqlSource
        {
            public DatosUnidadFinDataSource() : base("CONECCIONAPRIXUS", "DatosUnidadFin", "DatosUnidadFin", "", true, false, 30)
            {
            }
            public virtual int idUniNeg
            {
                get
                {
                    return (int)ChangeType(((StiDataSource)(this))["idUniNeg"], typeof(int), true);
                }
            }
            public virtual string descripcion
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["descripcion"], typeof(string), true);
                }
            }
        }

        /// <summary>
        /// Typed view of the unit choice list built by GetvenUnidad_SqlCommand, including the -1
        /// and 0 entries.
        /// </summary>
        public class venUnidadDataSource : StiSqlSource
        {
            public venUnidadDataSource() : base("CONECCIONAPRIXUS", "venUnidad", "venUnidad", "", true, false, 30)
            {
            }
            public virtual int idUniNeg
            {
                get
                {
                    return (int)ChangeType(((StiDataSource)(this))["idUniNeg"], typeof(int), true);
                }
            }
            public virtual string descripcion
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["descripcion"], typeof(string), true);
                }
            }
        }

        /// <summary>
        /// Typed view of the branch list, including the synthetic 0 / 'TODAS' row. Unlike the unit
        /// ids, codsuc is read as long.
        /// </summary>
        public class priSucursalesDataSource : StiSqlSource
        {
            public priSucursalesDataSource() : base("CONECCIONAPRIXUS", "priSucursales", "priSucursales", "", true, false, 30)
            {
            }
            public virtual long codsuc
            {
                get
                {
                    return (long)ChangeType(((StiDataSource)(this))["codsuc"], typeof(long), true);
                }
            }
            public virtual string nomsuc
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["nomsuc"], typeof(string), true);
                }
            }
        }

        /// <summary>
        /// Typed view of the single branch selected in Sucursales, with the same column types as
        /// priSucursalesDataSource.
        /// </summary>
        public class DatosSucursalDataSource : StiSqlSource
        {
            public DatosSucursalDataSource() : base("CONECCIONAPRIXUS", "DatosSucursal", "DatosSucursal", "", true, false, 30)
            {
            }
            public virtual long codsuc
            {
                get
                {
                    return (long)ChangeType(((StiDataSource)(this))["codsuc"], typeof(long), true);
                }
            }
            public virtual string nomsuc
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["nomsuc"], typeof(string), true);
                }
            }
        }

        /// <summary>
        /// Typed view of the ledger rows returned by sp_conLibro_Venta for the chosen date and unit
        /// range. All monetary columns come from the procedure as they are; none is computed in
        /// this class.
        /// </summary>
        public class sp_conLibro_VentaDataSource : StiSqlSource
        {
            public sp_conLibro_VentaDataSource() : base("CONECCIONAPRIXUS", "sp_conLibro_Venta", "sp_conLibro_Venta", "", true, false, 30)
            {
            }
            public virtual int tipo_documento
            {
                get
                {
                    return (int)ChangeType(((StiDataSource)(this))["tipo_documento"], typeof(int), true);
                }
            }
            public virtual string alias_doc
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["alias_doc"], typeof(string), true);
                }
            }
            public virtual string nomdoc
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["nomdoc"], typeof(string), true);
                }
            }
            public virtual string libro
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["libro"], typeof(string), true);
                }
            }
            public virtual string numero
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["numero"], typeof(string), true);
                }
            }
            /// <summary>
            /// The two document number columns are read as long, while numero is kept as a string
            /// exactly as returned.
            /// </summary>
            public virtual long num_documento
            {
                get
                {
                    return (long)ChangeType(((StiDataSource)(this))["num_documento"], typeof(long), true);
                }
            }
            public virtual long num_documento_fin
            {
                get
                {
                    return (long)ChangeType(((StiDataSource)(this))["num_documento_fin"], typeof(long), true);
                }
            }
            public virtual DateTime fecha_ing
            {
                get
                {
                    return (DateTime)ChangeType(((StiDataSource)(this))["fecha_ing"], typeof(DateTime), true);
                }
            }
            /// <summary>
            /// rutcte is read as decimal, whereas the company's rutemp in sp_Registro_SelDataSource
            /// is read as int.
            /// </summary>
            public virtual decimal rutcte
            {
                get
                {
                    return (decimal)ChangeType(((StiDataSource)(this))["rutcte"], typeof(decimal), true);
                }
            }
            public virtual string digcte
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["digcte"], typeof(string), true);
                }
            }
            public virtual string nomcte
            {
                get
                {
                    return (string)ChangeType(((StiDataSource)(this))["nomcte"], typeof(string), true);
                }
            }
            /// <summary>
            /// Neto, Exento, Subtotal, Iva and Total are each converted to decimal independently.
            /// Nothing here checks that they add up to one another.
            /// </summary>
            public virtual decimal Neto
            {
                get
                {
                    return (decimal)ChangeType(((StiDataSource)(this))["Neto"], typeof(decimal), true);
                }
            }
            public virtual decimal Exento
            {
                get
                {
                    return (decimal)ChangeType(((StiDataSource)(this))["Exento"], typeof(decimal), true);
                }
            }
            public virtual decimal Subtotal
            {
                get
                {
                    return (decimal)ChangeType(((StiDataSource)(this))["Subtotal"], typeof(decimal), true);
                }
            }
            public virtual decimal Iva
            {
                get
                {
                    return (decimal)ChangeType(((StiDataSource)(this))["Iva"], typeof(decimal), true);
                }
            }
            public virtual decimal Total
            {
                get
                {
                    return (decimal)ChangeType(((StiDataSource)(this))["Total"], typeof(decimal), true);
                }
            }
        }


        #endregion Dictionary

    }
}
