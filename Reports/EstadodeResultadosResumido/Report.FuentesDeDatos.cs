/*
 * Defines two SQL data sources for a Stimulsoft report and the handlers that set their command
 * text. Each handler writes the SqlCommand of one stored-procedure source: the first passes the
 * report's mes, periodo and unegocio values as command parameters, and the second puts the
 * RutEmpresa value straight into the SQL string. The nested StiSqlSource subclasses give empty SQL
 * text in their constructors, so the command text comes from these handlers. Each typed property
 * reads one column of the source's current row by name and converts it with StiReport.ChangeType
 * to the property's declared type.
 */
namespace Reports {
    using System;
    using System.Drawing.Drawing2D;
    using System.Drawing.Imaging;
    using System.Drawing.Printing;
    using Stimulsoft.Base;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Export;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Chart;
    
    
    public partial class Report : Stimulsoft.Report.StiReport {
        
        
        /// <summary>
        /// Builds the call to sp_conEstadoResultadoResumido with three placeholders and fills the
        /// matching entries in the source's Parameters collection from report fields. The
        /// placeholders are bound by name, so each text in the command has to match a parameter
        /// entry. The report field values are copied at the moment this handler runs.
        /// </summary>
        public void Getsp_conEstadoResultadoResumido_SqlCommand(object sender, System.EventArgs e) {
            this.sp_conEstadoResultadoResumido.SqlCommand = "execute sp_conEstadoResultadoResumido @mes, @periodo, @unegocio";
            this.sp_conEstadoResultadoResumido.Parameters["@mes"].ParameterValue = this.mes;
            this.sp_conEstadoResultadoResumido.Parameters["@periodo"].ParameterValue = this.periodo;
            // Looks up this entry by the key "unegocio", without the @ prefix that the two entries
            // above use.
            this.sp_conEstadoResultadoResumido.Parameters["unegocio"].ParameterValue = this.unegocio;
        }
        
        /// <summary>
        /// Sets the command for sp_Registro_Sel by putting RutEmpresa inside a single-quoted SQL
        /// literal instead of using a parameter. A null result from ToString becomes an empty
        /// string through ??, which gives the literal ''. Each single quote in the value is
        /// doubled, so O'Brien becomes 'O''Brien' and the quote stays inside the literal instead of
        /// closing it.
        /// </summary>
        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e) {
            this.sp_Registro_Sel.SqlCommand = ("execute sp_Registro_Sel '" + (this.ToString(this.RutEmpresa) ?? "").Replace("'", "''") + "'");
        }
        
        /// <summary>
        /// Typed view of the rows returned by sp_conEstadoResultadoResumido. The connection is
        /// named "Conexión", and the name and alias are both the procedure name. The SQL text
        /// starts empty and is assigned by Getsp_conEstadoResultadoResumido_SqlCommand.
        /// </summary>
        public class sp_conEstadoResultadoResumidoDataSource : Stimulsoft.Report.Dictionary.StiSqlSource {
            
            public sp_conEstadoResultadoResumidoDataSource() : 
                    base("Conexión", "sp_conEstadoResultadoResumido", "sp_conEstadoResultadoResumido", "", true, false, 30) {
            }
            
            /// <summary>
            /// Every getter below follows the same pattern: it indexes the current row by column
            /// name, passes the raw value to StiReport.ChangeType with the target type, and casts
            /// the result to that type.
            /// </summary>
            public virtual string EERR {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["EERR"], typeof(string), true)));
                }
            }
            
            public virtual string descripcionEERR {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["descripcionEERR"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Converted to long rather than int, so the monthly amount keeps the full 64-bit range
            /// of the column.
            /// </summary>
            public virtual long saldoMes {
                get {
                    return ((long)(Stimulsoft.Report.StiReport.ChangeType(this["saldoMes"], typeof(long), true)));
                }
            }
            
            /// <summary>
            /// Also converted to long; it is read from a different column than saldoMes and is not
            /// derived from it here.
            /// </summary>
            public virtual long saldoAcumulado {
                get {
                    return ((long)(Stimulsoft.Report.StiReport.ChangeType(this["saldoAcumulado"], typeof(long), true)));
                }
            }
            
            public virtual string cuentaER {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["cuentaER"], typeof(string), true)));
                }
            }
            
            public virtual string descripcionER {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["descripcionER"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Read as int, unlike descTipoTotal below, which reads a separate text column.
            /// </summary>
            public virtual int codTipoTotal {
                get {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["codTipoTotal"], typeof(int), true)));
                }
            }
            
            public virtual string descTipoTotal {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["descTipoTotal"], typeof(string), true)));
                }
            }
        }
        
        /// <summary>
        /// Typed view of the single set of rows returned by sp_Registro_Sel. It uses the same
        /// "Conexión" connection, and its SQL text starts empty until Getsp_Registro_Sel_SqlCommand
        /// fills it in.
        /// </summary>
        public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource {
            
            public sp_Registro_SelDataSource() : 
                    base("Conexión", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30) {
            }
            
            /// <summary>
            /// Read as an int; the Comuna text further down comes from its own column and is not
            /// looked up from this value.
            /// </summary>
            public virtual int idcomuna {
                get {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["idcomuna"], typeof(int), true)));
                }
            }
            
            public virtual string empresa {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["empresa"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Read as int, while digemp below reads its companion column as a string, so the two
            /// have to be joined by the caller.
            /// </summary>
            public virtual int rutemp {
                get {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["rutemp"], typeof(int), true)));
                }
            }
            
            public virtual string digemp {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["digemp"], typeof(string), true)));
                }
            }
            
            public virtual string diremp {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["diremp"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Converted to int, like the other numeric company fields in this class.
            /// </summary>
            public virtual int regemp {
                get {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["regemp"], typeof(int), true)));
                }
            }
            
            public virtual string ciudad {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["ciudad"], typeof(string), true)));
                }
            }
            
            public virtual string fonemp1 {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["fonemp1"], typeof(string), true)));
                }
            }
            
            public virtual string faxemp1 {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["faxemp1"], typeof(string), true)));
                }
            }
            
            public virtual string emaemp {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["emaemp"], typeof(string), true)));
                }
            }
            
            public virtual string giremp {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["giremp"], typeof(string), true)));
                }
            }
            
            public virtual string codigo_postal {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["codigo_postal"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Converted to int, while giro and giremp are read as text from their own columns.
            /// </summary>
            public virtual int codigo_actividad {
                get {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["codigo_actividad"], typeof(int), true)));
                }
            }
            
            public virtual string nombre_rep {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["nombre_rep"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Read as int; dv_rep below supplies the matching string column, and rut_firmante is a
            /// separate string column.
            /// </summary>
            public virtual int rut_rep {
                get {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["rut_rep"], typeof(int), true)));
                }
            }
            
            public virtual string dv_rep {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["dv_rep"], typeof(string), true)));
                }
            }
            
            public virtual string giro {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["giro"], typeof(string), true)));
                }
            }
            
            public virtual string oficina_sii {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["oficina_sii"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Converted to System.DateTime. The value cannot be null, so whatever ChangeType
            /// returns for the column is unboxed to a DateTime.
            /// </summary>
            public virtual System.DateTime fecha_resol {
                get {
                    return ((System.DateTime)(Stimulsoft.Report.StiReport.ChangeType(this["fecha_resol"], typeof(System.DateTime), true)));
                }
            }
            
            /// <summary>
            /// Read as int and paired with fecha_resol above only by name; the code does not link
            /// the two.
            /// </summary>
            public virtual int numero_resol {
                get {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["numero_resol"], typeof(int), true)));
                }
            }
            
            public virtual string observaciones {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["observaciones"], typeof(string), true)));
                }
            }
            
            public virtual string nombre_fantasia {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["nombre_fantasia"], typeof(string), true)));
                }
            }
            
            public virtual string Comuna {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["Comuna"], typeof(string), true)));
                }
            }
            
            public virtual string rut_firmante {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["rut_firmante"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Converted to System.DateTime the same way as fecha_resol, but read from the
            /// fecha_resol_bol column.
            /// </summary>
            public virtual System.DateTime fecha_resol_bol {
                get {
                    return ((System.DateTime)(Stimulsoft.Report.StiReport.ChangeType(this["fecha_resol_bol"], typeof(System.DateTime), true)));
                }
            }
            
            /// <summary>
            /// Read as int from the numero_resol_bol column, separate from numero_resol.
            /// </summary>
            public virtual int numero_resol_bol {
                get {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["numero_resol_bol"], typeof(int), true)));
                }
            }
            
            public virtual string nombre_Acepta {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["nombre_Acepta"], typeof(string), true)));
                }
            }
            
            public virtual string pais {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["pais"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Read as a string like the other text columns, so any formatting in the stored value
            /// reaches the report unchanged.
            /// </summary>
            public virtual string num_legal {
                get {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["num_legal"], typeof(string), true)));
                }
            }
        }
    }
}
