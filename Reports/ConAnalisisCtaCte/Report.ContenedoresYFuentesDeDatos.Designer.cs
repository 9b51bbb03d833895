#region StiReportCompiler generated code
#pragma warning disable 1591
using System;
using System.Windows.Forms;
using System.Drawing.Printing;
using System.Drawing.Design;
using System.Drawing.Imaging;

using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Print;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Chart;
using Stimulsoft.Report.Dialogs;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Populates the last pages' bands, registers the page list, and sets up both SQL sources.
        /// The components it places must already exist when it runs.
        /// </summary>
        public void InitializeComponent10()
		{
			// 
			// GroupFooterBand1
			// 
            GroupFooterBand1.Components.Clear();
            // Clearing first means a second call rebuilds the band's contents instead of adding
            // the same components twice. The same pattern applies to every band and page below.
            GroupFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text34,
            this.Text31,
            this.Text32,
            this.Text33});
			// 
			// ReportSummaryBand2
			// 
            ReportSummaryBand2.Components.Clear();
            ReportSummaryBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text70,
            this.Text71,
            this.Text72,
            this.Text74});
			// 
			// PorRut
			// 
            PorRut.Components.Clear();
            // Bands are listed headers first, then the data band, then group footers in the
            // reverse order of their group headers. This keeps each footer closing the group its
            // header opened.
            PorRut.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.PageHeaderBand1,
            this.PageFooterBand1,
            this.GroupHeaderBand1,
            this.GroupHeaderBand2,
            this.HeaderBand1,
            this.GroupHeaderBand5,
            this.GroupHeaderBand6,
            this.Datasp_conAnalisisCtaCte,
            this.GroupFooterBand6,
            this.GroupFooterBand5,
            this.GroupFooterBand2,
            this.GroupFooterBand1,
            this.ReportSummaryBand2});
			// 
			// PageHeaderBand5
			// 
            PageHeaderBand5.Components.Clear();
            PageHeaderBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text39,
            this.Text40,
            this.Text42,
            this.Text43,
            this.Text44,
            this.Text45,
            this.Text50,
            this.Text51});
			// 
			// PageFooterBand5
			// 
            PageFooterBand5.Components.Clear();
            PageFooterBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text75,
            this.Text76,
            this.Text79});
			// 
			// GroupHeaderBand21
			// 
            GroupHeaderBand21.Components.Clear();
            GroupHeaderBand21.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text260,
            this.Text261});
			// 
			// GroupHeaderBand17
			// 
            GroupHeaderBand17.Components.Clear();
            GroupHeaderBand17.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text83,
            this.Text108,
            this.Text110});
			// 
			// GroupHeaderBand18
			// 
            GroupHeaderBand18.Components.Clear();
            GroupHeaderBand18.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text115,
            this.Text116,
            this.Text139});
			// 
			// HeaderBand3
			// 
            HeaderBand3.Components.Clear();
            HeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text140,
            this.Text141,
            this.Text150,
            this.Text151,
            this.Text152,
            this.Text156,
            this.Text162,
            this.Text166,
            this.Text170,
            this.Text203,
            this.Text204,
            this.Text205,
            this.Text206});
			// 
			// DataBand4
			// 
            DataBand4.Components.Clear();
            DataBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text210,
            this.Text211,
            this.Text212,
            this.Text213,
            this.Text219,
            this.Text222,
            this.Text223,
            this.Text224,
            this.Text226,
            this.Text231,
            this.Text235,
            this.Text236,
            this.Text238});
			// 
			// GroupFooterBand19
			// 
            GroupFooterBand19.Components.Clear();
            GroupFooterBand19.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text239,
            this.Text240,
            this.Text241,
            this.Text242});
			// 
			// GroupFooterBand20
			// 
            GroupFooterBand20.Components.Clear();
            GroupFooterBand20.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text244,
            this.Text246,
            this.Text248,
            this.Text253});
			// 
			// GroupFooterBand21
			// 
            GroupFooterBand21.Components.Clear();
            GroupFooterBand21.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text262,
            this.Text263,
            this.Text264,
            this.Text265});
			// 
			// ReportSummaryBand5
			// 
            ReportSummaryBand5.Components.Clear();
            ReportSummaryBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text254,
            this.Text255,
            this.Text258,
            this.Text259});
			// 
			// PorUniNeg
			// 
            PorUniNeg.Components.Clear();
            // Here the group headers come in two runs, 21/17/18 before HeaderBand3 and 19/20 after
            // it, while the footers close 17, 18, 19, 20, 21 in order. Changing the position of
            // any group band changes which totals nest inside which.
            PorUniNeg.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.PageHeaderBand5,
            this.PageFooterBand5,
            this.GroupHeaderBand21,
            this.GroupHeaderBand17,
            this.GroupHeaderBand18,
            this.HeaderBand3,
            this.GroupHeaderBand19,
            this.GroupHeaderBand20,
            this.DataBand4,
            this.GroupFooterBand17,
            this.GroupFooterBand18,
            this.GroupFooterBand19,
            this.GroupFooterBand20,
            this.GroupFooterBand21,
            this.ReportSummaryBand5});
			// 
			// Pages
			// 
            Pages.Clear();
            // The pages render in this order: the three portrait layouts (by account, by RUT, by
            // business unit) first, then the three landscape ones.
            Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
            this.PorCuentaVertical,
            this.PorRutVertical,
            this.PorUniNegVertical,
            this.Por_Cuenta,
            this.PorRut,
            this.PorUniNeg});
			// 
			// sp_conAnalisisCtaCte
			// 
            this.sp_conAnalisisCtaCte.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
            new Stimulsoft.Report.Dictionary.StiDataColumn("TipoComprobante", "TipoComprobante", "TipoComprobante", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("numero", "numero", "numero", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("linea", "linea", "linea", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("NombreCuenta", "NombreCuenta", "NombreCuenta", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("clasificacion", "clasificacion", "clasificacion", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("fecha", "fecha", "fecha", typeof(System.DateTime)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("debe", "debe", "debe", typeof(decimal)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("haber", "haber", "haber", typeof(decimal)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("glosa_linea", "glosa_linea", "glosa_linea", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("ctacte", "ctacte", "ctacte", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("digcte", "digcte", "digcte", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("nomcte", "nomcte", "nomcte", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("tipo_docto", "tipo_docto", "tipo_docto", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("num_docto", "num_docto", "num_docto", typeof(long)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("vencimiento", "vencimiento", "vencimiento", typeof(System.DateTime)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("tipoAnalisis", "tipoAnalisis", "tipoAnalisis", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("analisis", "analisis", "analisis", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("descanalisis", "descanalisis", "descanalisis", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("uni_negocio", "uni_negocio", "uni_negocio", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("sistema", "sistema", "sistema", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("saldo_docto", "saldo_docto", "saldo_docto", typeof(decimal)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("alias_doc", "alias_doc", "alias_doc", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("tooltipdoc", "tooltipdoc", "tooltipdoc", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("saldo", "saldo", "saldo", typeof(decimal))});
            // Every name listed here must also appear in the SqlCommand text set in the Connecting
            // handler. Otherwise the indexer lookups in that handler find no entry, or the value
            // never reaches the procedure.
            this.sp_conAnalisisCtaCte.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
            new Stimulsoft.Report.Dictionary.StiDataParameter("@fecini", 31, 0),
            new Stimulsoft.Report.Dictionary.StiDataParameter("@fecfin", 31, 0),
            new Stimulsoft.Report.Dictionary.StiDataParameter("@ctacteini", 22, 10),
            new Stimulsoft.Report.Dictionary.StiDataParameter("@ctactefin", 22, 10),
            new Stimulsoft.Report.Dictionary.StiDataParameter("@ctaini", 22, 10),
            new Stimulsoft.Report.Dictionary.StiDataParameter("@ctafin", 22, 10),
            new Stimulsoft.Report.Dictionary.StiDataParameter("@solosaldo", 22, 5),
            new Stimulsoft.Report.Dictionary.StiDataParameter("@unineg", 8, 0),
            new Stimulsoft.Report.Dictionary.StiDataParameter("@clasificacion", 8, 0),
            new Stimulsoft.Report.Dictionary.StiDataParameter("@betaCtaCte", 22, 5)});
            // The source must be registered in DataSources before rendering, or bands bound to it
            // find no data.
            this.DataSources.Add(this.sp_conAnalisisCtaCte);
            // This marks the source as a stored procedure call rather than a plain query.
            this.sp_conAnalisisCtaCte.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
			// 
			// sp_Registro_Sel
			// 
            this.sp_Registro_Sel.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
            new Stimulsoft.Report.Dictionary.StiDataColumn("idcomuna", "idcomuna", "idcomuna", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("empresa", "empresa", "empresa", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("rutemp", "rutemp", "rutemp", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("digemp", "digemp", "digemp", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("diremp", "diremp", "diremp", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("regemp", "regemp", "regemp", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("ciudad", "ciudad", "ciudad", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("fonemp1", "fonemp1", "fonemp1", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("faxemp1", "faxemp1", "faxemp1", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("emaemp", "emaemp", "emaemp", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("giremp", "giremp", "giremp", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("codigo_postal", "codigo_postal", "codigo_postal", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("codigo_actividad", "codigo_actividad", "codigo_actividad", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_rep", "nombre_rep", "nombre_rep", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("rut_rep", "rut_rep", "rut_rep", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("dv_rep", "dv_rep", "dv_rep", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("giro", "giro", "giro", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("oficina_sii", "oficina_sii", "oficina_sii", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_resol", "fecha_resol", "fecha_resol", typeof(System.DateTime)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("numero_resol", "numero_resol", "numero_resol", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("observaciones", "observaciones", "observaciones", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("Comuna", "Comuna", "Comuna", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_fantasia", "nombre_fantasia", "nombre_fantasia", typeof(string))});
            this.sp_Registro_Sel.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
            new Stimulsoft.Report.Dictionary.StiDataParameter("@rutemp", 8, 0)});
            // This source supplies the company data shown in the page headers.
            this.DataSources.Add(this.sp_Registro_Sel);
            // Both data sources name this connection string key in their constructors. Renaming it
            // here requires the same change in sp_conAnalisisCtaCteDataSource and
            // sp_Registro_SelDataSource.
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("ConexiónPrixusAlremex", "ConexiónPrixusAlremex", "Integrated Security=False;Data Source=203.0.113.10,1433;Initial Catalog=PRIXUS_111", false));
            // These handlers run as each source connects, so the command text and every parameter
            // value are taken from the report variables at render time, not at initialization. A
            // variable changed after this method but before rendering is still picked up.
            this.sp_conAnalisisCtaCte.Connecting += this.Getsp_conAnalisisCtaCte_SqlCommand;
            this.sp_Registro_Sel.Connecting += this.Getsp_Registro_Sel_SqlCommand;
        }
        
        public void Getsp_conAnalisisCtaCte_SqlCommand(object sender, System.EventArgs e)
        {
            // The procedure receives its arguments by position, so the names in this text must
            // stay in the same order as the procedure's signature. Each name must also match an
            // entry in Parameters, because the lookups below use the name as the key.
            this.sp_conAnalisisCtaCte.SqlCommand = "execute sp_conAnalisisCtaCte @fecini, @fecfin, @ctacteini, @ctactefin, @ctaini, @ctafin," +
                "@solosaldo,@unineg,@clasificacion,@betaCtaCte";
            this.sp_conAnalisisCtaCte.Parameters["@fecini"].ParameterValue = FECINI;
            this.sp_conAnalisisCtaCte.Parameters["@fecfin"].ParameterValue = FECFIN;
            // The customer range is bounded by the RUT variables, which feed the procedure's
            // ctacte bounds. The ctacte column is an int, so these are tax ID numbers without the
            // check digit; that digit comes back separately in digcte.
            this.sp_conAnalisisCtaCte.Parameters["@ctacteini"].ParameterValue = RUTINI;
            this.sp_conAnalisisCtaCte.Parameters["@ctactefin"].ParameterValue = RUTFIN;
            this.sp_conAnalisisCtaCte.Parameters["@ctaini"].ParameterValue = CTAINI;
            this.sp_conAnalisisCtaCte.Parameters["@ctafin"].ParameterValue = CTAFIN;
            this.sp_conAnalisisCtaCte.Parameters["@solosaldo"].ParameterValue = SoloSaldo;
            // Only the starting unit variable is passed. The procedure therefore gets a single
            // unit value here, not a range.
            this.sp_conAnalisisCtaCte.Parameters["@unineg"].ParameterValue = UNINEGINI;
            this.sp_conAnalisisCtaCte.Parameters["@clasificacion"].ParameterValue = clasificacion;
            this.sp_conAnalisisCtaCte.Parameters["@betaCtaCte"].ParameterValue = betaCtaCte;
        }

        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
        {
            this.sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel @rutemp";
            // The company RUT selects which company's header row is returned. If RutEmpresa
            // matches no company, the header fields come back empty.
            this.sp_Registro_Sel.Parameters["@rutemp"].ParameterValue = RutEmpresa;
        }
		#region Database
		/// <summary>
		/// A typed view over the current row of sp_conAnalisisCtaCte. Each getter reads the raw
		/// column by name and converts it through StiReport.ChangeType to the declared type.
		/// </summary>
		public class sp_conAnalisisCtaCteDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			/// <summary>
			/// The last constructor argument is 0 here and 30 for sp_Registro_Sel. It is passed to
			/// the StiSqlSource base constructor unchanged.
			/// </summary>
			public sp_conAnalisisCtaCteDataSource() : 
					base("ConexiónPrixusAlremex", "sp_conAnalisisCtaCte", "sp_conAnalisisCtaCte", "", true, false, 0)
			{
			}
			
			#region Properties
			public virtual string TipoComprobante
			{
				get
				{
					return (string)StiReport.ChangeType(this["TipoComprobante"], typeof(string), true);
				}
			}
			public virtual int numero
			{
				get
				{
					return (int)StiReport.ChangeType(this["numero"], typeof(int), true);
				}
			}
			public virtual string cuenta
			{
				get
				{
					return (string)StiReport.ChangeType(this["cuenta"], typeof(string), true);
				}
			}
			public virtual int linea
			{
				get
				{
					return (int)StiReport.ChangeType(this["linea"], typeof(int), true);
				}
			}
			public virtual string NombreCuenta
			{
				get
				{
					return (string)StiReport.ChangeType(this["NombreCuenta"], typeof(string), true);
				}
			}
			public virtual int clasificacion
			{
				get
				{
					return (int)StiReport.ChangeType(this["clasificacion"], typeof(int), true);
				}
			}
			public virtual System.DateTime fecha
			{
				get
				{
					return (System.DateTime)StiReport.ChangeType(this["fecha"], typeof(System.DateTime), true);
				}
			}
			/// <summary>
			/// The debit column. Together with haber it drives the movement totals, and both must
			/// keep the decimal type to avoid rounding in the sums.
			/// </summary>
			public virtual decimal debe
			{
				get
				{
					return (decimal)StiReport.ChangeType(this["debe"], typeof(decimal), true);
				}
			}
			public virtual decimal haber
			{
				get
				{
					return (decimal)StiReport.ChangeType(this["haber"], typeof(decimal), true);
				}
			}
			public virtual string glosa_linea
			{
				get
				{
					return (string)StiReport.ChangeType(this["glosa_linea"], typeof(string), true);
				}
			}
			public virtual int ctacte
			{
				get
				{
					return (int)StiReport.ChangeType(this["ctacte"], typeof(int), true);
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
			public virtual int tipo_docto
			{
				get
				{
					return (int)StiReport.ChangeType(this["tipo_docto"], typeof(int), true);
				}
			}
			/// <summary>
			/// Document numbers are read as long rather than int, so values above the int range
			/// still convert.
			/// </summary>
			public virtual long num_docto
			{
				get
				{
					return (long)StiReport.ChangeType(this["num_docto"], typeof(long), true);
				}
			}
			public virtual System.DateTime vencimiento
			{
				get
				{
					return (System.DateTime)StiReport.ChangeType(this["vencimiento"], typeof(System.DateTime), true);
				}
			}
			public virtual int tipoAnalisis
			{
				get
				{
					return (int)StiReport.ChangeType(this["tipoAnalisis"], typeof(int), true);
				}
			}
			public virtual int analisis
			{
				get
				{
					return (int)StiReport.ChangeType(this["analisis"], typeof(int), true);
				}
			}
			public virtual string descanalisis
			{
				get
				{
					return (string)StiReport.ChangeType(this["descanalisis"], typeof(string), true);
				}
			}
			public virtual int tipo
			{
				get
				{
					return (int)StiReport.ChangeType(this["tipo"], typeof(int), true);
				}
			}
			public virtual int uni_negocio
			{
				get
				{
					return (int)StiReport.ChangeType(this["uni_negocio"], typeof(int), true);
				}
			}
			public virtual string descripcion
			{
				get
				{
					return (string)StiReport.ChangeType(this["descripcion"], typeof(string), true);
				}
			}
			public virtual string sistema
			{
				get
				{
					return (string)StiReport.ChangeType(this["sistema"], typeof(string), true);
				}
			}
			public virtual decimal saldo_docto
			{
				get
				{
					return (decimal)StiReport.ChangeType(this["saldo_docto"], typeof(decimal), true);
				}
			}
			public virtual string alias_doc
			{
				get
				{
					return (string)StiReport.ChangeType(this["alias_doc"], typeof(string), true);
				}
			}
			public virtual string tooltipdoc
			{
				get
				{
					return (string)StiReport.ChangeType(this["tooltipdoc"], typeof(string), true);
				}
			}
			/// <summary>
			/// The running or closing balance as delivered by the procedure; the report itself does
			/// not compute it.
			/// </summary>
			public virtual decimal saldo
			{
				get
				{
					return (decimal)StiReport.ChangeType(this["saldo"], typeof(decimal), true);
				}
			}
			#endregion
		}

		public partial class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			/// <summary>
			/// A typed view over the company row. Only three of the declared columns have getters
			/// here, and the other columns are reachable only by name through the indexer.
			/// </summary>
			public sp_Registro_SelDataSource() : 
					base("ConexiónPrixusAlremex", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
			{
			}
			
			#region Properties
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
			#endregion
		}
		#endregion
    }
}
#pragma warning restore 1591
#endregion StiReportCompiler generated code
