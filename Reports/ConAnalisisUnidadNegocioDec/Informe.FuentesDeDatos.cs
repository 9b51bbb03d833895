/*
 * Supplies two SQL data sources for the report: one keyed by the report value RutEmpresa, the
 * other filtered by three start/end pairs of report values (FECINI/FECFIN, UNIDADINI/UNIDADFIN,
 * CTAINI/CTAFIN). The two Get…SqlCommand handlers write each source's command text from those
 * report values. The first handler embeds its value in the text as an escaped Unicode literal; the
 * second leaves placeholders in the text and fills six named parameters. The nested source classes
 * both name the same connection and start with empty command text. They expose each result column
 * as a typed, read-only property that fetches the current row's value by column name and converts
 * it with StiReport.ChangeType.
 */
using System;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace Reports
{
    public partial class Informe : Stimulsoft.Report.StiReport
    {
        #region StiDataSource
        /// <summary>
        /// Rebuilds sp_Registro_Sel's command text from the current RutEmpresa value, so any change
        /// to that value takes effect only once this handler has run again. The value is first
        /// turned into text by the report's ToString and then escaped by QuoteSqlLiteral.
        /// </summary>
        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
        {
            // The value is embedded directly in the command string instead of being bound as a
            // parameter, so QuoteSqlLiteral's escaping is what keeps a quote in the value from
            // ending the literal early.
            this.sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel " + QuoteSqlLiteral(this.ToString(this.RutEmpresa));
        }
        /// <summary>
        /// Produces a Unicode SQL string literal. A null input is treated as empty, giving N''.
        /// Each single quote is doubled. For example, O'Hara becomes N'O''Hara', which the server
        /// reads back as O'Hara.
        /// </summary>
        private static string QuoteSqlLiteral(string value)
        {
            // The N prefix makes the literal nvarchar. The doubling must run before the wrapping
            // quotes are added, or the outer quotes would be doubled too.
            return "N'" + (value ?? string.Empty).Replace("'", "''") + "'";
        }
        /// <summary>
        /// Sets a fixed command text and then copies six report values into the matching entries of
        /// the source's Parameters collection. Each entry is looked up by its exact name, so
        /// renaming a placeholder here without renaming the parameter breaks the lookup.
        /// </summary>
        public void Getsp_conAnalisisUnidad_SqlCommand(object sender, System.EventArgs e)
        {
            // The procedure receives the arguments in the order written here, as three start/end
            // pairs. Reordering them would swap the ranges the procedure sees, even though each
            // named parameter keeps its value.
            this.sp_conAnalisisUnidad.SqlCommand = @"execute sp_conAnalisisUnidad @fecini, @fecfin, @uninegini, @uninegfin, @ctaini, @ctafin";
            // Values are assigned as the report variables stand at the moment the handler runs. No
            // range check is made here, so a start value after its end value reaches the procedure
            // unchanged.
            this.sp_conAnalisisUnidad.Parameters["@fecini"].ParameterValue = this.FECINI;
            this.sp_conAnalisisUnidad.Parameters["@fecfin"].ParameterValue = this.FECFIN;
            this.sp_conAnalisisUnidad.Parameters["@uninegini"].ParameterValue = this.UNIDADINI;
            this.sp_conAnalisisUnidad.Parameters["@uninegfin"].ParameterValue = this.UNIDADFIN;
            this.sp_conAnalisisUnidad.Parameters["@ctaini"].ParameterValue = this.CTAINI;
            this.sp_conAnalisisUnidad.Parameters["@ctafin"].ParameterValue = this.CTAFIN;
        }
        /// <summary>
        /// Typed view of the rows returned by sp_Registro_Sel. Each property reads the column with
        /// the same name from the row the source is currently positioned on.
        /// </summary>
        public class sp_Registro_SelDataSource:Stimulsoft.Report.Dictionary.StiSqlSource
        {
            /// <summary>
            /// The arguments are the connection name, the source name and alias, empty command
            /// text, two flags and 30. The command text stays empty until
            /// Getsp_Registro_Sel_SqlCommand assigns it.
            /// </summary>
            public sp_Registro_SelDataSource() : 
                    base("ConexiónPrixusAlremex", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
            {
            }
            /// <summary>
            /// Each property follows the same shape: the indexer returns the raw column value,
            /// ChangeType converts it to the declared type, and the outer cast only unboxes that
            /// result. The column name in the string must match the result set exactly.
            /// </summary>
            public virtual int idcomuna
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["idcomuna"], typeof(int), true)));
                }
            }
            public virtual string empresa
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["empresa"], typeof(string), true)));
                }
            }
            /// <summary>
            /// rutemp is read as int while digemp is a separate string column, so the two appear as
            /// independent fields and are not combined here.
            /// </summary>
            public virtual int rutemp
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["rutemp"], typeof(int), true)));
                }
            }
            public virtual string digemp
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["digemp"], typeof(string), true)));
                }
            }
            public virtual string diremp
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["diremp"], typeof(string), true)));
                }
            }
            public virtual int regemp
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["regemp"], typeof(int), true)));
                }
            }
            public virtual string ciudad
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["ciudad"], typeof(string), true)));
                }
            }
            public virtual string fonemp1
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["fonemp1"], typeof(string), true)));
                }
            }
            public virtual string faxemp1
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["faxemp1"], typeof(string), true)));
                }
            }
            public virtual string emaemp
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["emaemp"], typeof(string), true)));
                }
            }
            public virtual string giremp
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["giremp"], typeof(string), true)));
                }
            }
            public virtual string codigo_postal
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["codigo_postal"], typeof(string), true)));
                }
            }
            /// <summary>
            /// codigo_actividad is converted to int. A column value with a fractional or
            /// non-numeric form depends on ChangeType's handling rather than on anything in this
            /// class.
            /// </summary>
            public virtual int codigo_actividad
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["codigo_actividad"], typeof(int), true)));
                }
            }
            public virtual string nombre_rep
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["nombre_rep"], typeof(string), true)));
                }
            }
            public virtual int rut_rep
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["rut_rep"], typeof(int), true)));
                }
            }
            public virtual string dv_rep
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["dv_rep"], typeof(string), true)));
                }
            }
            public virtual string giro
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["giro"], typeof(string), true)));
                }
            }
            public virtual string oficina_sii
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["oficina_sii"], typeof(string), true)));
                }
            }
            /// <summary>
            /// fecha_resol is the only date column in this source. It is converted to
            /// System.DateTime, so any formatting for display happens where it is printed, not
            /// here.
            /// </summary>
            public virtual System.DateTime fecha_resol
            {
                get
                {
                    return ((System.DateTime)(Stimulsoft.Report.StiReport.ChangeType(this["fecha_resol"], typeof(System.DateTime), true)));
                }
            }
            public virtual int numero_resol
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["numero_resol"], typeof(int), true)));
                }
            }
            public virtual string observaciones
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["observaciones"], typeof(string), true)));
                }
            }
            /// <summary>
            /// The key "Comuna" is capitalised, unlike "idcomuna". Lookups are by this exact
            /// string, so changing its case here must match the column name the procedure returns.
            /// </summary>
            public virtual string Comuna
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["Comuna"], typeof(string), true)));
                }
            }
            public virtual string nombre_fantasia
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["nombre_fantasia"], typeof(string), true)));
                }
            }
        }
        /// <summary>
        /// Typed view of the rows returned by sp_conAnalisisUnidad. It uses the same connection
        /// name, flags and 30 as sp_Registro_SelDataSource, and its command text is assigned by
        /// Getsp_conAnalisisUnidad_SqlCommand.
        /// </summary>
        public class sp_conAnalisisUnidadDataSource:Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public sp_conAnalisisUnidadDataSource() : 
                    base("ConexiónPrixusAlremex", "sp_conAnalisisUnidad", "sp_conAnalisisUnidad", "", true, false, 30)
            {
            }
            public virtual string TipoComprobante
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["TipoComprobante"], typeof(string), true)));
                }
            }
            /// <summary>
            /// numero is read as long, unlike the int line number beside it. Narrowing this type to
            /// int would have ChangeType convert to a smaller range.
            /// </summary>
            public virtual long numero
            {
                get
                {
                    return ((long)(Stimulsoft.Report.StiReport.ChangeType(this["numero"], typeof(long), true)));
                }
            }
            public virtual string cuenta
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["cuenta"], typeof(string), true)));
                }
            }
            public virtual int linea
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["linea"], typeof(int), true)));
                }
            }
            public virtual string NombreCuenta
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["NombreCuenta"], typeof(string), true)));
                }
            }
            public virtual int clasificacion
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["clasificacion"], typeof(int), true)));
                }
            }
            public virtual System.DateTime fecha
            {
                get
                {
                    return ((System.DateTime)(Stimulsoft.Report.StiReport.ChangeType(this["fecha"], typeof(System.DateTime), true)));
                }
            }
            /// <summary>
            /// debe and haber are converted to decimal, so sums and differences computed from them
            /// in the report keep exact decimal arithmetic instead of floating point.
            /// </summary>
            public virtual decimal debe
            {
                get
                {
                    return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["debe"], typeof(decimal), true)));
                }
            }
            public virtual decimal haber
            {
                get
                {
                    return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["haber"], typeof(decimal), true)));
                }
            }
            public virtual string glosa_linea
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["glosa_linea"], typeof(string), true)));
                }
            }
            public virtual int ctacte
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["ctacte"], typeof(int), true)));
                }
            }
            public virtual int tipo_docto
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["tipo_docto"], typeof(int), true)));
                }
            }
            /// <summary>
            /// num_docto is converted to long like numero, while tipo_docto beside it is an int.
            /// </summary>
            public virtual long num_docto
            {
                get
                {
                    return ((long)(Stimulsoft.Report.StiReport.ChangeType(this["num_docto"], typeof(long), true)));
                }
            }
            /// <summary>
            /// vencimiento is a second DateTime column alongside fecha. Each is read independently
            /// from its own column.
            /// </summary>
            public virtual System.DateTime vencimiento
            {
                get
                {
                    return ((System.DateTime)(Stimulsoft.Report.StiReport.ChangeType(this["vencimiento"], typeof(System.DateTime), true)));
                }
            }
            /// <summary>
            /// uni_negocio holds the int code and UnidadNegocio the text read from a separate
            /// column. The two keys differ only in spelling and case, so the exact string matters.
            /// </summary>
            public virtual int uni_negocio
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["uni_negocio"], typeof(int), true)));
                }
            }
            public virtual string UnidadNegocio
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["UnidadNegocio"], typeof(string), true)));
                }
            }
            public virtual int tipo
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["tipo"], typeof(int), true)));
                }
            }
            public virtual int tipoAnalisis
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["tipoAnalisis"], typeof(int), true)));
                }
            }
            public virtual int analisis
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["analisis"], typeof(int), true)));
                }
            }
            public virtual int codigoAnalisis
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["codigoAnalisis"], typeof(int), true)));
                }
            }
            public virtual string DescripAnalisis
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["DescripAnalisis"], typeof(string), true)));
                }
            }
            /// <summary>
            /// tipoAnalisis1 and tipoAnalisis2 are distinct int columns read separately from
            /// tipoAnalisis. Each has its own key and nothing here relates their values.
            /// </summary>
            public virtual int tipoAnalisis1
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["tipoAnalisis1"], typeof(int), true)));
                }
            }
            public virtual int tipoAnalisis2
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["tipoAnalisis2"], typeof(int), true)));
                }
            }
            /// <summary>
            /// DescripTipoAnalisis is the last column exposed. Any column the procedure returns
            /// beyond these properties is reachable only through the source's indexer by name.
            /// </summary>
            public virtual string DescripTipoAnalisis
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["DescripTipoAnalisis"], typeof(string), true)));
                }
            }
        }
        #endregion StiDataSource
    }
}
