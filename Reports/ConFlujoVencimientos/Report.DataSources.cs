// Report "Flujo de Vencimientos de Documentos": the data sources its handlers read (the company's trade name and the
// open documents of sp_conFlujoVencimientos, Database/Empresa.sql) and their SqlCommand handlers, absent from the report's other pieces.
using System;
using Stimulsoft.Report;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            /// <summary>
            /// The command text is empty here. "Conexión" names the database that
            /// InitializeComponent registers, and the real execute statement is set later by the
            /// Connecting handler.
            /// </summary>
            public sp_Registro_SelDataSource() : base("Conexión", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
            {
            }

            public virtual string nombre_fantasia
            {
                get
                {
                    // Reads the current row's column by name, so this string must match the
                    // StiDataColumn name added in InitializeComponent.
                    return ((string)(StiReport.ChangeType(this["nombre_fantasia"], typeof(string), true)));
                }
            }
        }

        /// <summary>One row per open document: its balance at FECINI and the column of its due date (vencido, tramo1..6).</summary>
        public class sp_conAnalisisCtaCteDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            /// <summary>
            /// DataBand1 and DataBand2 bind to the name "sp_conAnalisisCtaCte", which is why it
            /// stays even though the command runs sp_conFlujoVencimientos. Renaming it here alone
            /// would unbind both pages.
            /// </summary>
            public sp_conAnalisisCtaCteDataSource() : base("Conexión", "sp_conAnalisisCtaCte", "sp_conAnalisisCtaCte", "", true, false, 30)
            {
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

            public virtual int rut
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["rut"], typeof(int), true)));
                }
            }

            public virtual string dv
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["dv"], typeof(string), true)));
                }
            }

            public virtual string nomcte
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["nomcte"], typeof(string), true)));
                }
            }

            public virtual string alias_doc
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["alias_doc"], typeof(string), true)));
                }
            }

            public virtual string nomdoc
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["nomdoc"], typeof(string), true)));
                }
            }

            public virtual long numero
            {
                get
                {
                    return ((long)(StiReport.ChangeType(this["numero"], typeof(long), true)));
                }
            }

            public virtual System.DateTime fechaven
            {
                get
                {
                    return ((System.DateTime)(StiReport.ChangeType(this["fechaven"], typeof(System.DateTime), true)));
                }
            }

            public virtual string glosa_linea
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["glosa_linea"], typeof(string), true)));
                }
            }

            public virtual int tipo
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["tipo"], typeof(int), true)));
                }
            }

            public virtual decimal saldo
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["saldo"], typeof(decimal), true)));
                }
            }

            /// <summary>
            /// Six tramo columns are read back, while the command passes only five values, T1 to
            /// T5.
            /// </summary>
            public virtual decimal tramo1
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["tramo1"], typeof(decimal), true)));
                }
            }

            public virtual decimal tramo2
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["tramo2"], typeof(decimal), true)));
                }
            }

            public virtual decimal tramo3
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["tramo3"], typeof(decimal), true)));
                }
            }

            public virtual decimal tramo4
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["tramo4"], typeof(decimal), true)));
                }
            }

            public virtual decimal tramo5
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["tramo5"], typeof(decimal), true)));
                }
            }

            public virtual decimal tramo6
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["tramo6"], typeof(decimal), true)));
                }
            }

            public virtual decimal vencido
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["vencido"], typeof(decimal), true)));
                }
            }
        }

        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
        {
            // RutEmpresa is passed through a placeholder and a parameter value rather than being
            // concatenated into the statement text.
            this.sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel @rutemp";
            this.sp_Registro_Sel.Parameters["@rutemp"].ParameterValue = RutEmpresa;
        }

        /// <summary>
        /// Uses the same Connecting pattern for the document query. Every variable it reads must be
        /// set before rendering, or the defaults from InitializeComponent apply: FECINI is Today,
        /// accounts run "0" to "99999999", RUTs run "0" to "999999999" and each of T1 to T5 is 30.
        /// </summary>
        public void Getsp_conAnalisisCtaCte_SqlCommand(object sender, System.EventArgs e)
        {
            // Arguments in the execute statement are positional, so their order must follow the
            // procedure's declared parameters. The placeholder names only tie each value to its
            // entry in Parameters.
            this.sp_conAnalisisCtaCte.SqlCommand = "execute sp_conFlujoVencimientos @fecha, @ctaini, @ctafin, @ctacteini, @ctactefin, @t1, @t2, @t3, @t4, @t5";
            this.sp_conAnalisisCtaCte.Parameters["@fecha"].ParameterValue = FECINI;
            this.sp_conAnalisisCtaCte.Parameters["@ctaini"].ParameterValue = CTAINI;
            this.sp_conAnalisisCtaCte.Parameters["@ctafin"].ParameterValue = CTAFIN;
            // The @ctacteini/@ctactefin range is filled from the RUT bounds RUTINI and RUTFIN;
            // there are no separate variables for it.
            this.sp_conAnalisisCtaCte.Parameters["@ctacteini"].ParameterValue = RUTINI;
            this.sp_conAnalisisCtaCte.Parameters["@ctactefin"].ParameterValue = RUTFIN;
            // T1 to T5 go to @t1 to @t5 one for one. With the defaults, all five are 30.
            this.sp_conAnalisisCtaCte.Parameters["@t1"].ParameterValue = T1;
            this.sp_conAnalisisCtaCte.Parameters["@t2"].ParameterValue = T2;
            this.sp_conAnalisisCtaCte.Parameters["@t3"].ParameterValue = T3;
            this.sp_conAnalisisCtaCte.Parameters["@t4"].ParameterValue = T4;
            this.sp_conAnalisisCtaCte.Parameters["@t5"].ParameterValue = T5;
        }
    }
}
