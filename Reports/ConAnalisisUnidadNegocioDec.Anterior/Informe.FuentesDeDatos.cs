/*
 * Supplies a Stimulsoft report with two stored-procedure data sources and the handlers that write
 * their command text. Getsp_Registro_Sel_SqlCommand builds the call for the company record from
 * RutEmpresa. Getsp_conAnalisisUnidad_SqlCommand builds the call for the detail rows from the
 * date, unit and account bounds held on the report. Each nested data source class is an
 * StiSqlSource over the same named connection, and its command text starts empty, so a query runs
 * with the text its handler assigns. Their properties expose the current row's columns as typed
 * values by converting each raw cell with StiReport.ChangeType.
 */
namespace Reports
{
    #region Using
    using System;
    using System.Drawing.Printing;
    using System.Xml.Serialization;
    using System.Collections.Generic;
    
    using Stimulsoft.Base;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Design;
    using Stimulsoft.Report.Events;
    using Stimulsoft.Report.Engine;
    using Stimulsoft.Report.Print;
    using Stimulsoft.Report.Components;
    #endregion Using
    
    /// <summary>
    /// Summary description for ConAnalisisUnidadNegocioRDec.
    /// </summary>
    public partial class Informe : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Builds the command by appending the report's RutEmpresa value, as rendered by the
        /// report's ToString, to the procedure name. For a RutEmpresa of 76123456 the text is
        /// "execute sp_Registro_Sel 76123456". The value travels inside the text, and no parameter
        /// values are set on this source.
        /// </summary>
        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
        {
            this.sp_Registro_Sel.SqlCommand = (string)((("execute sp_Registro_Sel " + this.ToString(this.RutEmpresa))));
        }
        public void Getsp_conAnalisisUnidad_SqlCommand(object sender, System.EventArgs e)
        {
            this.sp_conAnalisisUnidad.SqlCommand = (string)((((((("execute sp_conAnalisisUnidad @fecini, @fecfin, " + this.ToString(this.UNIDADINI)) 
                        + " ," + this.ToString(this.UNIDADFIN)) 
                        + ","  + this.ToString(this.CTAINI)) 
                        + ", " + this.ToString(this.CTAFIN)))));
            // These named lookups rely on the data source having parameters with exactly these six
            // names. The two date values come from the report's FECINI and FECFIN.
            this.sp_conAnalisisUnidad.Parameters["@fecini"].ParameterValue = this.FECINI;
            this.sp_conAnalisisUnidad.Parameters["@fecfin"].ParameterValue = this.FECFIN;
            // These four parameters get fixed full-range values: 0 to 999999 for units and 0 to
            // 99999999 for accounts. The values do not depend on UNIDADINI through CTAFIN. The
            // command text above names only @fecini and @fecfin, so the procedure's unit and
            // account arguments are the literals built there.
            this.sp_conAnalisisUnidad.Parameters["@uninegini"].ParameterValue = ((int)(0));
            this.sp_conAnalisisUnidad.Parameters["@uninegfin"].ParameterValue = ((int)(999999));
            this.sp_conAnalisisUnidad.Parameters["@ctaini"].ParameterValue = ((int)(0));
            this.sp_conAnalisisUnidad.Parameters["@ctafin"].ParameterValue = ((int)(99999999));
        }
        
        /// <summary>
        /// Typed view of the company record returned by sp_Registro_Sel. Every property reads one
        /// column of the current row by name, so each column name string must match the procedure's
        /// result set exactly.
        /// </summary>
        public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            
            /// <summary>
            /// Binds to the procedure through the named connection with empty command text, which
            /// Getsp_Registro_Sel_SqlCommand fills in. The trailing StiSqlSource constructor
            /// arguments set connect-on-start to true, reconnect-on-each-row to false and a command
            /// timeout of 30 seconds.
            /// </summary>
            public sp_Registro_SelDataSource() : 
                    base("ConexiónPeldarexAlremex", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
            {
            }
            
            /// <summary>
            /// Reads the idcomuna cell of the current row and converts it to int with
            /// StiReport.ChangeType. The remaining properties follow the same read-then-convert
            /// pattern, each with its own column name and target type.
            /// </summary>
            public virtual int idcomuna
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["idcomuna"], typeof(int), true)));
                }
            }
            
            public virtual string empresa
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["empresa"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// rutemp is read as an int, while its companion digemp below is read as a string, so
            /// the two values arrive as separate fields rather than one combined value.
            /// </summary>
            public virtual int rutemp
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["rutemp"], typeof(int), true)));
                }
            }
            
            public virtual string digemp
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["digemp"], typeof(string), true)));
                }
            }
            
            public virtual string diremp
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["diremp"], typeof(string), true)));
                }
            }
            
            public virtual int regemp
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["regemp"], typeof(int), true)));
                }
            }
            
            public virtual string ciudad
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["ciudad"], typeof(string), true)));
                }
            }
            
            public virtual string fonemp1
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["fonemp1"], typeof(string), true)));
                }
            }
            
            public virtual string faxemp1
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["faxemp1"], typeof(string), true)));
                }
            }
            
            public virtual string emaemp
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["emaemp"], typeof(string), true)));
                }
            }
            
            public virtual string giremp
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["giremp"], typeof(string), true)));
                }
            }
            
            public virtual string codigo_postal
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["codigo_postal"], typeof(string), true)));
                }
            }
            
            public virtual int codigo_actividad
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["codigo_actividad"], typeof(int), true)));
                }
            }
            
            public virtual string nombre_rep
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["nombre_rep"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// rut_rep and dv_rep mirror the rutemp and digemp pair for a second person, again as
            /// an int column and a separate string column.
            /// </summary>
            public virtual int rut_rep
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["rut_rep"], typeof(int), true)));
                }
            }
            
            public virtual string dv_rep
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["dv_rep"], typeof(string), true)));
                }
            }
            
            public virtual string giro
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["giro"], typeof(string), true)));
                }
            }
            
            public virtual string oficina_sii
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["oficina_sii"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Converted to DateTime, so the fecha_resol column must hold a value that ChangeType
            /// can convert to a date.
            /// </summary>
            public virtual System.DateTime fecha_resol
            {
                get
                {
                    return ((System.DateTime)(StiReport.ChangeType(this["fecha_resol"], typeof(System.DateTime), true)));
                }
            }
            
            public virtual int numero_resol
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["numero_resol"], typeof(int), true)));
                }
            }
            
            public virtual string observaciones
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["observaciones"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Comuna is a column distinct from idcomuna above, read by its own name as a string.
            /// </summary>
            public virtual string Comuna
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["Comuna"], typeof(string), true)));
                }
            }
            
            public virtual string nombre_fantasia
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["nombre_fantasia"], typeof(string), true)));
                }
            }
        }
        
        /// <summary>
        /// Typed view of the rows of sp_conAnalisisUnidad. It exposes voucher, account, amount,
        /// document and analysis fields per row, with the same by-name conversion as the company
        /// source.
        /// </summary>
        public class sp_conAnalisisUnidadDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            
            /// <summary>
            /// Uses the same connection, timeout and connection flags as sp_Registro_SelDataSource.
            /// Its command text and its six parameter values are set by
            /// Getsp_conAnalisisUnidad_SqlCommand.
            /// </summary>
            public sp_conAnalisisUnidadDataSource() : 
                    base("ConexiónPeldarexAlremex", "sp_conAnalisisUnidad", "sp_conAnalisisUnidad", "", true, false, 30)
            {
            }
            
            public virtual string TipoComprobante
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["TipoComprobante"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// numero and num_docto convert to long rather than int, which gives room for values
            /// beyond int's range.
            /// </summary>
            public virtual long numero
            {
                get
                {
                    return ((long)(StiReport.ChangeType(this["numero"], typeof(long), true)));
                }
            }
            
            public virtual string cuenta
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["cuenta"], typeof(string), true)));
                }
            }
            
            public virtual int linea
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["linea"], typeof(int), true)));
                }
            }
            
            public virtual string NombreCuenta
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["NombreCuenta"], typeof(string), true)));
                }
            }
            
            public virtual int clasificacion
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["clasificacion"], typeof(int), true)));
                }
            }
            
            public virtual System.DateTime fecha
            {
                get
                {
                    return ((System.DateTime)(StiReport.ChangeType(this["fecha"], typeof(System.DateTime), true)));
                }
            }
            
            /// <summary>
            /// debe and haber convert to decimal, which keeps the monetary amounts exact rather
            /// than approximated as binary floating point would.
            /// </summary>
            public virtual decimal debe
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["debe"], typeof(decimal), true)));
                }
            }
            
            public virtual decimal haber
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["haber"], typeof(decimal), true)));
                }
            }
            
            public virtual string glosa_linea
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["glosa_linea"], typeof(string), true)));
                }
            }
            
            public virtual int ctacte
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["ctacte"], typeof(int), true)));
                }
            }
            
            public virtual int tipo_docto
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["tipo_docto"], typeof(int), true)));
                }
            }
            
            public virtual long num_docto
            {
                get
                {
                    return ((long)(StiReport.ChangeType(this["num_docto"], typeof(long), true)));
                }
            }
            
            /// <summary>
            /// vencimiento converts to DateTime like fecha, so its column must likewise hold a
            /// value convertible to a date.
            /// </summary>
            public virtual System.DateTime vencimiento
            {
                get
                {
                    return ((System.DateTime)(StiReport.ChangeType(this["vencimiento"], typeof(System.DateTime), true)));
                }
            }
            
            /// <summary>
            /// uni_negocio is an int column and UnidadNegocio a string column. Despite their
            /// similar names they are read from distinct columns.
            /// </summary>
            public virtual int uni_negocio
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["uni_negocio"], typeof(int), true)));
                }
            }
            
            public virtual string UnidadNegocio
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["UnidadNegocio"], typeof(string), true)));
                }
            }
            
            public virtual int tipo
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["tipo"], typeof(int), true)));
                }
            }
            
            /// <summary>
            /// tipoAnalisis, analisis and codigoAnalisis are three separate int columns, and
            /// DescripAnalisis carries the matching text as a string.
            /// </summary>
            public virtual int tipoAnalisis
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["tipoAnalisis"], typeof(int), true)));
                }
            }
            
            public virtual int analisis
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["analisis"], typeof(int), true)));
                }
            }
            
            public virtual string DescripAnalisis
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["DescripAnalisis"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Expr1 is read by that exact column name, so the procedure's result must keep a
            /// column called Expr1 for this accessor to find it.
            /// </summary>
            public virtual int Expr1
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["Expr1"], typeof(int), true)));
                }
            }
            
            /// <summary>
            /// Like every property in both classes it is virtual, so a subclass can override how
            /// this column is read or converted.
            /// </summary>
            public virtual int codigoAnalisis
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["codigoAnalisis"], typeof(int), true)));
                }
            }
        }
    }
}
