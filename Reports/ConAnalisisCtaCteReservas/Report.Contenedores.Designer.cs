using System;
using System.Windows.Forms;
using System.Data.SqlClient;
using Stimulsoft.Controls;
using Stimulsoft.Base;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;

namespace Reports
{
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report 
    {

		/// <summary>
		/// Wires event handlers, the aggregate list, the band tree of all six pages, the page order
		/// and the two data sources. It dereferences every component field with `+=`, so all of
		/// them must already be constructed; a null band throws NullReferenceException at the first
		/// subscription.
		/// </summary>
		public void InitializeComponent9()
		{
			#region Adding reports handlers
			// EndRender fires after a band has been output, so these handlers see values only once
			// the band is complete. Each band also gets a Rendering handler below. Both must
			// exist, or this wiring fails to compile.
			this.GroupHeaderBand18.EndRender += new System.EventHandler(this.GroupHeaderBand18__EndRender);
			this.GroupHeaderBand17.EndRender += new System.EventHandler(this.GroupHeaderBand17__EndRender);
			this.DataBand5.EndRender += new System.EventHandler(this.DataBand5__EndRender);
			this.GroupHeaderBand10.EndRender += new System.EventHandler(this.GroupHeaderBand10__EndRender);
			this.GroupHeaderBand9.EndRender += new System.EventHandler(this.GroupHeaderBand9__EndRender);
			this.DataBand1.EndRender += new System.EventHandler(this.DataBand1__EndRender);
			this.GroupHeaderBand14.EndRender += new System.EventHandler(this.GroupHeaderBand14__EndRender);
			this.GroupHeaderBand13.EndRender += new System.EventHandler(this.GroupHeaderBand13__EndRender);
			this.GroupHeaderBand22.EndRender += new System.EventHandler(this.GroupHeaderBand22__EndRender);
			this.DataBand3.EndRender += new System.EventHandler(this.DataBand3__EndRender);
			this.GroupHeaderBand4.EndRender += new System.EventHandler(this.GroupHeaderBand4__EndRender);
			this.GroupHeaderBand3.EndRender += new System.EventHandler(this.GroupHeaderBand3__EndRender);
			this.DataBand2.EndRender += new System.EventHandler(this.DataBand2__EndRender);
			this.GroupHeaderBand2.EndRender += new System.EventHandler(this.GroupHeaderBand2__EndRender);
			this.GroupHeaderBand1.EndRender += new System.EventHandler(this.GroupHeaderBand1__EndRender);
			this.Datasp_conAnalisisCtaCte.EndRender += new System.EventHandler(this.Datasp_conAnalisisCtaCte__EndRender);
			this.GroupHeaderBand24.EndRender += new System.EventHandler(this.GroupHeaderBand24__EndRender);
			this.GroupHeaderBand23.EndRender += new System.EventHandler(this.GroupHeaderBand23__EndRender);
			this.GroupHeaderBand27.EndRender += new System.EventHandler(this.GroupHeaderBand27__EndRender);
			this.DataBand4.EndRender += new System.EventHandler(this.DataBand4__EndRender);
			// Rendering fires before a band is output, once per band instance, so anything these
			// handlers set applies to that group or row. GroupHeaderBand3 is wired here among the
			// others, and the order of subscription across different bands has no effect on when
			// they fire.
			this.GroupHeaderBand18.Rendering += new System.EventHandler(this.GroupHeaderBand18__Rendering);
			this.GroupHeaderBand3.Rendering += new System.EventHandler(this.GroupHeaderBand3__Rendering);
			this.GroupHeaderBand17.Rendering += new System.EventHandler(this.GroupHeaderBand17__Rendering);
			this.DataBand5.Rendering += new System.EventHandler(this.DataBand5__Rendering);
			this.GroupHeaderBand10.Rendering += new System.EventHandler(this.GroupHeaderBand10__Rendering);
			this.GroupHeaderBand9.Rendering += new System.EventHandler(this.GroupHeaderBand9__Rendering);
			this.DataBand1.Rendering += new System.EventHandler(this.DataBand1__Rendering);
			this.GroupHeaderBand14.Rendering += new System.EventHandler(this.GroupHeaderBand14__Rendering);
			this.GroupHeaderBand13.Rendering += new System.EventHandler(this.GroupHeaderBand13__Rendering);
			this.GroupHeaderBand22.Rendering += new System.EventHandler(this.GroupHeaderBand22__Rendering);
			this.DataBand3.Rendering += new System.EventHandler(this.DataBand3__Rendering);
			this.GroupHeaderBand4.Rendering += new System.EventHandler(this.GroupHeaderBand4__Rendering);
			this.DataBand2.Rendering += new System.EventHandler(this.DataBand2__Rendering);
			this.GroupHeaderBand1.Rendering += new System.EventHandler(this.GroupHeaderBand1__Rendering);
			this.GroupHeaderBand2.Rendering += new System.EventHandler(this.GroupHeaderBand2__Rendering);
			this.Datasp_conAnalisisCtaCte.Rendering += new System.EventHandler(this.Datasp_conAnalisisCtaCte__Rendering);
			this.GroupHeaderBand24.Rendering += new System.EventHandler(this.GroupHeaderBand24__Rendering);
			this.GroupHeaderBand23.Rendering += new System.EventHandler(this.GroupHeaderBand23__Rendering);
			this.GroupHeaderBand27.Rendering += new System.EventHandler(this.GroupHeaderBand27__Rendering);
			this.DataBand4.Rendering += new System.EventHandler(this.DataBand4__Rendering);
			// This handler is on the report itself, not a band. It runs after every page has
			// rendered, so it can use totals from the whole document.
			this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);
			#endregion Adding reports handlers
            #region AggregateFunctions

            // Each entry is the running state of one summary expression, named after the text
            // component it feeds. A component that shows two sums carries a _Sum1/_Sum2 pair, for
            // example Text117_Sum1 and Text117_Sum2. Adding a total to a band needs a matching
            // entry here, otherwise that aggregate is never stored with the report.
            object[] aggregates = new object[]
			{
			Text118_Sum, 
			Text119_Sum, 
			Text117_Sum1, 
			Text117_Sum2, 
			Text125_Sum, 
			Text126_Sum, 
			Text129_Sum, 
			Text130_Sum, 
			Text131_Sum1, 
			Text131_Sum2, 
			Text127_Sum1, 
			Text127_Sum2, 
			Text140_Sum, 
			Text141_Sum, 
			Text150_Sum1, 
			Text150_Sum2, 
			Text160_Sum, 
			Text161_Sum, 
			Text176_Sum1, 
			Text176_Sum2, 
			Text211_Sum, 
			Text212_Sum, 
			Text164_Sum, 
			Text165_Sum, 
			Text177_Sum1, 
			Text177_Sum2, 
			Text216_Sum, 
			Text217_Sum, 
			Text168_Sum, 
			Text169_Sum, 
			Text178_Sum1, 
			Text178_Sum2, 
			Text213_Sum1, 
			Text213_Sum2, 
			Text218_Sum1, 
			Text218_Sum2, 
			Text321_Sum, 
			Text322_Sum, 
			Text324_Sum1, 
			Text324_Sum2, 
			Text220_Sum, 
			Text221_Sum, 
			Text222_Sum1, 
			Text222_Sum2, 
			Text62_Sum1, 
			Text62_Sum2, 
			Text61_Sum, 
			Text60_Sum, 
			Text67_Sum, 
			Text68_Sum, 
			Text69_Sum1, 
			Text69_Sum2, 
			Text53_Sum, 
			Text54_Sum, 
			Text31_Sum, 
			Text32_Sum, 
			Text33_Sum1, 
			Text33_Sum2, 
			Text270_Sum, 
			Text271_Sum, 
			Text274_Sum, 
			Text275_Sum, 
			Text55_Sum1, 
			Text55_Sum2, 
			Text71_Sum, 
			Text72_Sum, 
			Text74_Sum1, 
			Text74_Sum2, 
			Text272_Sum1, 
			Text272_Sum2, 
			Text276_Sum1, 
			Text276_Sum2, 
			Text292_Sum, 
			Text293_Sum, 
			Text294_Sum1, 
			Text294_Sum2, 
			Text278_Sum, 
			Text279_Sum, 
			Text280_Sum1, 
			Text280_Sum2
			};
			// The whole array is replaced, so any aggregate missing from the list above drops out
			// of AggregateFunctions.
			this.AggregateFunctions = aggregates;
            #endregion AggregateFunctions

        
			#region PorUniNeg
            // Each band is cleared before AddRange, so calling this method again rebuilds the
            // child list instead of appending duplicates. The same pattern repeats for every band
            // and page below.
            this.PageHeaderBand6.Components.Clear(); //Added from template
            // The page header for the business-unit page. It holds eight text components, the same
            // count as the page headers of the other five pages.
            this.PageHeaderBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text226,
			this.Text227,
			this.Text228,
			this.Text229,
			this.Text230,
			this.Text231,
			this.Text232,
			this.Text233});
            this.PageFooterBand6.Components.Clear(); //Added from template
            this.PageFooterBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text234,
			this.Text235,
			this.Text236});
            this.GroupHeaderBand27.Components.Clear(); //Added from template
            this.GroupHeaderBand27.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text289,
			this.Text290});
            this.GroupHeaderBand23.Components.Clear(); //Added from template
            this.GroupHeaderBand23.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text237,
			this.Text238,
			this.Text239});
            this.GroupHeaderBand24.Components.Clear(); //Added from template
            this.GroupHeaderBand24.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text240,
			this.Text241,
			this.Text242});
            this.HeaderBand5.Components.Clear(); //Added from template
            this.HeaderBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text243,
			this.Text244,
			this.Text245,
			this.Text246,
			this.Text247,
			this.Text248,
			this.Text249,
			this.Text250,
			this.Text251,
			this.Text252,
			this.Text253,
			this.Text254,
			this.Text255});
            this.DataBand4.Components.Clear(); //Added from template
            this.DataBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text256,
			this.Text257,
			this.Text258,
			this.Text259,
			this.Text260,
			this.Text261,
			this.Text262,
			this.Text263,
			this.Text264,
			this.Text265,
			this.Text266,
			this.Text267,
			this.Text268});
            this.GroupFooterBand23.Components.Clear(); //Added from template
            this.GroupFooterBand23.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text269,
			this.Text270,
			this.Text271,
			this.Text272});
            this.GroupFooterBand24.Components.Clear(); //Added from template
            this.GroupFooterBand24.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text273,
			this.Text274,
			this.Text275,
			this.Text276});
            this.GroupFooterBand25.Components.Clear(); //Added from template
            this.GroupFooterBand25.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text291,
			this.Text292,
			this.Text293,
			this.Text294});
            this.ReportSummaryBand6.Components.Clear(); //Added from template
            this.ReportSummaryBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text277,
			this.Text278,
			this.Text279,
			this.Text280});
            this.PorUniNeg.Components.Clear(); //Added from template
            // A page holds its bands in the order listed here. In this page the group headers run
            // 27, 23, 24, 25, 26 and the footers run 21 to 25. The other pages list their footers
            // in reverse of their headers, so changing this order changes which footer closes
            // which group.
            this.PorUniNeg.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.PageHeaderBand6,
			this.PageFooterBand6,
			this.GroupHeaderBand27,
			this.GroupHeaderBand23,
			this.GroupHeaderBand24,
			this.HeaderBand5,
			this.GroupHeaderBand25,
			this.GroupHeaderBand26,
			this.DataBand4,
			this.GroupFooterBand21,
			this.GroupFooterBand22,
			this.GroupFooterBand23,
			this.GroupFooterBand24,
			this.GroupFooterBand25,
			this.ReportSummaryBand6});
			#endregion PorUniNeg
            #region PorUniNegVertical
            this.PageHeaderBand4.Components.Clear(); //Added from template
            this.PageHeaderBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text124,
			this.Text138,
			this.Text139,
			this.Text152,
			this.Text156,
			this.Text162,
			this.Text166,
			this.Text170});
            this.PageFooterBand4.Components.Clear(); //Added from template
            this.PageFooterBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text179,
			this.Text180,
			this.Text181});
            this.GroupHeaderBand22.Components.Clear(); //Added from template
            this.GroupHeaderBand22.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text223,
			this.Text224});
            this.GroupHeaderBand13.Components.Clear(); //Added from template
            this.GroupHeaderBand13.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text182,
			this.Text183,
			this.Text184});
            this.GroupHeaderBand14.Components.Clear(); //Added from template
            this.GroupHeaderBand14.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text185,
			this.Text186,
			this.Text187});
            this.HeaderBand2.Components.Clear(); //Added from template
            this.HeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text188,
			this.Text189,
			this.Text190,
			this.Text191,
			this.Text192,
			this.Text193,
			this.Text194,
			this.Text195,
			this.Text196,
			this.Text197,
			this.Text198,
			this.Text199,
			this.Text325});
            this.DataBand3.Components.Clear(); //Added from template
            this.DataBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text200,
			this.Text201,
			this.Text202,
			this.Text203,
			this.Text204,
			this.Text205,
			this.Text206,
			this.Text207,
			this.Text208,
			this.Text209,
			this.Text210,
			this.Text225});
            this.GroupFooterBand15.Components.Clear(); //Added from template
            // Text211, Text212 and Text213 have aggregates in the list above. Text214 has none.
            this.GroupFooterBand15.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text214,
			this.Text211,
			this.Text212,
			this.Text213});
            this.GroupFooterBand16.Components.Clear(); //Added from template
            this.GroupFooterBand16.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text215,
			this.Text216,
			this.Text217,
			this.Text218});
            this.GroupFooterBand26.Components.Clear(); //Added from template
            this.GroupFooterBand26.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text320,
			this.Text321,
			this.Text322,
			this.Text324});
            this.ReportSummaryBand4.Components.Clear(); //Added from template
            this.ReportSummaryBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text219,
			this.Text220,
			this.Text221,
			this.Text222});
            this.PorUniNegVertical.Components.Clear(); //Added from template
            // Same band set as PorUniNeg with different band numbers. The totals here come from
            // Text211 to Text222 and Text321/Text322/Text324 in the aggregate list.
            this.PorUniNegVertical.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.PageHeaderBand4,
			this.PageFooterBand4,
			this.GroupHeaderBand22,
			this.GroupHeaderBand13,
			this.GroupHeaderBand14,
			this.HeaderBand2,
			this.GroupHeaderBand15,
			this.GroupHeaderBand16,
			this.DataBand3,
			this.GroupFooterBand13,
			this.GroupFooterBand14,
			this.GroupFooterBand15,
			this.GroupFooterBand16,
			this.GroupFooterBand26,
			this.ReportSummaryBand4});
			#endregion PorUniNegVertical
            #region Por_Cuenta_Resumida
            this.PageHeaderBand2.Components.Clear(); //Added from template
            this.PageHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text2,
			this.Text5,
			this.Text6,
			this.Text7,
			this.Text29,
			this.Text35,
			this.Text36,
			this.Text38});
            this.PageFooterBand2.Components.Clear(); //Added from template
            this.PageFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text65,
			this.Text155,
			this.Text154});
            this.GroupHeaderBand3.Components.Clear(); //Added from template
            this.GroupHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text102,
			this.Text103,
			this.Text104});
            this.HeaderBand3.Components.Clear(); //Added from template
            this.HeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text108,
			this.Text110,
			this.Text115,
			this.Text116,
			this.Text50,
			this.Text51});
            this.GroupFooterBand4.Components.Clear(); //Added from template
            // Text62, Text61 and Text60 carry aggregates from the list above; the other texts in
            // this footer do not.
            this.GroupFooterBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text62,
			this.Text61,
			this.Text60,
			this.Text79,
			this.Text83,
			this.Text75,
			this.Text76});
            this.GroupFooterBand3.Components.Clear(); //Added from template
            this.GroupFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text132,
			this.Text129,
			this.Text130,
			this.Text131,
			this.Text44});
            this.ReportSummaryBand1.Components.Clear(); //Added from template
            this.ReportSummaryBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text66,
			this.Text67,
			this.Text68,
			this.Text69,
			this.Text45});
            this.Por_Cuenta_Resumida.Components.Clear(); //Added from template
            // Headers 3, 4, 7 and 8 are matched by footers 8, 7, 4 and 3, innermost first. Keep
            // this mirrored order if a group level is added.
            this.Por_Cuenta_Resumida.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.PageHeaderBand2,
			this.PageFooterBand2,
			this.GroupHeaderBand3,
			this.GroupHeaderBand4,
			this.GroupHeaderBand7,
			this.GroupHeaderBand8,
			this.HeaderBand3,
			this.DataBand2,
			this.GroupFooterBand8,
			this.GroupFooterBand7,
			this.GroupFooterBand4,
			this.GroupFooterBand3,
			this.ReportSummaryBand1});
			#endregion Por_Cuenta_Resumida
            #region PorRutVertical
            this.PageHeaderBand3.Components.Clear(); //Added from template
            this.PageHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text3,
			this.Text81,
			this.Text82,
			this.Text96,
			this.Text97,
			this.Text98,
			this.Text73,
			this.Text80});
            this.PageFooterBand3.Components.Clear(); //Added from template
            this.PageFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text99,
			this.Text100,
			this.Text101});
            this.GroupHeaderBand9.Components.Clear(); //Added from template
            this.GroupHeaderBand9.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text105,
			this.Text106,
			this.Text107});
            this.GroupHeaderBand10.Components.Clear(); //Added from template
            this.GroupHeaderBand10.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text109,
			this.Text111,
			this.Text112});
            this.HeaderBand4.Components.Clear(); //Added from template
            this.HeaderBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text113,
			this.Text114,
			this.Text133,
			this.Text134,
			this.Text135,
			this.Text136,
			this.Text137,
			this.Text142,
			this.Text143,
			this.Text157,
			this.Text158,
			this.Text172});
            this.DataBand1.Components.Clear(); //Added from template
            this.DataBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text144,
			this.Text145,
			this.Text146,
			this.Text147,
			this.Text153,
			this.Text148,
			this.Text149,
			this.Text171,
			this.Text173,
			this.Text174,
			this.Text175});
            this.GroupFooterBand11.Components.Clear(); //Added from template
            this.GroupFooterBand11.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text160,
			this.Text161,
			this.Text176,
			this.Text159});
            this.GroupFooterBand12.Components.Clear(); //Added from template
            this.GroupFooterBand12.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text163,
			this.Text164,
			this.Text165,
			this.Text177});
            this.ReportSummaryBand3.Components.Clear(); //Added from template
            this.ReportSummaryBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text167,
			this.Text168,
			this.Text169,
			this.Text178});
            this.GroupHeaderBand21.Components.Clear(); //Added from template
            this.GroupHeaderBand21.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text318,
			this.Text319});
            this.PorRutVertical.Components.Clear(); //Added from template
            // GroupHeaderBand21 comes last in this list, after the summary band, unlike the
            // matching header on the other vertical pages.
            this.PorRutVertical.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.PageHeaderBand3,
			this.PageFooterBand3,
			this.GroupHeaderBand9,
			this.GroupHeaderBand10,
			this.HeaderBand4,
			this.GroupHeaderBand11,
			this.GroupHeaderBand12,
			this.DataBand1,
			this.GroupFooterBand9,
			this.GroupFooterBand10,
			this.GroupFooterBand11,
			this.GroupFooterBand12,
			this.ReportSummaryBand3,
			this.GroupHeaderBand21});
			#endregion PorRutVertical
            #region PorRut
            this.PageHeaderBand1.Components.Clear(); //Added from template
            this.PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text1,
			this.Text4,
			this.Text19,
			this.Text22,
			this.Text23,
			this.Text27,
			this.Text41,
			this.Text37});
            this.PageFooterBand1.Components.Clear(); //Added from template
            this.PageFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text64,
			this.Text77,
			this.Text78});
            this.GroupHeaderBand1.Components.Clear(); //Added from template
            this.GroupHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text30,
			this.Text26,
			this.Text28});
            this.GroupHeaderBand2.Components.Clear(); //Added from template
            this.GroupHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text24,
			this.Text25,
			this.Text52});
            this.HeaderBand1.Components.Clear(); //Added from template
            this.HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text11,
			this.Text10,
			this.Text12,
			this.Text13,
			this.Text9,
			this.Text14,
			this.Text15,
			this.Text8,
			this.Text17,
			this.Text18,
			this.Text20,
			this.Text46,
			this.Text47});
            this.Datasp_conAnalisisCtaCte.Components.Clear(); //Added from template
            // Besides the bound field texts, this data band holds Text16, Text21, Text48 and
            // Text49, so a detail row shows more than the stored procedure columns alone.
            this.Datasp_conAnalisisCtaCte.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Datasp_conAnalisisCtaCte_fecha,
			this.Datasp_conAnalisisCtaCte_numero,
			this.Datasp_conAnalisisCtaCte_TipoComprobante,
			this.Datasp_conAnalisisCtaCte_glosa_linea,
			this.Datasp_conAnalisisCtaCte_debe,
			this.Datasp_conAnalisisCtaCte_haber,
			this.Datasp_conAnalisisCtaCte_NombreDocto,
			this.Datasp_conAnalisisCtaCte_num_docto,
			this.Datasp_conAnalisisCtaCte_vencimiento,
			this.Text16,
			this.Text21,
			this.Text48,
			this.Text49});
            this.GroupFooterBand2.Components.Clear(); //Added from template
            // Text53, Text54 and Text55 take totals for the inner counterpart group, while
            // GroupFooterBand1 below totals the outer group through Text31, Text32 and Text33.
            this.GroupFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text56,
			this.Text53,
			this.Text54,
			this.Text55});
            this.GroupFooterBand1.Components.Clear(); //Added from template
            this.GroupFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text34,
			this.Text31,
			this.Text32,
			this.Text33});
            this.ReportSummaryBand2.Components.Clear(); //Added from template
            // The report summary prints once, after the last group, with grand totals from Text71,
            // Text72 and Text74.
            this.ReportSummaryBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text70,
			this.Text71,
			this.Text72,
			this.Text74});
            this.PorRut.Components.Clear(); //Added from template
            // The data band here is Datasp_conAnalisisCtaCte itself, which has its own Rendering
            // and EndRender handlers above.
            this.PorRut.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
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
			#endregion PorRut
            #region Por_Cuenta_Vertical_Resumida
            this.PageHeaderBand5.Components.Clear(); //Added from template
            this.PageHeaderBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text39,
			this.Text40,
			this.Text42,
			this.Text43,
			this.Text57,
			this.Text58,
			this.Text59,
			this.Text63});
            this.PageFooterBand5.Components.Clear(); //Added from template
            this.PageFooterBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text84,
			this.Text85,
			this.Text86});
            this.GroupHeaderBand17.Components.Clear(); //Added from template
            this.GroupHeaderBand17.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text87,
			this.Text88,
			this.Text89});
            this.HeaderBand7.Components.Clear(); //Added from template
            this.HeaderBand7.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text90,
			this.Text91,
			this.Text93,
			this.Text94,
			this.Text95,
			this.Text92});
            this.GroupFooterBand18.Components.Clear(); //Added from template
            this.GroupFooterBand18.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text118,
			this.Text119,
			this.Text120,
			this.Text121,
			this.Text122,
			this.Text123,
			this.Text117});
            this.GroupFooterBand17.Components.Clear(); //Added from template
            this.GroupFooterBand17.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text125,
			this.Text126,
			this.Text128,
			this.Text127});
            this.ReportSummaryBand5.Components.Clear(); //Added from template
            this.ReportSummaryBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.Text140,
			this.Text141,
			this.Text151,
			this.Text150});
            this.Por_Cuenta_Vertical_Resumida.Components.Clear(); //Added from template
            // Headers 17, 18, 19 and 20 close through footers 20, 19, 18 and 17. Only
            // GroupHeaderBand17 and GroupHeaderBand18 have handlers wired above.
            this.Por_Cuenta_Vertical_Resumida.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
			this.PageHeaderBand5,
			this.PageFooterBand5,
			this.GroupHeaderBand17,
			this.GroupHeaderBand18,
			this.GroupHeaderBand19,
			this.GroupHeaderBand20,
			this.HeaderBand7,
			this.DataBand5,
			this.GroupFooterBand20,
			this.GroupFooterBand19,
			this.GroupFooterBand18,
			this.GroupFooterBand17,
			this.ReportSummaryBand5});
			            #region Pages

            // Clearing first means the report ends up with exactly these six pages, in this order.
            // Output pages follow this order, so the vertical account summary renders first and
            // the business-unit page renders last.
            this.Pages.Clear();
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
				this.Por_Cuenta_Vertical_Resumida,
				this.PorRutVertical,
				this.PorUniNegVertical,
				this.Por_Cuenta_Resumida,
				this.PorRut,
				this.PorUniNeg});
	            #endregion Pages
			#endregion Por_Cuenta_Vertical_Resumida
			#region DataSources
            // As a StoredProcedure source, the command text is treated as a procedure name, and
            // the parameters below are sent as procedure parameters instead of being spliced into
            // SQL text.
            this.sp_conAnalisisCtaCte.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
			// Column names and CLR types must match what the procedure returns. num_docto is long,
			// not int, so a document number above int range still fits. debe, haber and
			// saldo_docto are decimal, which keeps currency totals free of floating-point
			// rounding.
			this.sp_conAnalisisCtaCte.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
						new Stimulsoft.Report.Dictionary.StiDataColumn("TipoComprobante", "TipoComprobante", "TipoComprobante", typeof(string)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("numero", "numero", "numero", typeof(int)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("NombreCuenta", "NombreCuenta", "NombreCuenta", typeof(string)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("clasificacion", "clasificacion", "clasificacion", typeof(int)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("fecha", "fecha", "fecha", typeof(System.DateTime)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("debe", "debe", "debe", typeof(decimal)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("haber", "haber", "haber", typeof(decimal)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("ctacte", "ctacte", "ctacte", typeof(int)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("digcte", "digcte", "digcte", typeof(string)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("nomcte", "nomcte", "nomcte", typeof(string)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("tipo_docto", "tipo_docto", "tipo_docto", typeof(int)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("NombreDocto", "NombreDocto", "NombreDocto", typeof(string)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("num_docto", "num_docto", "num_docto", typeof(long)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("vencimiento", "vencimiento", "vencimiento", typeof(System.DateTime)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("glosa_linea", "glosa_linea", "glosa_linea", typeof(string)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("uni_negocio", "uni_negocio", "uni_negocio", typeof(int)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("UnidadNegocio", "UnidadNegocio", "UnidadNegocio", typeof(string)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("linea", "linea", "linea", typeof(int)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("saldo_docto", "saldo_docto", "saldo_docto", typeof(decimal)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("Tipo", "Tipo", "Tipo", typeof(int)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("alias_doc", "alias_doc", "alias_doc", typeof(string)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("sistema", "sistema", "sistema", typeof(string)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("tooltipdoc", "tooltipdoc", "tooltipdoc", typeof(string)),
						new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string))});
			// The two date bounds are declared with size 0. The account and counterpart ranges use
			// size 10, and @betaCtaCte uses size 5. The names have to match the procedure's
			// parameter names, because SQL Server binds by name.
			this.sp_conAnalisisCtaCte.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
						new Stimulsoft.Report.Dictionary.StiDataParameter("@fecini", 31, 0),
						new Stimulsoft.Report.Dictionary.StiDataParameter("@fecfin", 31, 0),
						new Stimulsoft.Report.Dictionary.StiDataParameter("@ctacteini", 22, 10),
						new Stimulsoft.Report.Dictionary.StiDataParameter("@ctactefin", 22, 10),
						new Stimulsoft.Report.Dictionary.StiDataParameter("@ctaini", 22, 10),
						new Stimulsoft.Report.Dictionary.StiDataParameter("@ctafin", 22, 10),
						new Stimulsoft.Report.Dictionary.StiDataParameter("@betaCtaCte", 22, 5)});
            // A source must be in DataSources before any band can bind to it by name.
            this.DataSources.Add(this.sp_conAnalisisCtaCte);
            // No Type or Parameters are set on this source here, unlike sp_conAnalisisCtaCte. Its
            // columns describe the single company record that page headers can read.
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
            // The company source is registered separately from the analysis source and has no
            // Connecting handler beyond the one wired below.
            this.DataSources.Add(this.sp_Registro_Sel);
			#endregion DataSources

			// Registers the SQL Server connection under the name "ConexiónPeldarexAlremex", the
			// same name as this file. The last argument is passed as false.
			this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("ConexiónPeldarexAlremex", "ConexiónPeldarexAlremex", "Initial Catalog=PELDAREX_111;Integrated Security=False;Data Sourc" +
						"e=203.0.113.10,1433;Persist Security Info=False", false));
			#region Adding handlers
			// The Connecting handlers run before each source opens, so the SQL command for each
			// stored procedure is built there rather than fixed here.
			this.sp_conAnalisisCtaCte.Connecting += new System.EventHandler(this.Getsp_conAnalisisCtaCte_SqlCommand);
			this.sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
			#endregion Adding handlers
		}
	}
}
