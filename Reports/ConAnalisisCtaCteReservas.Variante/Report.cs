/*
 * Declares the fields of a Stimulsoft report class (a subclass of StiReport split across partial
 * declarations): first a block of typed report parameters, then the component tree of six pages,
 * then printer settings and two data-source fields. Each page has the same band layout: a page
 * header, a page footer, nested group headers, a column header band, a data band, group footers, a
 * report summary band and a watermark. Totals come from StiSumDecimalFunctionService fields, each
 * named after the text component whose value it feeds. Only field declarations appear here, with
 * no methods and no initializers.
 */
namespace Reports
{
	using System;
	using System.Drawing.Drawing2D;
	using Stimulsoft.Report;
	using Stimulsoft.Report.Dialogs;
	using Stimulsoft.Report.Components;
	
	public partial class Report : Stimulsoft.Report.StiReport
	{
		/// <summary>
		/// Report parameters declared as plain public fields. Any code holding the instance can
		/// read or assign them directly, with no validation on the way in. With no initializers
		/// here, each field keeps its type default until something assigns it: DateTime.MinValue
		/// for the two DateTime fields, null for the strings, 0 for the ints and the decimal, and
		/// false for the bools. An expression that reads one before assignment sees those defaults,
		/// not an empty or neutral filter.
		/// </summary>
		public System.DateTime FECINI;
		public System.DateTime FECFIN;
		public string CTAINI;
		public string CTAFIN;
		public string RUTINI;
		public string RUTFIN;
		public string RutEmpresa;
		/// <summary>
		/// The two int fields that follow default to 0, so an unassigned instance sees 0 for both.
		/// </summary>
		public int Resumen;
		public int Condicion;
		/// <summary>
		/// Both bool fields (this one and betaCtaCte below) default to false when unassigned.
		/// </summary>
		public bool SoloSaldo;
		/// <summary>
		/// This is the only decimal among the parameters; it defaults to 0m.
		/// </summary>
		public decimal Saldoenlinea;
		public string descunineg;
		public int UNINEGINI;
		public int clasificacion;
		public string identificadorEmp;
		public string titulo;
		public bool betaCtaCte;
		/// <summary>
		/// First of six StiPage fields. In declaration order the components of this page run from
		/// here to its watermark. This page's data band has no text fields of its own, so what it
		/// prints comes from its group headers, group footers and summary band.
		/// </summary>
		public Stimulsoft.Report.Components.StiPage Por_Cuenta_Vertical_Resumida;
		/// <summary>
		/// The page header band repeats at the top of every rendered page of this StiPage. It holds
		/// the eight text fields declared below it.
		/// </summary>
		public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand5;
		public Stimulsoft.Report.Components.StiText Text39;
		public Stimulsoft.Report.Components.StiText Text40;
		public Stimulsoft.Report.Components.StiText Text42;
		public Stimulsoft.Report.Components.StiText Text43;
		public Stimulsoft.Report.Components.StiText Text57;
		public Stimulsoft.Report.Components.StiText Text58;
		public Stimulsoft.Report.Components.StiText Text59;
		public Stimulsoft.Report.Components.StiText Text63;
		/// <summary>
		/// The page footer band repeats at the bottom of every rendered page of this StiPage, with
		/// three texts.
		/// </summary>
		public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand5;
		public Stimulsoft.Report.Components.StiText Text84;
		public Stimulsoft.Report.Components.StiText Text85;
		public Stimulsoft.Report.Components.StiText Text86;
		/// <summary>
		/// The first of four group header bands on this page (17 to 20). Only band 17 declares text
		/// fields. Bands 18, 19 and 20 are declared with no components of their own, so they group
		/// rows without printing any field listed here. The footers further down are declared in
		/// the reverse order (20, 19, 18, 17), matching the nesting of the headers.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand17;
		public Stimulsoft.Report.Components.StiText Text87;
		public Stimulsoft.Report.Components.StiText Text88;
		public Stimulsoft.Report.Components.StiText Text89;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand18;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand19;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand20;
		/// <summary>
		/// This header band prints column captions above the rows of DataBand5. On this page it
		/// holds nine text fields.
		/// </summary>
		public Stimulsoft.Report.Components.StiHeaderBand HeaderBand7;
		public Stimulsoft.Report.Components.StiText Text90;
		public Stimulsoft.Report.Components.StiText Text91;
		public Stimulsoft.Report.Components.StiText Text93;
		public Stimulsoft.Report.Components.StiText Text94;
		public Stimulsoft.Report.Components.StiText Text95;
		public Stimulsoft.Report.Components.StiText Text92;
		public Stimulsoft.Report.Components.StiText Text124;
		public Stimulsoft.Report.Components.StiText Text138;
		public Stimulsoft.Report.Components.StiText Text156;
		/// <summary>
		/// The data band repeats once per row of its bound data. No text fields are declared
		/// between it and the next footer, so each row adds to the footer sums without printing a
		/// line of its own.
		/// </summary>
		public Stimulsoft.Report.Components.StiDataBand DataBand5;
		/// <summary>
		/// This closing footer carries the same total pattern that every sum-bearing band in this
		/// class uses. It has two texts backed by a single sum service each, one text backed by a
		/// pair of sum services (Sum1 and Sum2), and some further texts with no sum service at all.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand20;
		public Stimulsoft.Report.Components.StiText Text118;
		/// <summary>
		/// A StiSumDecimalFunctionService accumulates a decimal total over the rows reached while
		/// its band is in scope. The field name ties it to the text it belongs to, here Text118.
		/// </summary>
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text118_Sum;
		public Stimulsoft.Report.Components.StiText Text117;
		/// <summary>
		/// Text117 has two sum services rather than one. Its value is therefore built from two
		/// separate accumulated totals. The field names do not show how the two are combined, so a
		/// change to either total affects Text117.
		/// </summary>
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text117_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text117_Sum2;
		public Stimulsoft.Report.Components.StiText Text119;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text119_Sum;
		public Stimulsoft.Report.Components.StiText Text121;
		public Stimulsoft.Report.Components.StiText Text123;
		public Stimulsoft.Report.Components.StiText Text139;
		public Stimulsoft.Report.Components.StiText Text152;
		public Stimulsoft.Report.Components.StiText Text162;
		public Stimulsoft.Report.Components.StiText Text120;
		public Stimulsoft.Report.Components.StiText Text122;
		/// <summary>
		/// GroupFooterBand19 has no components declared after it; it closes its group without
		/// printing a field listed here.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand19;
		/// <summary>
		/// GroupFooterBand18 repeats the four-service total shape: Text170 and Text179 each have
		/// one sum, and Text180 has two.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand18;
		public Stimulsoft.Report.Components.StiText Text166;
		public Stimulsoft.Report.Components.StiText Text170;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text170_Sum;
		public Stimulsoft.Report.Components.StiText Text179;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text179_Sum;
		public Stimulsoft.Report.Components.StiText Text180;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text180_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text180_Sum2;
		/// <summary>
		/// The outermost group footer on this page. It has the same shape: Text125 and Text126 have
		/// single sums, Text127 has a pair, and Text128 has no sum service.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand17;
		public Stimulsoft.Report.Components.StiText Text125;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text125_Sum;
		public Stimulsoft.Report.Components.StiText Text126;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text126_Sum;
		public Stimulsoft.Report.Components.StiText Text128;
		public Stimulsoft.Report.Components.StiText Text127;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text127_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text127_Sum2;
		/// <summary>
		/// A report summary band prints once, after all rows of its data band. Like every summary
		/// band in this class, it owns exactly four sum services: two single sums (Text140,
		/// Text141) and one pair (Text150). Text151 has no sum service.
		/// </summary>
		public Stimulsoft.Report.Components.StiReportSummaryBand ReportSummaryBand5;
		public Stimulsoft.Report.Components.StiText Text140;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text140_Sum;
		public Stimulsoft.Report.Components.StiText Text141;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text141_Sum;
		public Stimulsoft.Report.Components.StiText Text151;
		public Stimulsoft.Report.Components.StiText Text150;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text150_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text150_Sum2;
		/// <summary>
		/// One watermark per page; each of the six pages declares its own StiWatermark field named
		/// after the page.
		/// </summary>
		public Stimulsoft.Report.Components.StiWatermark Por_Cuenta_Vertical_Resumida_Watermark;
		/// <summary>
		/// Second page. Unlike the first, its data band holds many text fields, three of which have
		/// interaction objects, so rows are printed individually as well as totalled in footers.
		/// </summary>
		public Stimulsoft.Report.Components.StiPage PorRutVertical;
		/// <summary>
		/// The page header on this page also holds eight text fields.
		/// </summary>
		public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand3;
		public Stimulsoft.Report.Components.StiText Text3;
		public Stimulsoft.Report.Components.StiText Text81;
		public Stimulsoft.Report.Components.StiText Text82;
		public Stimulsoft.Report.Components.StiText Text96;
		public Stimulsoft.Report.Components.StiText Text97;
		public Stimulsoft.Report.Components.StiText Text98;
		public Stimulsoft.Report.Components.StiText Text73;
		public Stimulsoft.Report.Components.StiText Text80;
		public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand3;
		public Stimulsoft.Report.Components.StiText Text99;
		public Stimulsoft.Report.Components.StiText Text100;
		public Stimulsoft.Report.Components.StiText Text101;
		/// <summary>
		/// GroupHeaderBand9 and GroupHeaderBand10 each hold three texts. Bands 11 and 12, declared
		/// after the column header band, hold none.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand9;
		public Stimulsoft.Report.Components.StiText Text105;
		public Stimulsoft.Report.Components.StiText Text106;
		public Stimulsoft.Report.Components.StiText Text107;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand10;
		public Stimulsoft.Report.Components.StiText Text109;
		public Stimulsoft.Report.Components.StiText Text111;
		public Stimulsoft.Report.Components.StiText Text112;
		/// <summary>
		/// The column header band above DataBand1, with twelve text fields.
		/// </summary>
		public Stimulsoft.Report.Components.StiHeaderBand HeaderBand4;
		public Stimulsoft.Report.Components.StiText Text113;
		public Stimulsoft.Report.Components.StiText Text114;
		public Stimulsoft.Report.Components.StiText Text133;
		public Stimulsoft.Report.Components.StiText Text134;
		public Stimulsoft.Report.Components.StiText Text135;
		public Stimulsoft.Report.Components.StiText Text136;
		public Stimulsoft.Report.Components.StiText Text137;
		public Stimulsoft.Report.Components.StiText Text142;
		public Stimulsoft.Report.Components.StiText Text143;
		public Stimulsoft.Report.Components.StiText Text157;
		public Stimulsoft.Report.Components.StiText Text158;
		public Stimulsoft.Report.Components.StiText Text172;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand11;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand12;
		/// <summary>
		/// DataBand1 repeats per row and declares twelve text fields plus three StiInteraction
		/// objects.
		/// </summary>
		public Stimulsoft.Report.Components.StiDataBand DataBand1;
		public Stimulsoft.Report.Components.StiText Text144;
		public Stimulsoft.Report.Components.StiText Text145;
		/// <summary>
		/// A StiInteraction holds the interactive settings of the component it is named after (here
		/// Text145), such as drill-down, bookmark or sort behaviour. Which of these is configured
		/// is not set in any field declaration. In this data band, Text145, Text173 and Text174
		/// each have one.
		/// </summary>
		public Stimulsoft.Report.Components.StiInteraction Text145_Interaction;
		public Stimulsoft.Report.Components.StiText Text146;
		public Stimulsoft.Report.Components.StiText Text147;
		public Stimulsoft.Report.Components.StiText Text153;
		public Stimulsoft.Report.Components.StiText Text148;
		public Stimulsoft.Report.Components.StiText Text149;
		public Stimulsoft.Report.Components.StiText Text171;
		public Stimulsoft.Report.Components.StiText Text173;
		public Stimulsoft.Report.Components.StiInteraction Text173_Interaction;
		public Stimulsoft.Report.Components.StiText Text174;
		public Stimulsoft.Report.Components.StiInteraction Text174_Interaction;
		public Stimulsoft.Report.Components.StiText Text175;
		/// <summary>
		/// On this page the group footers are declared in ascending order (9, 10, 11, 12), not
		/// mirrored like the first page. Declaration order therefore does not reliably show
		/// nesting. Footers 9 and 10 declare no components.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand9;
		/// <summary>
		/// GroupFooterBand10 closes its group without any declared component, like
		/// GroupFooterBand9.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand10;
		/// <summary>
		/// GroupFooterBand11 holds the standard four services (Text160, Text161 single, Text176
		/// paired) plus Text159 without a sum.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand11;
		public Stimulsoft.Report.Components.StiText Text160;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text160_Sum;
		public Stimulsoft.Report.Components.StiText Text161;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text161_Sum;
		public Stimulsoft.Report.Components.StiText Text176;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text176_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text176_Sum2;
		public Stimulsoft.Report.Components.StiText Text159;
		/// <summary>
		/// GroupFooterBand12 follows the same shape, with Text163 as its text that has no sum.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand12;
		public Stimulsoft.Report.Components.StiText Text163;
		public Stimulsoft.Report.Components.StiText Text164;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text164_Sum;
		public Stimulsoft.Report.Components.StiText Text165;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text165_Sum;
		public Stimulsoft.Report.Components.StiText Text177;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text177_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text177_Sum2;
		/// <summary>
		/// The summary band of this page has the usual four sum services, with Text167 as its text
		/// that has no sum.
		/// </summary>
		public Stimulsoft.Report.Components.StiReportSummaryBand ReportSummaryBand3;
		public Stimulsoft.Report.Components.StiText Text167;
		public Stimulsoft.Report.Components.StiText Text168;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text168_Sum;
		public Stimulsoft.Report.Components.StiText Text169;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text169_Sum;
		public Stimulsoft.Report.Components.StiText Text178;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text178_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text178_Sum2;
		public Stimulsoft.Report.Components.StiWatermark PorRutVertical_Watermark;
		/// <summary>
		/// Third page. It has five group header bands, declared as 21, 13, 14, 15, 16. Its footers
		/// are 13, 14, 15, 16 and 26, so a header and the footer closing the same group do not
		/// share a number here.
		/// </summary>
		public Stimulsoft.Report.Components.StiPage PorUniNegVertical;
		/// <summary>
		/// This page header also holds eight text fields.
		/// </summary>
		public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand4;
		public Stimulsoft.Report.Components.StiText Text181;
		public Stimulsoft.Report.Components.StiText Text182;
		public Stimulsoft.Report.Components.StiText Text183;
		public Stimulsoft.Report.Components.StiText Text184;
		public Stimulsoft.Report.Components.StiText Text185;
		public Stimulsoft.Report.Components.StiText Text186;
		public Stimulsoft.Report.Components.StiText Text187;
		public Stimulsoft.Report.Components.StiText Text188;
		public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand4;
		public Stimulsoft.Report.Components.StiText Text189;
		public Stimulsoft.Report.Components.StiText Text190;
		public Stimulsoft.Report.Components.StiText Text191;
		/// <summary>
		/// GroupHeaderBand21 is the outermost group header on this page and holds two texts. Its
		/// numbered partner in the class, GroupFooterBand21, belongs to the sixth page, not this
		/// one.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand21;
		public Stimulsoft.Report.Components.StiText Text318;
		public Stimulsoft.Report.Components.StiText Text319;
		/// <summary>
		/// GroupHeaderBand13 and GroupHeaderBand14 hold three texts each. Bands 15 and 16, declared
		/// after the column header band, hold none.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand13;
		public Stimulsoft.Report.Components.StiText Text192;
		public Stimulsoft.Report.Components.StiText Text193;
		public Stimulsoft.Report.Components.StiText Text194;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand14;
		public Stimulsoft.Report.Components.StiText Text195;
		public Stimulsoft.Report.Components.StiText Text196;
		public Stimulsoft.Report.Components.StiText Text197;
		/// <summary>
		/// The column header band above DataBand3, with thirteen text fields.
		/// </summary>
		public Stimulsoft.Report.Components.StiHeaderBand HeaderBand2;
		public Stimulsoft.Report.Components.StiText Text198;
		public Stimulsoft.Report.Components.StiText Text199;
		public Stimulsoft.Report.Components.StiText Text200;
		public Stimulsoft.Report.Components.StiText Text201;
		public Stimulsoft.Report.Components.StiText Text202;
		public Stimulsoft.Report.Components.StiText Text203;
		public Stimulsoft.Report.Components.StiText Text204;
		public Stimulsoft.Report.Components.StiText Text205;
		public Stimulsoft.Report.Components.StiText Text206;
		public Stimulsoft.Report.Components.StiText Text207;
		public Stimulsoft.Report.Components.StiText Text208;
		public Stimulsoft.Report.Components.StiText Text209;
		public Stimulsoft.Report.Components.StiText Text325;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand15;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand16;
		/// <summary>
		/// DataBand3 prints each row. Text211, Text218 and Text219 carry interaction objects.
		/// </summary>
		public Stimulsoft.Report.Components.StiDataBand DataBand3;
		public Stimulsoft.Report.Components.StiText Text210;
		public Stimulsoft.Report.Components.StiText Text211;
		public Stimulsoft.Report.Components.StiInteraction Text211_Interaction;
		public Stimulsoft.Report.Components.StiText Text212;
		public Stimulsoft.Report.Components.StiText Text213;
		public Stimulsoft.Report.Components.StiText Text214;
		public Stimulsoft.Report.Components.StiText Text215;
		public Stimulsoft.Report.Components.StiText Text216;
		public Stimulsoft.Report.Components.StiText Text217;
		public Stimulsoft.Report.Components.StiText Text218;
		public Stimulsoft.Report.Components.StiInteraction Text218_Interaction;
		public Stimulsoft.Report.Components.StiText Text219;
		public Stimulsoft.Report.Components.StiInteraction Text219_Interaction;
		public Stimulsoft.Report.Components.StiText Text220;
		public Stimulsoft.Report.Components.StiText Text233;
		/// <summary>
		/// Footers 13 and 14 declare no components. Footers 15, 16 and 26 each carry the
		/// four-service total shape.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand13;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand14;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand15;
		/// <summary>
		/// In GroupFooterBand15, Text224 is declared before the sum texts and has no sum service of
		/// its own.
		/// </summary>
		public Stimulsoft.Report.Components.StiText Text224;
		public Stimulsoft.Report.Components.StiText Text221;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text221_Sum;
		public Stimulsoft.Report.Components.StiText Text222;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text222_Sum;
		public Stimulsoft.Report.Components.StiText Text223;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text223_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text223_Sum2;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand16;
		public Stimulsoft.Report.Components.StiText Text225;
		public Stimulsoft.Report.Components.StiText Text226;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text226_Sum;
		public Stimulsoft.Report.Components.StiText Text227;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text227_Sum;
		public Stimulsoft.Report.Components.StiText Text228;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text228_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text228_Sum2;
		/// <summary>
		/// GroupFooterBand26 closes the group opened by GroupHeaderBand21 on this page, which is
		/// the outermost header. This is the page where header and footer numbers differ.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand26;
		public Stimulsoft.Report.Components.StiText Text320;
		public Stimulsoft.Report.Components.StiText Text321;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text321_Sum;
		public Stimulsoft.Report.Components.StiText Text322;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text322_Sum;
		public Stimulsoft.Report.Components.StiText Text324;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text324_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text324_Sum2;
		/// <summary>
		/// The summary band of this page, with the four-service total shape and Text229 as its text
		/// that has no sum.
		/// </summary>
		public Stimulsoft.Report.Components.StiReportSummaryBand ReportSummaryBand4;
		public Stimulsoft.Report.Components.StiText Text229;
		public Stimulsoft.Report.Components.StiText Text230;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text230_Sum;
		public Stimulsoft.Report.Components.StiText Text231;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text231_Sum;
		public Stimulsoft.Report.Components.StiText Text232;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text232_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text232_Sum2;
		public Stimulsoft.Report.Components.StiWatermark PorUniNegVertical_Watermark;
		/// <summary>
		/// Fourth page. Like the first page, its data band has no text fields, and only the
		/// outermost group header (3) declares texts.
		/// </summary>
		public Stimulsoft.Report.Components.StiPage Por_Cuenta_Resumida;
		public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand2;
		public Stimulsoft.Report.Components.StiText Text2;
		public Stimulsoft.Report.Components.StiText Text5;
		public Stimulsoft.Report.Components.StiText Text6;
		public Stimulsoft.Report.Components.StiText Text7;
		public Stimulsoft.Report.Components.StiText Text29;
		public Stimulsoft.Report.Components.StiText Text35;
		public Stimulsoft.Report.Components.StiText Text36;
		public Stimulsoft.Report.Components.StiText Text38;
		public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand2;
		public Stimulsoft.Report.Components.StiText Text65;
		public Stimulsoft.Report.Components.StiText Text155;
		public Stimulsoft.Report.Components.StiText Text154;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand3;
		public Stimulsoft.Report.Components.StiText Text102;
		public Stimulsoft.Report.Components.StiText Text103;
		public Stimulsoft.Report.Components.StiText Text104;
		/// <summary>
		/// GroupHeaderBand4, 7 and 8 are declared with no components. Their footers appear below in
		/// reverse order (8, 7, 4).
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand4;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand7;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand8;
		/// <summary>
		/// The column header band above DataBand2, with six text fields.
		/// </summary>
		public Stimulsoft.Report.Components.StiHeaderBand HeaderBand3;
		public Stimulsoft.Report.Components.StiText Text108;
		public Stimulsoft.Report.Components.StiText Text110;
		public Stimulsoft.Report.Components.StiText Text115;
		public Stimulsoft.Report.Components.StiText Text116;
		public Stimulsoft.Report.Components.StiText Text50;
		public Stimulsoft.Report.Components.StiText Text51;
		/// <summary>
		/// DataBand2 has no text fields declared before the next footer, so its rows feed totals
		/// only.
		/// </summary>
		public Stimulsoft.Report.Components.StiDataBand DataBand2;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand8;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand7;
		/// <summary>
		/// GroupFooterBand4 keeps the four-service shape, but the paired text (Text62) is declared
		/// first rather than last. Text79, Text83, Text75 and Text76 have no sum service.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand4;
		public Stimulsoft.Report.Components.StiText Text62;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text62_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text62_Sum2;
		public Stimulsoft.Report.Components.StiText Text61;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text61_Sum;
		public Stimulsoft.Report.Components.StiText Text60;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text60_Sum;
		public Stimulsoft.Report.Components.StiText Text79;
		public Stimulsoft.Report.Components.StiText Text83;
		public Stimulsoft.Report.Components.StiText Text75;
		public Stimulsoft.Report.Components.StiText Text76;
		/// <summary>
		/// GroupFooterBand3 is the outermost footer here. It has Text132 and Text44 without sums,
		/// and the usual three summed texts.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand3;
		public Stimulsoft.Report.Components.StiText Text132;
		public Stimulsoft.Report.Components.StiText Text129;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text129_Sum;
		public Stimulsoft.Report.Components.StiText Text130;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text130_Sum;
		public Stimulsoft.Report.Components.StiText Text131;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text131_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text131_Sum2;
		public Stimulsoft.Report.Components.StiText Text44;
		/// <summary>
		/// This summary band has two texts with no sum service (Text66 and Text45) alongside the
		/// standard four services.
		/// </summary>
		public Stimulsoft.Report.Components.StiReportSummaryBand ReportSummaryBand1;
		public Stimulsoft.Report.Components.StiText Text66;
		public Stimulsoft.Report.Components.StiText Text67;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text67_Sum;
		public Stimulsoft.Report.Components.StiText Text68;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text68_Sum;
		public Stimulsoft.Report.Components.StiText Text69;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text69_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text69_Sum2;
		public Stimulsoft.Report.Components.StiText Text45;
		public Stimulsoft.Report.Components.StiWatermark Por_Cuenta_Resumida_Watermark;
		/// <summary>
		/// Fifth page. Its data band's text fields are named after the data band plus a suffix
		/// rather than numbered Text fields. The three interactions on this page belong to those
		/// named fields.
		/// </summary>
		public Stimulsoft.Report.Components.StiPage PorRut;
		public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand1;
		public Stimulsoft.Report.Components.StiText Text1;
		public Stimulsoft.Report.Components.StiText Text4;
		public Stimulsoft.Report.Components.StiText Text19;
		public Stimulsoft.Report.Components.StiText Text22;
		public Stimulsoft.Report.Components.StiText Text23;
		public Stimulsoft.Report.Components.StiText Text27;
		public Stimulsoft.Report.Components.StiText Text41;
		public Stimulsoft.Report.Components.StiText Text37;
		public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand1;
		public Stimulsoft.Report.Components.StiText Text64;
		public Stimulsoft.Report.Components.StiText Text77;
		public Stimulsoft.Report.Components.StiText Text78;
		/// <summary>
		/// GroupHeaderBand1 and GroupHeaderBand2 hold three texts each. Bands 5 and 6, declared
		/// after the column header band, hold none.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand1;
		public Stimulsoft.Report.Components.StiText Text30;
		public Stimulsoft.Report.Components.StiText Text26;
		public Stimulsoft.Report.Components.StiText Text28;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand2;
		public Stimulsoft.Report.Components.StiText Text24;
		public Stimulsoft.Report.Components.StiText Text25;
		public Stimulsoft.Report.Components.StiText Text52;
		/// <summary>
		/// The column header band above the data band, with thirteen text fields.
		/// </summary>
		public Stimulsoft.Report.Components.StiHeaderBand HeaderBand1;
		public Stimulsoft.Report.Components.StiText Text11;
		public Stimulsoft.Report.Components.StiText Text10;
		public Stimulsoft.Report.Components.StiText Text12;
		public Stimulsoft.Report.Components.StiText Text13;
		public Stimulsoft.Report.Components.StiText Text9;
		public Stimulsoft.Report.Components.StiText Text14;
		public Stimulsoft.Report.Components.StiText Text15;
		public Stimulsoft.Report.Components.StiText Text8;
		public Stimulsoft.Report.Components.StiText Text17;
		public Stimulsoft.Report.Components.StiText Text18;
		public Stimulsoft.Report.Components.StiText Text20;
		public Stimulsoft.Report.Components.StiText Text46;
		public Stimulsoft.Report.Components.StiText Text47;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand5;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand6;
		/// <summary>
		/// The data band of this page. The following fields are its text components, whose names
		/// carry the data band's name as a prefix.
		/// </summary>
		public Stimulsoft.Report.Components.StiDataBand Datasp_conAnalisisCtaCte;
		public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_fecha;
		public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_numero;
		/// <summary>
		/// Interaction object for the numero text. NombreDocto and num_docto also have one, giving
		/// three on this page as on the other two detail pages.
		/// </summary>
		public Stimulsoft.Report.Components.StiInteraction Datasp_conAnalisisCtaCte_numero_Interaction;
		public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_TipoComprobante;
		public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_glosa_linea;
		public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_debe;
		public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_haber;
		public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_NombreDocto;
		public Stimulsoft.Report.Components.StiInteraction Datasp_conAnalisisCtaCte_NombreDocto_Interaction;
		public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_num_docto;
		public Stimulsoft.Report.Components.StiInteraction Datasp_conAnalisisCtaCte_num_docto_Interaction;
		public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_vencimiento;
		/// <summary>
		/// Four more numbered text fields declared inside the same data band after the named ones.
		/// </summary>
		public Stimulsoft.Report.Components.StiText Text16;
		public Stimulsoft.Report.Components.StiText Text21;
		public Stimulsoft.Report.Components.StiText Text48;
		public Stimulsoft.Report.Components.StiText Text49;
		/// <summary>
		/// Footers 6 and 5 declare no components. Footers 2 and 1 each carry the four-service total
		/// shape.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand6;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand5;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand2;
		public Stimulsoft.Report.Components.StiText Text56;
		public Stimulsoft.Report.Components.StiText Text53;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text53_Sum;
		public Stimulsoft.Report.Components.StiText Text54;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text54_Sum;
		public Stimulsoft.Report.Components.StiText Text55;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text55_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text55_Sum2;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand1;
		public Stimulsoft.Report.Components.StiText Text34;
		public Stimulsoft.Report.Components.StiText Text31;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text31_Sum;
		public Stimulsoft.Report.Components.StiText Text32;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text32_Sum;
		public Stimulsoft.Report.Components.StiText Text33;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text33_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text33_Sum2;
		/// <summary>
		/// The summary band of this page, with Text70 as its text that has no sum and the usual
		/// four sum services.
		/// </summary>
		public Stimulsoft.Report.Components.StiReportSummaryBand ReportSummaryBand2;
		public Stimulsoft.Report.Components.StiText Text70;
		public Stimulsoft.Report.Components.StiText Text71;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text71_Sum;
		public Stimulsoft.Report.Components.StiText Text72;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text72_Sum;
		public Stimulsoft.Report.Components.StiText Text74;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text74_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text74_Sum2;
		public Stimulsoft.Report.Components.StiWatermark PorRut_Watermark;
		/// <summary>
		/// Sixth page. Its group headers are declared as 26, 22, 23, 24, 25 and its footers as 21,
		/// 22, 23, 24, 25. This mirrors the third page, with the numbers 21 and 26 swapped between
		/// header and footer.
		/// </summary>
		public Stimulsoft.Report.Components.StiPage PorUniNeg;
		public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand6;
		public Stimulsoft.Report.Components.StiText Text234;
		public Stimulsoft.Report.Components.StiText Text235;
		public Stimulsoft.Report.Components.StiText Text236;
		public Stimulsoft.Report.Components.StiText Text237;
		public Stimulsoft.Report.Components.StiText Text238;
		public Stimulsoft.Report.Components.StiText Text239;
		public Stimulsoft.Report.Components.StiText Text240;
		public Stimulsoft.Report.Components.StiText Text241;
		public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand6;
		public Stimulsoft.Report.Components.StiText Text242;
		public Stimulsoft.Report.Components.StiText Text243;
		public Stimulsoft.Report.Components.StiText Text244;
		/// <summary>
		/// GroupHeaderBand26 is the outermost group header on this page and holds two texts. The
		/// footer named GroupFooterBand26 is on the third page.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand26;
		public Stimulsoft.Report.Components.StiText Text289;
		public Stimulsoft.Report.Components.StiText Text290;
		/// <summary>
		/// GroupHeaderBand22 and GroupHeaderBand23 hold three texts each. Bands 24 and 25, declared
		/// after the column header band, hold none.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand22;
		public Stimulsoft.Report.Components.StiText Text245;
		public Stimulsoft.Report.Components.StiText Text246;
		public Stimulsoft.Report.Components.StiText Text247;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand23;
		public Stimulsoft.Report.Components.StiText Text248;
		public Stimulsoft.Report.Components.StiText Text249;
		public Stimulsoft.Report.Components.StiText Text250;
		/// <summary>
		/// The column header band above DataBand4, with thirteen text fields.
		/// </summary>
		public Stimulsoft.Report.Components.StiHeaderBand HeaderBand5;
		public Stimulsoft.Report.Components.StiText Text251;
		public Stimulsoft.Report.Components.StiText Text252;
		public Stimulsoft.Report.Components.StiText Text253;
		public Stimulsoft.Report.Components.StiText Text254;
		public Stimulsoft.Report.Components.StiText Text255;
		public Stimulsoft.Report.Components.StiText Text256;
		public Stimulsoft.Report.Components.StiText Text257;
		public Stimulsoft.Report.Components.StiText Text258;
		public Stimulsoft.Report.Components.StiText Text259;
		public Stimulsoft.Report.Components.StiText Text260;
		public Stimulsoft.Report.Components.StiText Text261;
		public Stimulsoft.Report.Components.StiText Text262;
		public Stimulsoft.Report.Components.StiText Text263;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand24;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand25;
		/// <summary>
		/// DataBand4 prints each row. Text265, Text270 and Text271 carry interaction objects.
		/// </summary>
		public Stimulsoft.Report.Components.StiDataBand DataBand4;
		public Stimulsoft.Report.Components.StiText Text264;
		public Stimulsoft.Report.Components.StiText Text265;
		public Stimulsoft.Report.Components.StiInteraction Text265_Interaction;
		public Stimulsoft.Report.Components.StiText Text266;
		public Stimulsoft.Report.Components.StiText Text267;
		public Stimulsoft.Report.Components.StiText Text268;
		public Stimulsoft.Report.Components.StiText Text269;
		public Stimulsoft.Report.Components.StiText Text270;
		public Stimulsoft.Report.Components.StiInteraction Text270_Interaction;
		public Stimulsoft.Report.Components.StiText Text271;
		public Stimulsoft.Report.Components.StiInteraction Text271_Interaction;
		public Stimulsoft.Report.Components.StiText Text272;
		public Stimulsoft.Report.Components.StiText Text273;
		public Stimulsoft.Report.Components.StiText Text274;
		public Stimulsoft.Report.Components.StiText Text275;
		public Stimulsoft.Report.Components.StiText Text276;
		/// <summary>
		/// Footers 21 and 22 declare no components. Footers 23, 24 and 25 each carry the
		/// four-service total shape.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand21;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand22;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand23;
		public Stimulsoft.Report.Components.StiText Text277;
		public Stimulsoft.Report.Components.StiText Text278;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text278_Sum;
		public Stimulsoft.Report.Components.StiText Text279;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text279_Sum;
		public Stimulsoft.Report.Components.StiText Text280;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text280_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text280_Sum2;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand24;
		public Stimulsoft.Report.Components.StiText Text281;
		public Stimulsoft.Report.Components.StiText Text282;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text282_Sum;
		public Stimulsoft.Report.Components.StiText Text283;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text283_Sum;
		public Stimulsoft.Report.Components.StiText Text284;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text284_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text284_Sum2;
		/// <summary>
		/// GroupFooterBand25 is the outermost footer of this page and closes the group that
		/// GroupHeaderBand26 opens.
		/// </summary>
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand25;
		public Stimulsoft.Report.Components.StiText Text291;
		public Stimulsoft.Report.Components.StiText Text292;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text292_Sum;
		public Stimulsoft.Report.Components.StiText Text293;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text293_Sum;
		public Stimulsoft.Report.Components.StiText Text294;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text294_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text294_Sum2;
		/// <summary>
		/// The last summary band in the class, again with two single sums, one paired sum and one
		/// text without a sum.
		/// </summary>
		public Stimulsoft.Report.Components.StiReportSummaryBand ReportSummaryBand6;
		public Stimulsoft.Report.Components.StiText Text285;
		public Stimulsoft.Report.Components.StiText Text286;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text286_Sum;
		public Stimulsoft.Report.Components.StiText Text287;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text287_Sum;
		public Stimulsoft.Report.Components.StiText Text288;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text288_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text288_Sum2;
		public Stimulsoft.Report.Components.StiWatermark PorUniNeg_Watermark;
		/// <summary>
		/// Printer settings object held by the report as an ordinary field.
		/// </summary>
		public Stimulsoft.Report.Print.StiPrinterSettings Report_PrinterSettings;
		/// <summary>
		/// The two data-source fields are typed with classes nested inside Report. They are the
		/// only non-component, non-parameter fields apart from the printer settings.
		/// </summary>
		public Report.sp_conAnalisisCtaCteDataSource sp_conAnalisisCtaCte;
		public Report.sp_Registro_SelDataSource sp_Registro_Sel;
	}
}
