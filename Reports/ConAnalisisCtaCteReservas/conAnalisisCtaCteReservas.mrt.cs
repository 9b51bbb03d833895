/*
 * Defines two typed row views over stored-procedure data sources and the handlers that build the
 * SQL each source runs. Before a source executes, its handler writes a command text that calls the
 * procedure. Some report values go into that text as quoted literals, and the rest are bound as
 * named parameters. Once rows come back, the nested classes expose each column of the current row
 * as a typed property by looking it up by name in the source and converting it. The two sources
 * are independent, and neither handler reads the other's results.
 */
namespace Reports
{
    using Stimulsoft.Controls;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;
    using System;
    
    
    public partial class Report : Stimulsoft.Report.StiReport
    {
        
        /// <summary>
        /// Typed view over the rows of the sp_conAnalisisCtaCte procedure; every property reads one
        /// column of the row the source is currently positioned on.
        /// </summary>
        public class sp_conAnalisisCtaCteDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            
            /// <summary>
            /// Passes the connection name, the source name and alias, an empty command text and a
            /// trailing 100 to StiSqlSource; the empty text is replaced at run time by
            /// Getsp_conAnalisisCtaCte_SqlCommand, which assigns SqlCommand on
            /// sp_conAnalisisCtaCte.
            /// </summary>
            public sp_conAnalisisCtaCteDataSource() : 
                    base("ConexiónPeldarexAlremex", "sp_conAnalisisCtaCte", "sp_conAnalisisCtaCte", "", true, false, 100)
            {
            }
            
            /// <summary>
            /// Pattern shared by every property below: the indexer fetches the column by its exact
            /// name, StiReport.ChangeType converts it to the declared type with its third argument
            /// set to true, and the outer cast unboxes the result. The string key must match the
            /// column name the procedure returns, so renaming a column there means changing the
            /// string here too.
            /// </summary>
            public virtual string TipoComprobante
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["TipoComprobante"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// The (int) cast on an object only succeeds on a boxed int, so this relies on
            /// ChangeType returning exactly that type for whatever the column holds.
            /// </summary>
            public virtual int numero
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["numero"], typeof(int), true)));
                }
            }
            
            public virtual string cuenta
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["cuenta"], typeof(string), true)));
                }
            }
            
            public virtual string NombreCuenta
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["NombreCuenta"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// This is the column of the current row; the identically named value spliced into the
            /// command in Getsp_conAnalisisCtaCte_SqlCommand is a member of Report itself, since an
            /// instance property of this nested class cannot be reached unqualified from there.
            /// </summary>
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
            /// debe and haber are read as decimal, so arithmetic on them avoids binary rounding:
            /// 1500.10 minus 200.05 yields exactly 1300.05.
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
            
            public virtual int ctacte
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["ctacte"], typeof(int), true)));
                }
            }
            
            public virtual string digcte
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["digcte"], typeof(string), true)));
                }
            }
            
            public virtual string nomcte
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["nomcte"], typeof(string), true)));
                }
            }
            
            public virtual int tipo_docto
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["tipo_docto"], typeof(int), true)));
                }
            }
            
            public virtual string NombreDocto
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["NombreDocto"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// num_docto is the only long column in this source, so ChangeType must hand back a
            /// boxed long for this cast to succeed; the other whole-number columns are unboxed as
            /// int.
            /// </summary>
            public virtual long num_docto
            {
                get
                {
                    return ((long)(StiReport.ChangeType(this["num_docto"], typeof(long), true)));
                }
            }
            
            public virtual System.DateTime vencimiento
            {
                get
                {
                    return ((System.DateTime)(StiReport.ChangeType(this["vencimiento"], typeof(System.DateTime), true)));
                }
            }
            
            public virtual string glosa_linea
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["glosa_linea"], typeof(string), true)));
                }
            }
            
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
            
            public virtual int linea
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["linea"], typeof(int), true)));
                }
            }
            
            public virtual decimal saldo_docto
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["saldo_docto"], typeof(decimal), true)));
                }
            }
            
            public virtual int Tipo
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["Tipo"], typeof(int), true)));
                }
            }
            
            public virtual string alias_doc
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["alias_doc"], typeof(string), true)));
                }
            }
            
            public virtual string sistema
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["sistema"], typeof(string), true)));
                }
            }
            
            public virtual string tooltipdoc
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["tooltipdoc"], typeof(string), true)));
                }
            }
            
            public virtual string descripcion
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["descripcion"], typeof(string), true)));
                }
            }
        }
        
        /// <summary>
        /// Typed view over the rows of sp_Registro_Sel, read the same way as the account-analysis
        /// source: each property converts one named column of the current row.
        /// </summary>
        public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            
            /// <summary>
            /// Same base call as the other source, with the same connection name and an empty
            /// command text that Getsp_Registro_Sel_SqlCommand sets, but 30 in the last position
            /// instead of 100.
            /// </summary>
            public sp_Registro_SelDataSource() : 
                    base("ConexiónPeldarexAlremex", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
            {
            }
            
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
            /// fecha_resol is the one DateTime column in this source; like every other property it
            /// is unboxed to a non-nullable type.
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
        /// Ignores sender and e. It replaces the whole command text of sp_conAnalisisCtaCte and
        /// then loads seven named parameters, so it has to run before that source executes for its
        /// values to take effect.
        /// </summary>
        public void Getsp_conAnalisisCtaCte_SqlCommand(object sender, System.EventArgs e)
        {
            // Arguments are positional, so their order has to match the procedure's parameter
            // list: six named placeholders, three quoted literals, then @betaCtaCte. Each literal
            // goes through this.ToString and has every apostrophe doubled, so a value a'b becomes
            // 'a''b' and the literal still closes where intended. With SoloSaldo as S, UNINEGINI
            // as 3 and clasificacion as 1, the tail reads @ctafin,'S','3','1', @betaCtaCte.
            sp_conAnalisisCtaCte.SqlCommand = "execute sp_conAnalisisCtaCte @fecini, @fecfin, @ctacteini, @ctactefin, @ctaini, @ctafin," +
                    "'" + this.ToString(SoloSaldo).Replace("'", "''") + "'," +
                    "'" + this.ToString(UNINEGINI).Replace("'", "''") + "'," +
                    "'" + this.ToString(clasificacion).Replace("'", "''") + "', @betaCtaCte";
            // Values are assigned after the command text is built. Each name looked up here must
            // match both a placeholder in the text and an entry already present in the Parameters
            // collection, and each report value is handed over through ParameterValue rather than
            // written into the text.
            this.sp_conAnalisisCtaCte.Parameters["@fecini"].ParameterValue = FECINI;
            this.sp_conAnalisisCtaCte.Parameters["@fecfin"].ParameterValue = FECFIN;
            // The ctacte range is bound from RUTINI and RUTFIN, and the account range from CTAINI
            // and CTAFIN; keep each pair in step with its placeholders if either side is renamed.
            this.sp_conAnalisisCtaCte.Parameters["@ctacteini"].ParameterValue = RUTINI;
            this.sp_conAnalisisCtaCte.Parameters["@ctactefin"].ParameterValue = RUTFIN;
            this.sp_conAnalisisCtaCte.Parameters["@ctaini"].ParameterValue = CTAINI;
            this.sp_conAnalisisCtaCte.Parameters["@ctafin"].ParameterValue = CTAFIN;
            // @betaCtaCte is the last placeholder in the text, and that position, not the order of
            // these assignments, decides which procedure argument it fills.
            this.sp_conAnalisisCtaCte.Parameters["@betaCtaCte"].ParameterValue = betaCtaCte;
        }
        
        /// <summary>
        /// Builds the register source's command with a single quoted argument taken from
        /// RutEmpresa; unlike the other handler it binds no named parameters, so the whole call
        /// lives in the text.
        /// </summary>
        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
        {
            // RutEmpresa goes through this.ToString and apostrophe doubling, so a value 76543210
            // yields execute sp_Registro_Sel '76543210', passing it as a string literal even when
            // it holds only digits.
            sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel '" + this.ToString(RutEmpresa).Replace("'", "''") + "'";
        }
    }
}
