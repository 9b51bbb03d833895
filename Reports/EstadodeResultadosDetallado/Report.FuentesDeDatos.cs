/*
 * Defines the two SQL data sources this report reads from and the handlers that set their command
 * text before they run. One source returns the detailed income-statement rows for a month, period
 * and business unit given by the report's `mes`, `periodo` and `unegocio` members. The other
 * returns a single company record looked up by `RutEmpresa`. Each source class exposes its result
 * columns as typed, read-only properties so report expressions can use them directly. The handlers
 * and the source classes are tied together only by the source names and the fields
 * `sp_conEstadoResultadoDetallado` and `sp_Registro_Sel`.
 */
using System;
using System.Windows.Forms;
using System.Drawing.Printing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
		/// <summary>
		/// Has the standard event-handler signature, so it can be attached to a source event and
		/// fills in the command just before the query runs.
		/// </summary>
		public void Getsp_conEstadoResultadoDetallado_SqlCommand(System.Object sender, System.EventArgs e)
		{
			// The command uses named placeholders instead of inlined values, so the three report
			// values reach the server as parameter values and need no quoting.
			this.sp_conEstadoResultadoDetallado.SqlCommand = "execute sp_conEstadoResultadoDetallado @mes, @periodo, @unegocio";
			// Each lookup by name only works if the source's `Parameters` collection already holds
			// an entry named exactly like its placeholder in the command above.
			this.sp_conEstadoResultadoDetallado.Parameters["@mes"].ParameterValue = this.mes;
			this.sp_conEstadoResultadoDetallado.Parameters["@periodo"].ParameterValue = this.periodo;
			this.sp_conEstadoResultadoDetallado.Parameters["@unegocio"].ParameterValue = this.unegocio;
		}
		
		/// <summary>
		/// Typed view of the income-statement result set; each property reads one column of the
		/// current row by name.
		/// </summary>
		public class sp_conEstadoResultadoDetalladoDataSource : Stimulsoft.Report.Dictionary.StiSqlSource 
		{
			/// <summary>
			/// Passes the connection name, the source name and alias, an empty command (filled in
			/// by the handler above), connect-on-start true, reconnect-on-each-row false, and a 30
			/// second command timeout.
			/// </summary>
			public sp_conEstadoResultadoDetalladoDataSource() :
					base("Conexión", "sp_conEstadoResultadoDetallado", "sp_conEstadoResultadoDetallado", "", true, false, 30)
			{
			}
			
			/// <summary>
			/// Every property here follows the same pattern: index the row by column name, convert
			/// with `ChangeType` to the declared type, then cast, so the string key must match the
			/// result column's name.
			/// </summary>
			public virtual string cuenta
			{
				get
				{
					return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["cuenta"], typeof(string), true)));
				}
			}
			
			public virtual string descripcion
			{
				get
				{
					return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(string), true)));
				}
			}
			
			public virtual string EERR
			{
				get
				{
					return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["EERR"], typeof(string), true)));
				}
			}
			
			public virtual string descripcionEERR
			{
				get
				{
					return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["descripcionEERR"], typeof(string), true)));
				}
			}
			
			/// <summary>
			/// Amounts are read as decimal; the cast after `ChangeType` needs the converted value
			/// to be a boxed decimal.
			/// </summary>
			public virtual decimal saldoMes
			{
				get
				{
					return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["saldoMes"], typeof(decimal), true)));
				}
			}
			
			public virtual decimal saldoAcumulado
			{
				get
				{
					return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["saldoAcumulado"], typeof(decimal), true)));
				}
			}
			
			public virtual string cuentaER
			{
				get
				{
					return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["cuentaER"], typeof(string), true)));
				}
			}
			
			public virtual string descripcionER
			{
				get
				{
					return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["descripcionER"], typeof(string), true)));
				}
			}
			
			/// <summary>
			/// An int column, unlike the string codes and descriptions around it.
			/// </summary>
			public virtual int codTipoTotal
			{
				get
				{
					return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["codTipoTotal"], typeof(int), true)));
				}
			}
			
			public virtual string descTipoTotal
			{
				get
				{
					return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["descTipoTotal"], typeof(string), true)));
				}
			}
		}
		
		/// <summary>
		/// Unlike the handler above, this one puts the value straight into the SQL text instead of
		/// using a parameter.
		/// </summary>
		public void Getsp_Registro_Sel_SqlCommand(System.Object sender, System.EventArgs e)
		{
			// `RutEmpresa` is turned into a string and every single quote is doubled so the whole
			// value stays inside one SQL string literal; for example, 12'3 becomes `execute
			// sp_Registro_Sel '12''3'`.
			this.sp_Registro_Sel.SqlCommand = ("execute sp_Registro_Sel '" + this.ToString(this.RutEmpresa).Replace("'", "''") + "'");
		}
		
		/// <summary>
		/// Typed view of the company record returned for `RutEmpresa`, built the same way as the
		/// income-statement source.
		/// </summary>
		public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource 
		{
			/// <summary>
			/// Same connection and settings as the other source: connect on start, no reconnect per
			/// row, 30 second timeout, and command text supplied by
			/// `Getsp_Registro_Sel_SqlCommand`.
			/// </summary>
			public sp_Registro_SelDataSource() :
					base("Conexión", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
			{
			}
			
			/// <summary>
			/// The numeric identifiers in this class (`idcomuna`, `rutemp`, `regemp`,
			/// `codigo_actividad`, `rut_rep`, resolution numbers) are converted to int, while the
			/// remaining text fields are converted to string.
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
			/// The converted value is unboxed to `System.DateTime`, so the resolution date column
			/// must yield a value that `ChangeType` can turn into a date.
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
			
			public virtual string nombre_fantasia
			{
				get
				{
					return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["nombre_fantasia"], typeof(string), true)));
				}
			}
			
			public virtual string Comuna
			{
				get
				{
					return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["Comuna"], typeof(string), true)));
				}
			}
			
			public virtual string rut_firmante
			{
				get
				{
					return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["rut_firmante"], typeof(string), true)));
				}
			}
			
			/// <summary>
			/// Second date and number pair, read the same way as `fecha_resol` and `numero_resol`
			/// but from the `_bol` columns.
			/// </summary>
			public virtual System.DateTime fecha_resol_bol
			{
				get
				{
					return ((System.DateTime)(Stimulsoft.Report.StiReport.ChangeType(this["fecha_resol_bol"], typeof(System.DateTime), true)));
				}
			}
			
			public virtual int numero_resol_bol
			{
				get
				{
					return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["numero_resol_bol"], typeof(int), true)));
				}
			}
			
			public virtual string nombre_Acepta
			{
				get
				{
					return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["nombre_Acepta"], typeof(string), true)));
				}
			}
			
			public virtual string pais
			{
				get
				{
					return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["pais"], typeof(string), true)));
				}
			}
			
			/// <summary>
			/// Last column of the company record; like `digemp` and `dv_rep`, it is exposed as a
			/// string with no parsing.
			/// </summary>
			public virtual string num_legal
			{
				get
				{
					return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["num_legal"], typeof(string), true)));
				}
			}
		}
    }
}
