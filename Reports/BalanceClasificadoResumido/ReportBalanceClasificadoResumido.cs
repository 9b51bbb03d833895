/*
 * Defines the report's data side: four stored-procedure SQL sources and the handlers that build
 * their command text. The balance procedures for Activos, Pasivos and Resultado share the report
 * values mes, periodo and unegocio, which the handlers copy into the named parameters @mes,
 * @periodo and @unegocio. sp_Registro_Sel does not use parameters. Its handler builds the command
 * by appending RutEmpresa as a quoted literal. Each nested data source class exposes the columns
 * of the current row as typed properties. Report expressions can then read values such as saldoMes
 * without converting them.
 */
namespace Reports
{
    using System;
    using System.Collections.Generic;
    using System.Drawing.Printing;
    using System.Resources;
    using System.Windows.Forms;
    using Stimulsoft.Base;
    using Stimulsoft.Base.Context;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Document;
    using Stimulsoft.Report.Export;
    using Stimulsoft.Report.Mobile;
    
    
    public partial class Report : Stimulsoft.Report.StiReport
    {
        
        public void Getsp_conBalanceClasResActivos_SqlCommand(object sender, System.EventArgs e)
        {
            // The placeholders in the command are positional and must stay in the order mes,
            // periodo, unegocio to line up with the procedure's arguments. The Parameters property
            // is reached through a cast to the StiDataSource base type.
            this.sp_conBalanceClasResActivos.SqlCommand = "execute sp_conBalanceClasResActivos @mes, @periodo, @unegocio";
            ((Stimulsoft.Report.Dictionary.StiDataSource)(this.sp_conBalanceClasResActivos)).Parameters["@mes"].ParameterValue = this.mes;
            ((Stimulsoft.Report.Dictionary.StiDataSource)(this.sp_conBalanceClasResActivos)).Parameters["@periodo"].ParameterValue = this.periodo;
            ((Stimulsoft.Report.Dictionary.StiDataSource)(this.sp_conBalanceClasResActivos)).Parameters["@unegocio"].ParameterValue = this.unegocio;
        }
        
        /// <summary>
        /// Same steps as the Activos handler, aimed at the Pasivos procedure and using the same
        /// three report values. Both sections of the balance are therefore always queried for the
        /// same month, period and unit.
        /// </summary>
        public void Getsp_conBalanceClasResPasivos_SqlCommand(object sender, System.EventArgs e)
        {
            this.sp_conBalanceClasResPasivos.SqlCommand = "execute sp_conBalanceClasResPasivos @mes, @periodo, @unegocio";
            ((Stimulsoft.Report.Dictionary.StiDataSource)(this.sp_conBalanceClasResPasivos)).Parameters["@mes"].ParameterValue = this.mes;
            ((Stimulsoft.Report.Dictionary.StiDataSource)(this.sp_conBalanceClasResPasivos)).Parameters["@periodo"].ParameterValue = this.periodo;
            ((Stimulsoft.Report.Dictionary.StiDataSource)(this.sp_conBalanceClasResPasivos)).Parameters["@unegocio"].ParameterValue = this.unegocio;
        }
        
        /// <summary>
        /// Builds the command for sp_Registro_Sel by text concatenation instead of named
        /// parameters. The single argument is RutEmpresa turned into text.
        /// </summary>
        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
        {
            // The report's ToString helper converts RutEmpresa to a string. The result may be null
            // or empty, and the next line handles that case separately.
            string rut = this.ToString(this.RutEmpresa);
            // When rut is null or empty, nothing follows the procedure name except a trailing
            // space, so the procedure runs with no argument. Otherwise the value is wrapped in
            // single quotes and each embedded quote is doubled. For example, ab'c becomes 'ab''c',
            // giving execute sp_Registro_Sel 'ab''c'.
            this.sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel " + (string.IsNullOrEmpty(rut) ? rut : "'" + rut.Replace("'", "''") + "'");
        }
        
        /// <summary>
        /// Sets up the Resultado procedure the same way as Activos and Pasivos, with the same three
        /// report values. All three balance queries therefore cover the same month, period and
        /// unit.
        /// </summary>
        public void Getsp_conBalanceClasResResultado_SqlCommand(object sender, System.EventArgs e)
        {
            this.sp_conBalanceClasResResultado.SqlCommand = "execute sp_conBalanceClasResResultado @mes, @periodo, @unegocio";
            ((Stimulsoft.Report.Dictionary.StiDataSource)(this.sp_conBalanceClasResResultado)).Parameters["@mes"].ParameterValue = this.mes;
            ((Stimulsoft.Report.Dictionary.StiDataSource)(this.sp_conBalanceClasResResultado)).Parameters["@periodo"].ParameterValue = this.periodo;
            ((Stimulsoft.Report.Dictionary.StiDataSource)(this.sp_conBalanceClasResResultado)).Parameters["@unegocio"].ParameterValue = this.unegocio;
        }
        
        /// <summary>
        /// Typed view of the rows returned by sp_conBalanceClasResActivos. Each property reads its
        /// column from the row the source is currently positioned on. The value is converted with
        /// StiReport.ChangeType to the declared type and then cast. The column names in the indexer
        /// must match the procedure's result set exactly.
        /// </summary>
        public class sp_conBalanceClasResActivosDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            
            /// <summary>
            /// Registers the source under the connection named Conexión, using the procedure name
            /// as both name and alias. The command text starts empty and is filled by
            /// Getsp_conBalanceClasResActivos_SqlCommand.
            /// </summary>
            public sp_conBalanceClasResActivosDataSource() : 
                    base("Conexión", "sp_conBalanceClasResActivos", "sp_conBalanceClasResActivos", "", true, false, 30)
            {
            }
            
            /// <summary>
            /// Reads the cuenta column as text. Columns come back as plain objects, so each
            /// property in these classes goes through ChangeType before its cast.
            /// </summary>
            public virtual string cuenta
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["cuenta"], typeof(string), true)));
                }
            }
            
            public virtual string descripcion
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["descripcion"], typeof(string), true)));
                }
            }
            
            public virtual string EERR
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["EERR"], typeof(string), true)));
                }
            }
            
            public virtual string descripcionEERR
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["descripcionEERR"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Numeric balance for the month, converted to decimal. If ChangeType cannot produce a
            /// decimal from the stored value, the explicit cast throws an exception.
            /// </summary>
            public virtual decimal saldoMes
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["saldoMes"], typeof(decimal), true)));
                }
            }
            
            /// <summary>
            /// Accumulated balance, read the same way as saldoMes but from the saldoAcumulado
            /// column.
            /// </summary>
            public virtual decimal saldoAcumulado
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["saldoAcumulado"], typeof(decimal), true)));
                }
            }
        }
        
        /// <summary>
        /// Row accessor for sp_conBalanceClasResPasivos. Its columns mirror the Activos source:
        /// four text columns and two decimal balances. Both sides of the balance can therefore be
        /// laid out with the same fields.
        /// </summary>
        public class sp_conBalanceClasResPasivosDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            
            /// <summary>
            /// Bound to the same Conexión connection as the other sources. Its command text is set
            /// by Getsp_conBalanceClasResPasivos_SqlCommand.
            /// </summary>
            public sp_conBalanceClasResPasivosDataSource() : 
                    base("Conexión", "sp_conBalanceClasResPasivos", "sp_conBalanceClasResPasivos", "", true, false, 30)
            {
            }
            
            public virtual string cuenta
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["cuenta"], typeof(string), true)));
                }
            }
            
            public virtual string descripcion
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["descripcion"], typeof(string), true)));
                }
            }
            
            public virtual string EERR
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["EERR"], typeof(string), true)));
                }
            }
            
            public virtual string descripcionEERR
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["descripcionEERR"], typeof(string), true)));
                }
            }
            
            public virtual decimal saldoMes
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["saldoMes"], typeof(decimal), true)));
                }
            }
            
            public virtual decimal saldoAcumulado
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["saldoAcumulado"], typeof(decimal), true)));
                }
            }
        }
        
        /// <summary>
        /// Row accessor for sp_Registro_Sel, exposing the header data for the report. The columns
        /// are a mix of text, int and DateTime, each converted with ChangeType before its cast.
        /// </summary>
        public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            
            /// <summary>
            /// Its command text is filled in by Getsp_Registro_Sel_SqlCommand from RutEmpresa
            /// rather than through parameters.
            /// </summary>
            public sp_Registro_SelDataSource() : 
                    base("Conexión", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
            {
            }
            
            /// <summary>
            /// Integer columns such as idcomuna go through ChangeType to int. A value that cannot
            /// become an int makes the cast fail.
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
            /// rutemp is numeric, while its companion digemp is read separately as text. Any
            /// display that joins them has to combine the two values itself.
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
            /// rut_rep is an int paired with the text column dv_rep. This follows the same split as
            /// rutemp and digemp.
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
            /// fecha_resol is converted to DateTime. Callers receive a DateTime value and format it
            /// themselves.
            /// </summary>
            public virtual DateTime fecha_resol
            {
                get
                {
                    return ((DateTime)(StiReport.ChangeType(this["fecha_resol"], typeof(DateTime), true)));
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
            
            public virtual string nombre_fantasia
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["nombre_fantasia"], typeof(string), true)));
                }
            }
            
            public virtual string Comuna
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["Comuna"], typeof(string), true)));
                }
            }
            
            public virtual string rut_firmante
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["rut_firmante"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// fecha_resol_bol and numero_resol_bol repeat the DateTime and int pair used by
            /// fecha_resol and numero_resol, but read from separate columns.
            /// </summary>
            public virtual DateTime fecha_resol_bol
            {
                get
                {
                    return ((DateTime)(StiReport.ChangeType(this["fecha_resol_bol"], typeof(DateTime), true)));
                }
            }
            
            public virtual int numero_resol_bol
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["numero_resol_bol"], typeof(int), true)));
                }
            }
            
            public virtual string nombre_Acepta
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["nombre_Acepta"], typeof(string), true)));
                }
            }
            
            public virtual string pais
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["pais"], typeof(string), true)));
                }
            }
            
            public virtual string num_legal
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["num_legal"], typeof(string), true)));
                }
            }
        }
        
        /// <summary>
        /// Row accessor for sp_conBalanceClasResResultado. It has fewer columns than the asset and
        /// liability sources: a description and the two balances, with no cuenta or EERR columns.
        /// Report text that expects cuenta cannot bind to this source.
        /// </summary>
        public class sp_conBalanceClasResResultadoDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            
            public sp_conBalanceClasResResultadoDataSource() : 
                    base("Conexión", "sp_conBalanceClasResResultado", "sp_conBalanceClasResResultado", "", true, false, 30)
            {
            }
            
            public virtual string descripcion
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["descripcion"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Month and accumulated amounts use the same decimal conversion as the other balance
            /// sources, so totals can be compared across the three queries.
            /// </summary>
            public virtual decimal saldoMes
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["saldoMes"], typeof(decimal), true)));
                }
            }
            
            public virtual decimal saldoAcumulado
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["saldoAcumulado"], typeof(decimal), true)));
                }
            }
        }
    }
}
