/*
 * Defines two typed SQL data sources for a Stimulsoft report and the handlers that build their
 * commands before they run. One source reads company registration columns for a single company
 * identifier, and the other reads accounting lines filtered by date, unit, account and item
 * bounds. Each typed property looks up a column of the current row by name and converts it to the
 * declared type with ChangeType. The handlers write the execute statement into each source's
 * SqlCommand, quoting text values through QuoteSql and passing the two dates as command
 * parameters.
 */
#region StiUsingStatements
using System;
using System.Windows.Forms;
using Stimulsoft.Controls;
using Stimulsoft.Report;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Components;
using Stimulsoft.Base.Drawing;
#endregion StiUsingStatements

namespace Reports
{
	///<summary>
	///Report Class
	///</summary>
	public partial class Informe : Stimulsoft.Report.StiReport
	{
		#region Variables

		#endregion Variables

		#region DataSources Getters
		#endregion DataSources Getters
		#region Class sp_Registro_SelDataSource
		/// <summary>
		/// Typed view of the registration row; the report reads these properties while it prints,
		/// so each getter converts the column value on every access rather than caching it.
		/// </summary>
		public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			#region StiDataSource Properties
			public virtual int idcomuna
			{
				get
				{
					// The column name string must match the result set column exactly, since the
					// lookup is by name.
					return (int)ChangeType(this["idcomuna"],typeof(int),true);
				}
			}
			public virtual string empresa
			{
				get
				{
					return (string)ChangeType(this["empresa"],typeof(string),true);
				}
			}
			public virtual int rutemp
			{
				get
				{
					return (int)ChangeType(this["rutemp"],typeof(int),true);
				}
			}
			public virtual string digemp
			{
				get
				{
					return (string)ChangeType(this["digemp"],typeof(string),true);
				}
			}
			public virtual string diremp
			{
				get
				{
					return (string)ChangeType(this["diremp"],typeof(string),true);
				}
			}
			public virtual int regemp
			{
				get
				{
					return (int)ChangeType(this["regemp"],typeof(int),true);
				}
			}
			public virtual string ciudad
			{
				get
				{
					return (string)ChangeType(this["ciudad"],typeof(string),true);
				}
			}
			public virtual string fonemp1
			{
				get
				{
					return (string)ChangeType(this["fonemp1"],typeof(string),true);
				}
			}
			public virtual string faxemp1
			{
				get
				{
					return (string)ChangeType(this["faxemp1"],typeof(string),true);
				}
			}
			public virtual string emaemp
			{
				get
				{
					return (string)ChangeType(this["emaemp"],typeof(string),true);
				}
			}
			public virtual string giremp
			{
				get
				{
					return (string)ChangeType(this["giremp"],typeof(string),true);
				}
			}
			public virtual string codigo_postal
			{
				get
				{
					return (string)ChangeType(this["codigo_postal"],typeof(string),true);
				}
			}
			public virtual int codigo_actividad
			{
				get
				{
					return (int)ChangeType(this["codigo_actividad"],typeof(int),true);
				}
			}
			public virtual string nombre_rep
			{
				get
				{
					return (string)ChangeType(this["nombre_rep"],typeof(string),true);
				}
			}
			public virtual int rut_rep
			{
				get
				{
					return (int)ChangeType(this["rut_rep"],typeof(int),true);
				}
			}
			public virtual string dv_rep
			{
				get
				{
					return (string)ChangeType(this["dv_rep"],typeof(string),true);
				}
			}
			public virtual string giro
			{
				get
				{
					return (string)ChangeType(this["giro"],typeof(string),true);
				}
			}
			public virtual string oficina_sii
			{
				get
				{
					return (string)ChangeType(this["oficina_sii"],typeof(string),true);
				}
			}
			/// <summary>
			/// Converted to DateTime, so the column must hold a value ChangeType can turn into a
			/// date.
			/// </summary>
			public virtual DateTime fecha_resol
			{
				get
				{
					return (DateTime)ChangeType(this["fecha_resol"],typeof(DateTime),true);
				}
			}
			public virtual int numero_resol
			{
				get
				{
					return (int)ChangeType(this["numero_resol"],typeof(int),true);
				}
			}
			public virtual string observaciones
			{
				get
				{
					return (string)ChangeType(this["observaciones"],typeof(string),true);
				}
			}
			public virtual string Comuna
			{
				get
				{
					return (string)ChangeType(this["Comuna"],typeof(string),true);
				}
			}
			public virtual string nombre_fantasia
			{
				get
				{
					return (string)ChangeType(this["nombre_fantasia"],typeof(string),true);
				}
			}
			#endregion

			#region Constructor
			/// <summary>
			/// Passes the connection name, the source name and alias, an empty command text, two
			/// flags and 30; the empty text is replaced by Getsp_Registro_Sel_SqlCommand before the
			/// query runs.
			/// </summary>
			public sp_Registro_SelDataSource() : base ("ConexiónPeldarexAlremex", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
			{
			}
			#endregion
		}
		#endregion
		#region Class sp_conAnalisisUnidadDataSource
		/// <summary>
		/// Typed view of one accounting line; debe and haber come back as decimal, and numero and
		/// num_docto as long, so larger document numbers are not cut to int range.
		/// </summary>
		public class sp_conAnalisisUnidadDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			#region StiDataSource Properties
			public virtual string TipoComprobante
			{
				get
				{
					return (string)ChangeType(this["TipoComprobante"],typeof(string),true);
				}
			}
			public virtual long numero
			{
				get
				{
					return (long)ChangeType(this["numero"],typeof(long),true);
				}
			}
			public virtual string cuenta
			{
				get
				{
					return (string)ChangeType(this["cuenta"],typeof(string),true);
				}
			}
			public virtual int linea
			{
				get
				{
					return (int)ChangeType(this["linea"],typeof(int),true);
				}
			}
			public virtual string NombreCuenta
			{
				get
				{
					return (string)ChangeType(this["NombreCuenta"],typeof(string),true);
				}
			}
			public virtual int clasificacion
			{
				get
				{
					return (int)ChangeType(this["clasificacion"],typeof(int),true);
				}
			}
			public virtual DateTime fecha
			{
				get
				{
					return (DateTime)ChangeType(this["fecha"],typeof(DateTime),true);
				}
			}
			/// <summary>
			/// Read as decimal so amounts keep their exact cents instead of passing through
			/// floating point.
			/// </summary>
			public virtual decimal debe
			{
				get
				{
					return (decimal)ChangeType(this["debe"],typeof(decimal),true);
				}
			}
			public virtual decimal haber
			{
				get
				{
					return (decimal)ChangeType(this["haber"],typeof(decimal),true);
				}
			}
			public virtual string glosa_linea
			{
				get
				{
					return (string)ChangeType(this["glosa_linea"],typeof(string),true);
				}
			}
			public virtual int ctacte
			{
				get
				{
					return (int)ChangeType(this["ctacte"],typeof(int),true);
				}
			}
			public virtual int tipo_docto
			{
				get
				{
					return (int)ChangeType(this["tipo_docto"],typeof(int),true);
				}
			}
			public virtual long num_docto
			{
				get
				{
					return (long)ChangeType(this["num_docto"],typeof(long),true);
				}
			}
			public virtual DateTime vencimiento
			{
				get
				{
					return (DateTime)ChangeType(this["vencimiento"],typeof(DateTime),true);
				}
			}
			public virtual int uni_negocio
			{
				get
				{
					return (int)ChangeType(this["uni_negocio"],typeof(int),true);
				}
			}
			public virtual string UnidadNegocio
			{
				get
				{
					return (string)ChangeType(this["UnidadNegocio"],typeof(string),true);
				}
			}
			public virtual string item
			{
				get
				{
					return (string)ChangeType(this["item"],typeof(string),true);
				}
			}
			public virtual string coditem
			{
				get
				{
					return (string)ChangeType(this["coditem"],typeof(string),true);
				}
			}
			public virtual int tipo
			{
				get
				{
					return (int)ChangeType(this["tipo"],typeof(int),true);
				}
			}
			#endregion

			#region Constructor
			/// <summary>
			/// Same connection as the registration source; its empty command text is filled in by
			/// Getsp_conAnalisisUnidad_SqlCommand.
			/// </summary>
			public sp_conAnalisisUnidadDataSource() : base ("ConexiónPeldarexAlremex", "sp_conAnalisisUnidad", "sp_conAnalisisUnidad", "", true, false, 30)
			{
			}
			#endregion
		}
		#endregion
		/// <summary>
		/// Builds the registration query from RutEmpresa; for example, a value of 76123456 gives
		/// "execute sp_Registro_Sel '76123456'".
		/// </summary>
		public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
		{
			sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel "+QuoteSql(RutEmpresa);
		}
		/// <summary>
		/// Mixes two styles: the dates go through named parameters, while the unit, account and
		/// item bounds are written straight into the text.
		/// </summary>
		public void Getsp_conAnalisisUnidad_SqlCommand(object sender, System.EventArgs e)
		{
			// With UNIDADINI 1, UNIDADFIN 5, CTAINI "1101", CTAFIN "1199", ITEMINI 0 and ITEMFIN
			// 9999 this yields "execute sp_conAnalisisUnidadItem @fecini, @fecfin, 1 ,5,'1101',
			// '1199', 0, 9999"; only the account bounds are quoted.
			sp_conAnalisisUnidad.SqlCommand = "execute sp_conAnalisisUnidadItem @fecini, @fecfin, "+UNIDADINI+" ,"+UNIDADFIN+","+QuoteSql(CTAINI)+", "+QuoteSql(CTAFIN)+", "+ITEMINI+", "+ITEMFIN;
			// The dates are bound as parameter values, so their format does not depend on how a
			// DateTime turns into text.
			sp_conAnalisisUnidad.Parameters[ "@fecini" ].ParameterValue = FECINI;
			sp_conAnalisisUnidad.Parameters[ "@fecfin" ].ParameterValue = FECFIN;
			// These four parameters receive constant values, and their names do not appear in the
			// command text built above.
			sp_conAnalisisUnidad.Parameters[ "@uninegini" ].ParameterValue = 0;
			sp_conAnalisisUnidad.Parameters[ "@uninegfin" ].ParameterValue = 999999;
			sp_conAnalisisUnidad.Parameters[ "@ctaini" ].ParameterValue = 0;
			sp_conAnalisisUnidad.Parameters[ "@ctafin" ].ParameterValue = 99999999;
			sp_conAnalisisUnidad.Parameters[ "@itemini" ].ParameterValue = 0;
			sp_conAnalisisUnidad.Parameters[ "@itemfin" ].ParameterValue = 9999;
		}

		/// <summary>
		/// Wraps a value in single quotes and doubles any quote inside it, so "O'Neil" becomes
		/// 'O''Neil'; a null value gives '' instead of throwing.
		/// </summary>
		private static string QuoteSql(string value)
		{
			return "'" + (value ?? "").Replace("'", "''") + "'";
		}

	}
}
