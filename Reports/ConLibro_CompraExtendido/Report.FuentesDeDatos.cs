/*
 * Defines the SQL data sources that feed this report and the handlers that build each source's
 * query text at run time. Every nested class binds to the connection named CONECCIONAPRIXUS and
 * exposes each result column as a read-only property. Each property looks the value up by column
 * name on the current row and converts it with StiReport.ChangeType before casting. The
 * Get..._SqlCommand handlers assign SqlCommand on the report's instance of each source. Numeric
 * report members are first normalised through SqlInteger, and the company key is quoted with
 * doubled apostrophes. The ledger query also receives its date range as named parameters rather
 * than as inline text.
 */
using System;
using System.Globalization;
using System.Drawing.Printing;
using System.Windows.Forms;
using ZXing;
using Stimulsoft.Controls;
using Stimulsoft.Controls.Win.DotNetBar;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;

namespace Reports
{
	public partial class Report : Stimulsoft.Report.StiReport
	{
		/// <summary>
		/// Typed view of the rows returned by sp_Registro_Sel. Each getter reads one column of the
		/// current row, so the property types here must stay convertible from what the procedure
		/// returns.
		/// </summary>
		public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			/// <summary>
			/// The empty string passed here fixes no query for this source;
			/// Getsp_Registro_Sel_SqlCommand later assigns the command text that actually runs.
			/// </summary>
			public sp_Registro_SelDataSource():
				base("CONECCIONAPRIXUS", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
			{
			}

			public virtual int idcomuna
			{
				get
				{
					return (int)StiReport.ChangeType(this["idcomuna"], typeof(int), true);
				}
			}

			public virtual string empresa
			{
				get
				{
					return (string)StiReport.ChangeType(this["empresa"], typeof(string), true);
				}
			}

			public virtual int rutemp
			{
				get
				{
					return (int)StiReport.ChangeType(this["rutemp"], typeof(int), true);
				}
			}

			public virtual string digemp
			{
				get
				{
					return (string)StiReport.ChangeType(this["digemp"], typeof(string), true);
				}
			}

			public virtual string diremp
			{
				get
				{
					return (string)StiReport.ChangeType(this["diremp"], typeof(string), true);
				}
			}

			public virtual int regemp
			{
				get
				{
					return (int)StiReport.ChangeType(this["regemp"], typeof(int), true);
				}
			}

			public virtual string ciudad
			{
				get
				{
					return (string)StiReport.ChangeType(this["ciudad"], typeof(string), true);
				}
			}

			public virtual string fonemp1
			{
				get
				{
					return (string)StiReport.ChangeType(this["fonemp1"], typeof(string), true);
				}
			}

			public virtual string faxemp1
			{
				get
				{
					return (string)StiReport.ChangeType(this["faxemp1"], typeof(string), true);
				}
			}

			public virtual string emaemp
			{
				get
				{
					return (string)StiReport.ChangeType(this["emaemp"], typeof(string), true);
				}
			}

			public virtual string giremp
			{
				get
				{
					return (string)StiReport.ChangeType(this["giremp"], typeof(string), true);
				}
			}

			public virtual string Comuna
			{
				get
				{
					return (string)StiReport.ChangeType(this["Comuna"], typeof(string), true);
				}
			}

			/// <summary>
			/// Binary column, converted to a byte array rather than a string.
			/// </summary>
			public virtual byte[] imagen1
			{
				get
				{
					return (byte[])StiReport.ChangeType(this["imagen1"], typeof(byte[]), true);
				}
			}

			public virtual string codigo_postal
			{
				get
				{
					return (string)StiReport.ChangeType(this["codigo_postal"], typeof(string), true);
				}
			}

			public virtual int codigo_actividad
			{
				get
				{
					return (int)StiReport.ChangeType(this["codigo_actividad"], typeof(int), true);
				}
			}

			public virtual string nombre_rep
			{
				get
				{
					return (string)StiReport.ChangeType(this["nombre_rep"], typeof(string), true);
				}
			}

			public virtual int rut_rep
			{
				get
				{
					return (int)StiReport.ChangeType(this["rut_rep"], typeof(int), true);
				}
			}

			public virtual string dv_rep
			{
				get
				{
					return (string)StiReport.ChangeType(this["dv_rep"], typeof(string), true);
				}
			}

			public virtual string giro
			{
				get
				{
					return (string)StiReport.ChangeType(this["giro"], typeof(string), true);
				}
			}

			public virtual string oficina_sii
			{
				get
				{
					return (string)StiReport.ChangeType(this["oficina_sii"], typeof(string), true);
				}
			}

			/// <summary>
			/// Converted to DateTime, so the column value must be one that StiReport.ChangeType can
			/// turn into a date.
			/// </summary>
			public virtual DateTime fecha_resol
			{
				get
				{
					return (DateTime)StiReport.ChangeType(this["fecha_resol"], typeof(DateTime), true);
				}
			}

			public virtual int numero_resol
			{
				get
				{
					return (int)StiReport.ChangeType(this["numero_resol"], typeof(int), true);
				}
			}

			public virtual string observaciones
			{
				get
				{
					return (string)StiReport.ChangeType(this["observaciones"], typeof(string), true);
				}
			}

			public virtual string nombre_fantasia
			{
				get
				{
					return (string)StiReport.ChangeType(this["nombre_fantasia"], typeof(string), true);
				}
			}
		}

		/// <summary>
		/// Receives the one business-unit row matching UnidadIni. Its query can return the
		/// synthetic -1 and 0 rows as well as real units, which is why it shares the
		/// idUniNeg/descripcion shape with venUnidad.
		/// </summary>
		public class DatosUnidadIniDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			public DatosUnidadIniDataSource():
				base("CONECCIONAPRIXUS", "DatosUnidadIni", "DatosUnidadIni", "", true, false, 30)
			{
			}

			public virtual int idUniNeg
			{
				get
				{
					return (int)StiReport.ChangeType(this["idUniNeg"], typeof(int), true);
				}
			}

			public virtual string descripcion
			{
				get
				{
					return (string)StiReport.ChangeType(this["descripcion"], typeof(string), true);
				}
			}
		}

		/// <summary>
		/// Same columns as DatosUnidadIni, but its query reads conUnidadNegocio alone. A UnidadFin
		/// of -1 or 0 therefore returns a row only if that table itself holds that id.
		/// </summary>
		public class DatosUnidadFinDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			public DatosUnidadFinDataSource():
				base("CONECCIONAPRIXUS", "DatosUnidadFin", "DatosUnidadFin", "", true, false, 30)
			{
			}

			public virtual int idUniNeg
			{
				get
				{
					return (int)StiReport.ChangeType(this["idUniNeg"], typeof(int), true);
				}
			}

			public virtual string descripcion
			{
				get
				{
					return (string)StiReport.ChangeType(this["descripcion"], typeof(string), true);
				}
			}
		}

		/// <summary>
		/// Full list of unit choices: the two synthetic entries plus every row of conUnidadNegocio.
		/// </summary>
		public class venUnidadDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			public venUnidadDataSource():
				base("CONECCIONAPRIXUS", "venUnidad", "venUnidad", "", true, false, 30)
			{
			}

			public virtual int idUniNeg
			{
				get
				{
					return (int)StiReport.ChangeType(this["idUniNeg"], typeof(int), true);
				}
			}

			public virtual string descripcion
			{
				get
				{
					return (string)StiReport.ChangeType(this["descripcion"], typeof(string), true);
				}
			}
		}

		/// <summary>
		/// codsuc is read as long, matching the 64-bit parse SqlInteger applies when a branch code
		/// is placed into SQL.
		/// </summary>
		public class priSucursalesDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			public priSucursalesDataSource():
				base("CONECCIONAPRIXUS", "priSucursales", "priSucursales", "", true, false, 30)
			{
			}

			public virtual long codsuc
			{
				get
				{
					return (long)StiReport.ChangeType(this["codsuc"], typeof(long), true);
				}
			}

			public virtual string nomsuc
			{
				get
				{
					return (string)StiReport.ChangeType(this["nomsuc"], typeof(string), true);
				}
			}
		}

		public class DatosSucursalDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			public DatosSucursalDataSource():
				base("CONECCIONAPRIXUS", "DatosSucursal", "DatosSucursal", "", true, false, 30)
			{
			}

			public virtual long codsuc
			{
				get
				{
					return (long)StiReport.ChangeType(this["codsuc"], typeof(long), true);
				}
			}

			public virtual string nomsuc
			{
				get
				{
					return (string)StiReport.ChangeType(this["nomsuc"], typeof(string), true);
				}
			}
		}

		/// <summary>
		/// Typed rows of the ledger procedure. Amounts are decimal, and rutcte is decimal while
		/// rutemp in sp_Registro_Sel is int, so the two identifiers are not interchangeable without
		/// conversion.
		/// </summary>
		public class sp_conLibro_VentaDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			public sp_conLibro_VentaDataSource():
				base("CONECCIONAPRIXUS", "sp_conLibro_Venta", "sp_conLibro_Venta", "", true, false, 30)
			{
			}

			public virtual int tipo_documento
			{
				get
				{
					return (int)StiReport.ChangeType(this["tipo_documento"], typeof(int), true);
				}
			}

			public virtual string alias_doc
			{
				get
				{
					return (string)StiReport.ChangeType(this["alias_doc"], typeof(string), true);
				}
			}

			public virtual string nomdoc
			{
				get
				{
					return (string)StiReport.ChangeType(this["nomdoc"], typeof(string), true);
				}
			}

			public virtual string libro
			{
				get
				{
					return (string)StiReport.ChangeType(this["libro"], typeof(string), true);
				}
			}

			public virtual long num_documento
			{
				get
				{
					return (long)StiReport.ChangeType(this["num_documento"], typeof(long), true);
				}
			}

			public virtual DateTime fecha_ing
			{
				get
				{
					return (DateTime)StiReport.ChangeType(this["fecha_ing"], typeof(DateTime), true);
				}
			}

			public virtual decimal rutcte
			{
				get
				{
					return (decimal)StiReport.ChangeType(this["rutcte"], typeof(decimal), true);
				}
			}

			public virtual string digcte
			{
				get
				{
					return (string)StiReport.ChangeType(this["digcte"], typeof(string), true);
				}
			}

			public virtual string nomcte
			{
				get
				{
					return (string)StiReport.ChangeType(this["nomcte"], typeof(string), true);
				}
			}

			public virtual decimal Neto
			{
				get
				{
					return (decimal)StiReport.ChangeType(this["Neto"], typeof(decimal), true);
				}
			}

			public virtual decimal Exento
			{
				get
				{
					return (decimal)StiReport.ChangeType(this["Exento"], typeof(decimal), true);
				}
			}

			public virtual decimal Subtotal
			{
				get
				{
					return (decimal)StiReport.ChangeType(this["Subtotal"], typeof(decimal), true);
				}
			}

			public virtual decimal Iva
			{
				get
				{
					return (decimal)StiReport.ChangeType(this["Iva"], typeof(decimal), true);
				}
			}

			public virtual decimal Total
			{
				get
				{
					return (decimal)StiReport.ChangeType(this["Total"], typeof(decimal), true);
				}
			}

			public virtual decimal monto_adicional
			{
				get
				{
					return (decimal)StiReport.ChangeType(this["monto_adicional"], typeof(decimal), true);
				}
			}

			public virtual decimal monto_adicional1
			{
				get
				{
					return (decimal)StiReport.ChangeType(this["monto_adicional1"], typeof(decimal), true);
				}
			}

			public virtual decimal imp_especifico
			{
				get
				{
					return (decimal)StiReport.ChangeType(this["imp_especifico"], typeof(decimal), true);
				}
			}

			public virtual decimal iva_ret
			{
				get
				{
					return (decimal)StiReport.ChangeType(this["iva_ret"], typeof(decimal), true);
				}
			}

			public virtual decimal iva_rec
			{
				get
				{
					return (decimal)StiReport.ChangeType(this["iva_rec"], typeof(decimal), true);
				}
			}

			public virtual long correlativo
			{
				get
				{
					return (long)StiReport.ChangeType(this["correlativo"], typeof(long), true);
				}
			}

			public virtual string sinderechocredito
			{
				get
				{
					return (string)StiReport.ChangeType(this["sinderechocredito"], typeof(string), true);
				}
			}
		}

		/// <summary>
		/// Twelve fixed month rows built entirely in SQL; no table is read.
		/// </summary>
		public class meseDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			public meseDataSource():
				base("CONECCIONAPRIXUS", "mese", "mese", "", true, false, 30)
			{
			}

			public virtual int idmes
			{
				get
				{
					return (int)StiReport.ChangeType(this["idmes"], typeof(int), true);
				}
			}

			public virtual string mes
			{
				get
				{
					return (string)StiReport.ChangeType(this["mes"], typeof(string), true);
				}
			}
		}

		/// <summary>
		/// One row per distinct periodo value found in cyvEncabezado.
		/// </summary>
		public class periodosDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			public periodosDataSource():
				base("CONECCIONAPRIXUS", "periodos", "periodos", "", true, false, 30)
			{
			}

			public virtual int periodo
			{
				get
				{
					return (int)StiReport.ChangeType(this["periodo"], typeof(int), true);
				}
			}
		}

		#region Data Sources
		/// <summary>
		/// Parses the value as a 64-bit integer with invariant culture and prints it back, so only
		/// digits and an optional minus sign reach the SQL text. NumberStyles.Integer accepts
		/// surrounding whitespace and a leading sign, so " 007" becomes "7" and "-1" stays "-1".
		/// Text such as "1 OR 1=1" or "1.5" makes long.Parse throw, and no command is built.
		/// </summary>
		private string SqlInteger(object value)
		{
			return long.Parse(this.ToString(value), NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture);
		}

		public void Getsp_Registro_Sel_SqlCommand(System.Object sender, System.EventArgs e)
		{
			// The key travels as a quoted string literal, so every apostrophe is doubled. For
			// example, "12'3" becomes '12''3', which keeps the literal closed at the intended
			// place. The ?? guard turns a null string result into an empty literal.
			this.sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel '" + (this.ToString(RutEmpresa) ?? string.Empty).Replace("'", "''") + "'";
		}

		public void GetDatosUnidadIni_SqlCommand(System.Object sender, System.EventArgs e)
		{
			// The three SELECTs are wrapped in a derived table so that the WHERE filters all of
			// them. Without the wrapper it would bind only to the last SELECT, and the TODAS and
			// SIN UNIDAD rows would always be returned. With UnidadIni = -1 the result is the
			// single TODAS row; with 0 it is SIN UNIDAD; any other value yields that unit with a
			// label such as "5 - description".
			this.DatosUnidadIni.SqlCommand = "select * from \r\n(SELECT \'TODAS\' as descripcion, -1 AS idUniNeg\r\nUNION\r\nSELECT \'SIN UNIDAD\' as descripcion, 0 AS idUniNeg\r\nUNION\r\nSELECT convert(varchar,idUniNeg) + \' - \' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio) as t\r\nwhere t.idUniNeg = " + SqlInteger(UnidadIni) + "\r\n";
		}

		public void GetDatosUnidadFin_SqlCommand(System.Object sender, System.EventArgs e)
		{
			// Filters the table directly, with no synthetic rows, so the result holds zero or one
			// row per matching idUniNeg.
			this.DatosUnidadFin.SqlCommand = "SELECT conUnidadNegocio.idUniNeg, conUnidadNegocio.descripcion\r\nFROM conUnidadNegocio where idUniNeg =" + SqlInteger(UnidadFin);
		}

		public void GetvenUnidad_SqlCommand(System.Object sender, System.EventArgs e)
		{
			// The ORDER BY applies to the whole UNION, so -1 (TODAS) sorts before 0 (SIN UNIDAD)
			// and the real units follow in id order. UNION also removes duplicate rows across the
			// three branches.
			this.venUnidad.SqlCommand = "SELECT \'TODAS\' as descripcion, -1 AS idUniNeg\r\nUNION\r\nSELECT \'SIN UNIDAD\' as descripcion, 0 AS idUniNeg\r\nUNION\r\nSELECT convert(varchar,idUniNeg) + \' - \' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio ORDER BY idUniNeg";
		}

		public void GetpriSucursales_SqlCommand(System.Object sender, System.EventArgs e)
		{
			// Adds a synthetic code 0 labelled TODAS ahead of the real branches. There is no ORDER
			// BY, so row order is left to the server.
			this.priSucursales.SqlCommand = "SELECT 0 AS codsuc, \'TODAS\' as nomsuc\r\nUNION\r\nSELECT codsuc,nomsuc FROM priSucursales";
		}

		public void GetDatosSucursal_SqlCommand(System.Object sender, System.EventArgs e)
		{
			// Looks the branch up in priSucursales only. When Sucursales is 0, the result depends
			// on whether the table holds code 0, since the TODAS row is not included here.
			this.DatosSucursal.SqlCommand = "select codsuc,nomsuc from priSucursales where codsuc = " + SqlInteger(Sucursales);
		}

		public void Getsp_conLibro_Venta_SqlCommand(System.Object sender, System.EventArgs e)
		{
			// Calls sp_conLibro_Compra with the two dates as @-named placeholders and the two unit
			// bounds, period and month inlined as normalised integers. The argument order (dates,
			// units, period, month) must follow the procedure's parameter order because they are
			// passed positionally.
			this.sp_conLibro_Venta.SqlCommand = "execute sp_conLibro_Compra @fechai,@fechaf,"+SqlInteger(UnidadIni)+","+SqlInteger(UnidadFin)+","+SqlInteger(periodo)+","+SqlInteger(mes)+"";
			// The dates are supplied as parameter values, so no date formatting enters the SQL
			// text.
			this.sp_conLibro_Venta.Parameters["@fechai"].ParameterValue = FECINI;
			this.sp_conLibro_Venta.Parameters["@fechaf"].ParameterValue = FECFIN;
			// These two named parameters are filled as well, even though the unit bounds are
			// already inlined positionally in the command text above.
			this.sp_conLibro_Venta.Parameters["@codunidesde"].ParameterValue = UnidadIni;
			this.sp_conLibro_Venta.Parameters["@codunihasta"].ParameterValue = UnidadFin;
		}

		public void Getmese_SqlCommand(System.Object sender, System.EventArgs e)
		{
			// Builds the month list from literals: idmes 1 through 12, each paired with its
			// Spanish month name. There is no ORDER BY, so row order is left to the server.
			this.mese.SqlCommand = "SELECT 1 as idmes,\'ENERO\' as mes \r\nUNION\r\nSELECT 2 as idmes,\'FEBRERO\' as mes \r\nUNION\r\nSELECT 3 as idmes,\'MARZO\' as mes \r\nUNION\r\nSELECT 4 as idmes,\'ABRIL\' as mes \r\nUNION\r\nSELECT 5 as idmes,\'MAYO\' as mes \r\nUNION\r\nSELECT 6 as idmes,\'JUNIO\' as mes \r\nUNION\r\nSELECT 7 as idmes,\'JULIO\' as mes \r\nUNION\r\nSELECT 8 as idmes,\'AGOSTO\' as mes \r\nUNION\r\nSELECT 9 as idmes,\'SEPTIEMBRE\' as mes \r\nUNION\r\nSELECT 10 as idmes,\'OCTUBRE\' as mes \r\nUNION\r\nSELECT 11 as idmes,\'NOVIEMBRE\' as mes \r\nUNION\r\nSELECT 12 as idmes,\'DICIEMBRE\' as mes \r\n";
		}

		public void Getperiodos_SqlCommand(System.Object sender, System.EventArgs e)
		{
			// GROUP BY collapses repeated periods to one row each, which makes the result a
			// distinct list of the periods present in cyvEncabezado.
			this.periodos.SqlCommand = "SELECT periodo FROM [cyvEncabezado]\r\n\tGROUP BY periodo\r\n";
		}
		#endregion
	}
}
