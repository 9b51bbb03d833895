/*
 * Declares typed data sources for four stored procedures and the handlers that set up their calls
 * for a report whose procedures are named for classified detailed balance assets, liabilities,
 * results and a company register. Each source starts with empty command text, and its matching
 * handler later fills in the execute statement and parameter values taken from report members.
 * Rows are then read through typed properties that convert each named column of the current row
 * with StiReport.ChangeType. The asset, liability and result sources share the same three
 * parameters, so they are filtered by the same values, while the register source embeds one quoted
 * literal.
 */
using System;
using Stimulsoft.Base;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
    /// <summary>
    /// Source for the asset procedure, with six row properties: four text columns and two decimal
    /// balances.
    /// </summary>
    public class sp_conBalanceClasDetActivosDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
    {
            /// <summary>
            /// Passes an empty command string to the base constructor, so the source has no usable
            /// query until Getsp_conBalanceClasDetActivos_SqlCommand assigns one.
            /// </summary>
            public sp_conBalanceClasDetActivosDataSource() : base("Conexión", "sp_conBalanceClasDetActivos", "sp_conBalanceClasDetActivos", "", true, false, 30)
            {
            }
            
			/// <summary>
			/// Each property reads the column with the same name from the current row, so the key
			/// string must match the column name returned by the procedure exactly.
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
			/// The balance columns are converted to decimal rather than cast directly, so the value
			/// type the provider returns does not need to be decimal itself.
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

    /// <summary>
    /// Has the same column layout as the asset source but is bound to the liability procedure, so
    /// report components can use either one with identical field names.
    /// </summary>
    public class sp_conBalanceClasDetPasivosDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
    {
            /// <summary>
            /// Command text starts empty here as well and is filled by
            /// Getsp_conBalanceClasDetPasivos_SqlCommand.
            /// </summary>
            public sp_conBalanceClasDetPasivosDataSource() : base("Conexión", "sp_conBalanceClasDetPasivos", "sp_conBalanceClasDetPasivos", "", true, false, 30)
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
    /// Exposes the register procedure's row as integer, text and date properties, read by column
    /// name like the balance sources.
    /// </summary>
    public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
    {
            public sp_Registro_SelDataSource() : base("Conexión", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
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
			/// Both date columns go through ChangeType to DateTime.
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
			public virtual System.DateTime fecha_resol_bol
			{
				get
				{
					return ((System.DateTime)(StiReport.ChangeType(this["fecha_resol_bol"], typeof(System.DateTime), true)));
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
    /// Result source whose column set differs from the balance sources: an integer tipo, a
    /// description, and the two balances in the opposite order.
    /// </summary>
    public class sp_conBalanceClasDetResultadoDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
    {
            public sp_conBalanceClasDetResultadoDataSource() : base("Conexión", "sp_conBalanceClasDetResultado", "sp_conBalanceClasDetResultado", "", true, false, 30)
            {
            }
            
			public virtual int tipo
			{
				get
				{
					return ((int)(StiReport.ChangeType(this["tipo"], typeof(int), true)));
				}
			}
			public virtual string descripcion
			{
				get
				{
					return ((string)(StiReport.ChangeType(this["descripcion"], typeof(string), true)));
				}
			}
			public virtual decimal saldoAcumulado
			{
				get
				{
					return ((decimal)(StiReport.ChangeType(this["saldoAcumulado"], typeof(decimal), true)));
				}
			}
			public virtual decimal saldoMes
			{
				get
				{
					return ((decimal)(StiReport.ChangeType(this["saldoMes"], typeof(decimal), true)));
				}
			}
}

    /// <summary>
    /// Builds the asset call. The command text and parameter values are set together, so the query
    /// always runs with the current values of mes, periodo and unegocio.
    /// </summary>
    public void Getsp_conBalanceClasDetActivos_SqlCommand(object sender, System.EventArgs e)
        {
// The placeholders @mes, @periodo and @unegocio must match the parameter names looked up on the
// following lines.
sp_conBalanceClasDetActivos.SqlCommand = "execute sp_conBalanceClasDetActivos @mes, @periodo, @unegocio";
sp_conBalanceClasDetActivos.Parameters["@mes"].ParameterValue = mes;
sp_conBalanceClasDetActivos.Parameters["@periodo"].ParameterValue = periodo;
sp_conBalanceClasDetActivos.Parameters["@unegocio"].ParameterValue = unegocio;
        }

        /// <summary>
        /// Mirrors the asset handler for the liability procedure, with the same three parameters
        /// filled from the same report members.
        /// </summary>
        public void Getsp_conBalanceClasDetPasivos_SqlCommand(object sender, System.EventArgs e)
        {
sp_conBalanceClasDetPasivos.SqlCommand = "execute sp_conBalanceClasDetPasivos @mes, @periodo, @unegocio";
sp_conBalanceClasDetPasivos.Parameters["@mes"].ParameterValue = mes;
sp_conBalanceClasDetPasivos.Parameters["@periodo"].ParameterValue = periodo;
sp_conBalanceClasDetPasivos.Parameters["@unegocio"].ParameterValue = unegocio;
        }

        /// <summary>
        /// Unlike the other handlers, passes RutEmpresa inside the command text as a string literal
        /// instead of through a parameter.
        /// </summary>
        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
        {
// A null result from ToString becomes an empty string, giving an empty quoted argument. Each
// single quote is doubled so the value stays inside the literal; for example 12'3 produces execute
// sp_Registro_Sel '12''3'.
sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel '" + (ToString(RutEmpresa) ?? string.Empty).Replace("'", "''") + "'";
        }

        /// <summary>
        /// Uses the same three parameters as the asset and liability handlers, so the result
        /// figures cover the same month, period and unegocio value as the two balance sections.
        /// </summary>
        public void Getsp_conBalanceClasDetResultado_SqlCommand(object sender, System.EventArgs e)
        {
sp_conBalanceClasDetResultado.SqlCommand = "execute sp_conBalanceClasDetResultado @mes, @periodo, @unegocio";
sp_conBalanceClasDetResultado.Parameters["@mes"].ParameterValue = mes;
sp_conBalanceClasDetResultado.Parameters["@periodo"].ParameterValue = periodo;
sp_conBalanceClasDetResultado.Parameters["@unegocio"].ParameterValue = unegocio;
        }
    }
}
