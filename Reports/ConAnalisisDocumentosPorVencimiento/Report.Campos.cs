/*
 * Declares the report's state as public fields: parameters such as the date, account and RUT
 * ranges, business unit, flags and balance, plus every page, band, text, interaction, sum
 * aggregate and data source. The constructor's call to InitializeComponent fills all of them. Each
 * parameter field is also registered in Dictionary.Variables with the same default, so a default
 * changed in one place must be changed in the other.
 */
namespace Reports
{
    /// <summary>
    /// Analisis de Documentos por Vencimiento: los campos del informe (variables, paginas, bandas, textos y fuentes de
    /// datos en el orden del disenador) y su constructor, que Report.cs usa y ninguna pieza declara.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// InitializeComponent sets both dates to this.Today, and both dictionary variables
        /// evaluate the expression "Today".
        /// </summary>
        public System.DateTime FECINI;
        public System.DateTime FECFIN;
        /// <summary>
        /// The ranges are strings. They default to "0"–"99999999" for accounts and "0"–"999999999"
        /// for RUT.
        /// </summary>
        public string CTAINI;
        public string CTAFIN;
        public string RUTINI;
        public string RUTFIN;
        public string RutEmpresa;
        /// <summary>
        /// Resumen defaults to 1 and Condicion to 0.
        /// </summary>
        public int Resumen;
        public int Condicion;
        /// <summary>
        /// SoloSaldo defaults to false and Saldoenlinea to 0m.
        /// </summary>
        public bool SoloSaldo;
        public decimal Saldoenlinea;
        /// <summary>
        /// The defaults are "TODAS" and -1.
        /// </summary>
        public string descunineg;
        public int UNINEGINI;
        public int clasificacion;
        public string identificadorEmp;
        public bool betaCtaCte;
        /// <summary>
        /// Component fields stay null until InitializeComponent runs. That method adds the bands to
        /// Por_Cuenta in this order: page header, page footer, group headers 3 and 4, headers 2 and
        /// 3, the data band, then the group footer.
        /// </summary>
        public Stimulsoft.Report.Components.StiPage Por_Cuenta;
        public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand1;
        public Stimulsoft.Report.Components.StiText Text29;
        public Stimulsoft.Report.Components.StiText Text50;
        public Stimulsoft.Report.Components.StiText Text51;
        public Stimulsoft.Report.Components.StiText Text38;
        public Stimulsoft.Report.Components.StiText Text40;
        public Stimulsoft.Report.Components.StiText Text39;
        public Stimulsoft.Report.Components.StiText Text42;
        public Stimulsoft.Report.Components.StiText Text44;
        public Stimulsoft.Report.Components.StiText Text45;
        public Stimulsoft.Report.Components.StiText Text77;
        public Stimulsoft.Report.Components.StiText Text78;
        public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand1;
        public Stimulsoft.Report.Components.StiText Text65;
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand3;
        public Stimulsoft.Report.Components.StiText Text102;
        public Stimulsoft.Report.Components.StiText Text103;
        public Stimulsoft.Report.Components.StiText Text104;
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand4;
        public Stimulsoft.Report.Components.StiText Text57;
        public Stimulsoft.Report.Components.StiText Text58;
        public Stimulsoft.Report.Components.StiText Text59;
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand2;
        public Stimulsoft.Report.Components.StiText Text84;
        public Stimulsoft.Report.Components.StiText Text85;
        public Stimulsoft.Report.Components.StiText Text86;
        public Stimulsoft.Report.Components.StiText Text87;
        public Stimulsoft.Report.Components.StiText Text88;
        public Stimulsoft.Report.Components.StiText Text89;
        public Stimulsoft.Report.Components.StiText Text90;
        public Stimulsoft.Report.Components.StiText Text91;
        public Stimulsoft.Report.Components.StiText Text92;
        public Stimulsoft.Report.Components.StiText Text93;
        public Stimulsoft.Report.Components.StiText Text94;
        public Stimulsoft.Report.Components.StiText Text95;
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand3;
        public Stimulsoft.Report.Components.StiText Text116;
        public Stimulsoft.Report.Components.StiText Text108;
        public Stimulsoft.Report.Components.StiText Text110;
        public Stimulsoft.Report.Components.StiText Text115;
        /// <summary>
        /// Reads rows from sp_conAnalisisCtaCte, sorted ascending by cuenta, ctacte, fecha, numero
        /// and linea in turn.
        /// </summary>
        public Stimulsoft.Report.Components.StiDataBand Datasp_conAnalisisCtaCte;
        public Stimulsoft.Report.Components.StiText Text126;
        public Stimulsoft.Report.Components.StiText Text118;
        /// <summary>
        /// Text118, Text123 and Text124 also get GetTag handlers. Text123 and Text124 get
        /// GetToolTip handlers as well.
        /// </summary>
        public Stimulsoft.Report.Components.StiInteraction Text118_Interaction;
        public Stimulsoft.Report.Components.StiText Text117;
        public Stimulsoft.Report.Components.StiText Text119;
        public Stimulsoft.Report.Components.StiText Text120;
        public Stimulsoft.Report.Components.StiText Text121;
        public Stimulsoft.Report.Components.StiText Text122;
        public Stimulsoft.Report.Components.StiText Text125;
        public Stimulsoft.Report.Components.StiText Text123;
        public Stimulsoft.Report.Components.StiInteraction Text123_Interaction;
        public Stimulsoft.Report.Components.StiText Text124;
        public Stimulsoft.Report.Components.StiInteraction Text124_Interaction;
        public Stimulsoft.Report.Components.StiText Text127;
        public Stimulsoft.Report.Components.StiText Text128;
        public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand1;
        public Stimulsoft.Report.Components.StiText Text63;
        public Stimulsoft.Report.Components.StiText Text74;
        /// <summary>
        /// Both sums are placed in AggregateFunctions in this order. They belong to Text74, a
        /// Totals text in GroupFooterBand1.
        /// </summary>
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text74_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text74_Sum2;
        public Stimulsoft.Report.Components.StiWatermark Por_Cuenta_Watermark;
        public Stimulsoft.Report.Print.StiPrinterSettings Report_PrinterSettings;
        /// <summary>
        /// Both data sources are created first in InitializeComponent. Their columns are added
        /// later, along with parameters for sp_conAnalisisCtaCte only. Each source's Connecting
        /// event runs its own SqlCommand handler.
        /// </summary>
        public sp_conAnalisisCtaCteDataSource sp_conAnalisisCtaCte;
        public sp_Registro_SelDataSource sp_Registro_Sel;

        /// <summary>
        /// All defaults, components and wiring come from InitializeComponent, so a Report is usable
        /// only once this constructor returns.
        /// </summary>
        public Report()
        {
            this.InitializeComponent();
        }
    }
}
