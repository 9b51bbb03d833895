/*
 * Builds a honorarium certificate as a Stimulsoft report subclass, with one certificate per value
 * of honInforme.rut, because GroupHeaderBand1 groups on that field. The public fields hold report
 * parameters, page and band components, text boxes, per-cell sum services and four typed data
 * sources. The __GetValue handlers supply each text box's content: fixed captions, values from
 * sp_Registro_Sel and honInforme, or a SumIf expression string. Each monthly amount cell pairs a
 * __GetValue handler that returns the expression and sets StoreToPrinted with a _GetValue_End
 * method. That method reads the cell's own _Sum service, multiplies by the month's factor from
 * Factores and formats the product with no decimals.
 */
namespace Reports {
	using System;
	using System.Drawing.Printing;
	using System.Windows.Forms;
	using System.Data;
	using Stimulsoft.Controls;
	using Stimulsoft.Base.Drawing;
	using Stimulsoft.Report;
	using Stimulsoft.Report.Dialogs;
	
	
	public partial class Report : Stimulsoft.Report.StiReport {
		/// <summary>
		/// Public report parameters. Of these, the handlers shown read only periodo, and only to
		/// fill the year into the Text83 paragraph; the others are not read by any handler here.
		/// </summary>
		public System.DateTime FECINI;
		public System.DateTime FECFIN;
		public string CTAINI;
		public string CTAFIN;
		public int RUTINI;
		public int RUTFIN;
		public string RutEmpresa;
		public int Condicion;
		public bool SoloSaldo;
		public decimal Saldoenlinea;
		public int UNINEGINI;
		public string descunineg;
		public int Resumen;
		public int codigo;
		public int tipo;
		/// <summary>
		/// Written as plain text into the certificate paragraph, so whatever integer is set here
		/// appears verbatim as the year. An unset field prints its default of 0.
		/// </summary>
		public int periodo;
		public int mes;
		/// <summary>
		/// Components of the PorRut page: page header, a group header keyed on RUT, a data band, a
		/// group footer holding the monthly grid, and a watermark.
		/// </summary>
		public Stimulsoft.Report.Components.StiPage PorRut;
		public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand1;
		public Stimulsoft.Report.Components.StiText Text6;
		public Stimulsoft.Report.Components.StiText Text73;
		public Stimulsoft.Report.Components.StiText Text1;
		public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand1;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand1;
		public Stimulsoft.Report.Components.StiText Text40;
		public Stimulsoft.Report.Components.StiText Text43;
		public Stimulsoft.Report.Components.StiText Text38;
		public Stimulsoft.Report.Components.StiText Text39;
		public Stimulsoft.Report.Components.StiText Text45;
		public Stimulsoft.Report.Components.StiText Text46;
		public Stimulsoft.Report.Components.StiText Text83;
		public Stimulsoft.Report.Components.StiText Text2;
		public Stimulsoft.Report.Components.StiText Text90;
		public Stimulsoft.Report.Components.StiText Text5;
		public Stimulsoft.Report.Components.StiDataBand DataBand1;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand1;
		public Stimulsoft.Report.Components.StiText Text3;
		public Stimulsoft.Report.Components.StiText Text4;
		public Stimulsoft.Report.Components.StiText Text9;
		public Stimulsoft.Report.Components.StiText Text10;
		public Stimulsoft.Report.Components.StiText Text11;
		public Stimulsoft.Report.Components.StiText Text12;
		public Stimulsoft.Report.Components.StiText Text13;
		public Stimulsoft.Report.Components.StiText Text14;
		public Stimulsoft.Report.Components.StiText Text15;
		public Stimulsoft.Report.Components.StiText Text16;
		public Stimulsoft.Report.Components.StiText Text17;
		public Stimulsoft.Report.Components.StiText Text18;
		public Stimulsoft.Report.Components.StiText Text29;
		/// <summary>
		/// Each StiSumDecimalFunctionService is paired by name with the StiText just above it. The
		/// matching _GetValue_End method reads its accumulated total through GetValue, so a cell
		/// and its service must keep the same name prefix.
		/// </summary>
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text29_Sum;
		public Stimulsoft.Report.Components.StiText Text30;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text30_Sum;
		public Stimulsoft.Report.Components.StiText Text31;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text31_Sum;
		public Stimulsoft.Report.Components.StiText Text32;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text32_Sum;
		public Stimulsoft.Report.Components.StiText Text33;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text33_Sum;
		public Stimulsoft.Report.Components.StiText Text34;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text34_Sum;
		public Stimulsoft.Report.Components.StiText Text35;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text35_Sum;
		public Stimulsoft.Report.Components.StiText Text36;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text36_Sum;
		public Stimulsoft.Report.Components.StiText Text41;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text41_Sum;
		public Stimulsoft.Report.Components.StiText Text42;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text42_Sum;
		public Stimulsoft.Report.Components.StiText Text44;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text44_Sum;
		public Stimulsoft.Report.Components.StiText Text47;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text47_Sum;
		public Stimulsoft.Report.Components.StiText Text48;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text48_Sum;
		public Stimulsoft.Report.Components.StiText Text49;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text49_Sum;
		public Stimulsoft.Report.Components.StiText Text50;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text50_Sum;
		public Stimulsoft.Report.Components.StiText Text51;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text51_Sum;
		public Stimulsoft.Report.Components.StiText Text52;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text52_Sum;
		public Stimulsoft.Report.Components.StiText Text53;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text53_Sum;
		public Stimulsoft.Report.Components.StiText Text54;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text54_Sum;
		public Stimulsoft.Report.Components.StiText Text55;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text55_Sum;
		public Stimulsoft.Report.Components.StiText Text56;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text56_Sum;
		public Stimulsoft.Report.Components.StiText Text57;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text57_Sum;
		public Stimulsoft.Report.Components.StiText Text58;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text58_Sum;
		public Stimulsoft.Report.Components.StiText Text59;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text59_Sum;
		public Stimulsoft.Report.Components.StiText Text60;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text60_Sum;
		public Stimulsoft.Report.Components.StiText Text61;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text61_Sum;
		public Stimulsoft.Report.Components.StiText Text62;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text62_Sum;
		public Stimulsoft.Report.Components.StiText Text63;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text63_Sum;
		public Stimulsoft.Report.Components.StiText Text65;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text65_Sum;
		public Stimulsoft.Report.Components.StiText Text66;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text66_Sum;
		public Stimulsoft.Report.Components.StiText Text67;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text67_Sum;
		public Stimulsoft.Report.Components.StiText Text68;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text68_Sum;
		public Stimulsoft.Report.Components.StiText Text69;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text69_Sum;
		public Stimulsoft.Report.Components.StiText Text70;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text70_Sum;
		public Stimulsoft.Report.Components.StiText Text71;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text71_Sum;
		public Stimulsoft.Report.Components.StiText Text84;
		public Stimulsoft.Report.Components.StiText Text7;
		public Stimulsoft.Report.Components.StiText Text87;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text87_Sum;
		public Stimulsoft.Report.Components.StiText Text88;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text88_Sum;
		public Stimulsoft.Report.Components.StiText Text89;
		public Stimulsoft.Report.Components.StiText Text85;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text85_Sum;
		public Stimulsoft.Report.Components.StiText Text86;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text86_Sum;
		/// <summary>
		/// Rich-text block on the PorRut page; no handler shown here sets its content.
		/// </summary>
		public Stimulsoft.Report.Components.StiRichText RichText2;
		public Stimulsoft.Report.Components.StiText Text64;
		public Stimulsoft.Report.Components.StiText Text72;
		public Stimulsoft.Report.Components.StiText Text74;
		public Stimulsoft.Report.Components.StiText Text75;
		public Stimulsoft.Report.Components.StiText Text76;
		public Stimulsoft.Report.Components.StiText Text77;
		public Stimulsoft.Report.Components.StiText Text78;
		public Stimulsoft.Report.Components.StiText Text79;
		public Stimulsoft.Report.Components.StiText Text80;
		public Stimulsoft.Report.Components.StiText Text81;
		public Stimulsoft.Report.Components.StiText Text82;
		public Stimulsoft.Report.Components.StiText Text37;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text37_Sum;
		public Stimulsoft.Report.Components.StiText Text91;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text91_Sum;
		public Stimulsoft.Report.Components.StiText Text92;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text92_Sum;
		public Stimulsoft.Report.Components.StiText Text93;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text93_Sum;
		public Stimulsoft.Report.Components.StiText Text94;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text94_Sum;
		public Stimulsoft.Report.Components.StiText Text95;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text95_Sum;
		public Stimulsoft.Report.Components.StiText Text96;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text96_Sum;
		public Stimulsoft.Report.Components.StiText Text97;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text97_Sum;
		public Stimulsoft.Report.Components.StiText Text98;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text98_Sum;
		public Stimulsoft.Report.Components.StiText Text99;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text99_Sum;
		public Stimulsoft.Report.Components.StiText Text100;
		public Stimulsoft.Report.Components.StiText Text101;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text101_Sum;
		public Stimulsoft.Report.Components.StiText Text102;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text102_Sum;
		public Stimulsoft.Report.Components.StiText Text103;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text103_Sum;
		public Stimulsoft.Report.Components.StiText Text104;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text104_Sum;
		public Stimulsoft.Report.Components.StiText Text105;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text105_Sum;
		public Stimulsoft.Report.Components.StiText Text106;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text106_Sum;
		public Stimulsoft.Report.Components.StiText Text107;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text107_Sum;
		public Stimulsoft.Report.Components.StiText Text108;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text108_Sum;
		public Stimulsoft.Report.Components.StiText Text109;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text109_Sum;
		public Stimulsoft.Report.Components.StiText Text110;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text110_Sum;
		public Stimulsoft.Report.Components.StiText Text111;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text111_Sum;
		public Stimulsoft.Report.Components.StiText Text112;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text112_Sum;
		public Stimulsoft.Report.Components.StiText Text113;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text113_Sum;
		public Stimulsoft.Report.Components.StiText Text114;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text114_Sum;
		public Stimulsoft.Report.Components.StiText Text115;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text115_Sum;
		public Stimulsoft.Report.Components.StiText Text116;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text116_Sum;
		public Stimulsoft.Report.Components.StiText Text8;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text8_Sum;
		public Stimulsoft.Report.Components.StiText Text19;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text19_Sum;
		public Stimulsoft.Report.Components.StiText Text20;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text20_Sum;
		public Stimulsoft.Report.Components.StiText Text21;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text21_Sum;
		public Stimulsoft.Report.Components.StiText Text22;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text22_Sum;
		public Stimulsoft.Report.Components.StiText Text23;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text23_Sum;
		public Stimulsoft.Report.Components.StiText Text24;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text24_Sum;
		public Stimulsoft.Report.Components.StiText Text25;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text25_Sum;
		public Stimulsoft.Report.Components.StiText Text26;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text26_Sum;
		public Stimulsoft.Report.Components.StiText Text27;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text27_Sum;
		public Stimulsoft.Report.Components.StiText Text28;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text28_Sum;
		public Stimulsoft.Report.Components.StiText Text117;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text117_Sum;
		public Stimulsoft.Report.Components.StiText Text118;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text118_Sum;
		/// <summary>
		/// Separator line on the first page; it has no data binding in the handlers shown.
		/// </summary>
		public Stimulsoft.Report.Components.StiHorizontalLinePrimitive HorizontalLinePrimitive1;
		public Stimulsoft.Report.Components.StiWatermark PorRut_Watermark;
		/// <summary>
		/// Components of a second page with its own header, RUT-style group, data band, footer
		/// totals, rich text and watermark. They mirror the PorRut structure on a smaller set of
		/// columns.
		/// </summary>
		public Stimulsoft.Report.Components.StiPage Page1;
		public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand2;
		public Stimulsoft.Report.Components.StiText Text119;
		public Stimulsoft.Report.Components.StiText Text120;
		public Stimulsoft.Report.Components.StiText Text121;
		public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand2;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand2;
		public Stimulsoft.Report.Components.StiText Text122;
		public Stimulsoft.Report.Components.StiText Text124;
		public Stimulsoft.Report.Components.StiText Text126;
		public Stimulsoft.Report.Components.StiText Text127;
		public Stimulsoft.Report.Components.StiText Text130;
		public Stimulsoft.Report.Components.StiText Text131;
		public Stimulsoft.Report.Components.StiDataBand DataBand2;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand2;
		public Stimulsoft.Report.Components.StiText Text180;
		public Stimulsoft.Report.Components.StiText Text181;
		/// <summary>
		/// Sum services for the second page's footer totals follow the same cell-plus-_Sum naming
		/// pairing as on the first page.
		/// </summary>
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text181_Sum;
		public Stimulsoft.Report.Components.StiText Text182;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text182_Sum;
		public Stimulsoft.Report.Components.StiText Text184;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text184_Sum;
		public Stimulsoft.Report.Components.StiText Text185;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text185_Sum;
		public Stimulsoft.Report.Components.StiRichText RichText1;
		public Stimulsoft.Report.Components.StiText Text207;
		public Stimulsoft.Report.Components.StiText Text211;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text211_Sum;
		public Stimulsoft.Report.Components.StiText Text236;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text236_Sum;
		public Stimulsoft.Report.Components.StiHorizontalLinePrimitive HorizontalLinePrimitive2;
		public Stimulsoft.Report.Components.StiWatermark Page1_Watermark;
		/// <summary>
		/// Printer settings attached to the report as a whole, not to either page.
		/// </summary>
		public Stimulsoft.Report.Print.StiPrinterSettings Report_PrinterSettings;
		/// <summary>
		/// sp_Registro_Sel supplies the company-level values nombre_fantasia and empresa used in
		/// the header and certificate paragraph.
		/// </summary>
		public Report.sp_Registro_SelDataSource sp_Registro_Sel;
		/// <summary>
		/// TablaGrupo is declared as a data source but none of the handlers shown read from it.
		/// </summary>
		public Report.TablaGrupoDataSource TablaGrupo;
		/// <summary>
		/// honInforme supplies the per-row data: rut for grouping, nomcte, rutcompleto and
		/// correlativo for the certificate text, and monto_retencion, monto_total, tipohonorario
		/// and mes for the monthly sums.
		/// </summary>
		public Report.honInformeDataSource honInforme;
		/// <summary>
		/// Factores supplies twelve per-month multipliers, mes01 to mes12. They are applied to the
		/// retention sums in the _GetValue_End methods.
		/// </summary>
		public Report.FactoresDataSource Factores;
		
		/// <summary>
		/// Construction is delegated entirely to InitializeComponent. The handlers below
		/// dereference component and data-source fields such as Text73, Factores and honInforme, so
		/// they depend on that call having assigned them.
		/// </summary>
		public Report() {
			InitializeComponent();
		}
		
		/// <summary>
		/// Shows the company's nombre_fantasia from the current sp_Registro_Sel row, converted to
		/// text through the report base class helper.
		/// </summary>
		public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = base.ToString(sender, this.sp_Registro_Sel.nombre_fantasia, true);
		}
		
		/// <summary>
		/// Prints today's date. The value goes through CheckExcelValue and is then formatted by
		/// Text73's own TextFormat, so the date layout is controlled by that component's format
		/// settings rather than here.
		/// </summary>
		public void Text73__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = Text73.TextFormat.Format(base.CheckExcelValue(sender, base.Today));
		}
		
		/// <summary>
		/// Fixed report title.
		/// </summary>
		public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "CERTIFICADO SOBRE HONORARIOS";
		}
		
		/// <summary>
		/// Group condition for GroupHeaderBand1. A new group, and with it a new certificate header
		/// and footer, starts each time honInforme.rut changes between consecutive rows. Rows for
		/// one person must therefore be adjacent in the data source; otherwise the same RUT yields
		/// several certificates. For example, the rut sequence 5,5,7,5 produces three groups.
		/// </summary>
		public void GroupHeaderBand1__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e) {
			e.Value = this.honInforme.rut;
		}
		
		/// <summary>
		/// Column caption. The embedded CR-LF forces a two-line header; the leading spaces in the
		/// second line shift it visually inside the box.
		/// </summary>
		public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "RETENCIÓN DE\r\n  IMPUESTO";
		}
		
		/// <summary>
		/// Two-line caption for the update-factor column, again split with CR-LF and padded with
		/// spaces for alignment.
		/// </summary>
		public void Text43__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "  FACTOR DE \r\nACTUALIZACIÓN";
		}
		
		/// <summary>
		/// Two-line caption for the gross honorarium column.
		/// </summary>
		public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "HONORARIO\r\n BRUTO";
		}
		
		/// <summary>
		/// Caption for the column listing the months.
		/// </summary>
		public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "PERIODOS";
		}
		
		/// <summary>
		/// Single-line variant of the retention caption; the double space is part of the literal.
		/// </summary>
		public void Text45__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "RETENCIÓN DE  IMPUESTO";
		}
		
		/// <summary>
		/// Single-line variant of the gross honorarium caption.
		/// </summary>
		public void Text46__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "HONORARIO BRUTO";
		}
		
		/// <summary>
		/// Certificate body paragraph. It concatenates fixed Spanish text with empresa from
		/// sp_Registro_Sel and with nomcte and rutcompleto from the current honInforme row, plus
		/// the periodo parameter. Because it reads honInforme, the text reflects whichever row is
		/// current when the group header renders. With empresa "ACME", nomcte "PEREZ", rutcompleto
		/// "1-9" and periodo 2020, the paragraph reads "... institución ACME, certifica que al Sr.
		/// PEREZ, RUT N°: 1-9 . durante el año 2020 ...". The leading spaces indent the first line.
		/// </summary>
		public void Text83__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "           La empresa,  sociedad o institución " + base.ToString(sender, this.sp_Registro_Sel.empresa, true) + ",  certifica que al  Sr.  " + base.ToString(sender, this.honInforme.nomcte, true) + ", RUT  N°:   " + base.ToString(sender, this.honInforme.rutcompleto, true) + " .  durante  el  año  " + base.ToString(sender, this.periodo, true) + "  se  le  han  pagado  las siguientes  rentas por  concepto  de HONORARIOS , y sobre las cuales se le practicaron las retenciones de impuestos que se señalan\r\n ";
		}
		
		/// <summary>
		/// Certificate number, taken from the correlativo column of the current honInforme row and
		/// prefixed with a fixed label.
		/// </summary>
		public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "CERTIFICADO N° " + base.ToString(sender, this.honInforme.correlativo, true);
		}
		
		/// <summary>
		/// Caption for the loan-retention column. Text5 returns the identical string, so the
		/// caption appears in two separate boxes.
		/// </summary>
		public void Text90__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "RETENCIÓN PRESTAMO 3%";
		}
		
		/// <summary>
		/// Same caption as Text90, shown in a second component.
		/// </summary>
		public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "RETENCIÓN PRESTAMO 3%";
		}
		
		/// <summary>
		/// Month row labels begin here. Text3 to Text18 return the twelve Spanish month names from
		/// January to December, one per row of the monthly grid.
		/// </summary>
		public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "ENERO";
		}
		
		/// <summary>
		/// Second month label, February.
		/// </summary>
		public void Text4__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "FEBRERO";
		}
		
		/// <summary>
		/// Third month label, March.
		/// </summary>
		public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "MARZO";
		}
		
		/// <summary>
		/// Fourth month label, April.
		/// </summary>
		public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "ABRIL";
		}
		
		/// <summary>
		/// Fifth month label, May.
		/// </summary>
		public void Text11__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "MAYO";
		}
		
		/// <summary>
		/// Sixth month label, June.
		/// </summary>
		public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "JUNIO";
		}
		
		/// <summary>
		/// Seventh month label, July.
		/// </summary>
		public void Text13__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "JULIO";
		}
		
		/// <summary>
		/// Eighth month label, August.
		/// </summary>
		public void Text14__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "AGOSTO";
		}
		
		/// <summary>
		/// Ninth month label, September.
		/// </summary>
		public void Text15__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "SEPTIEMBRE";
		}
		
		/// <summary>
		/// Tenth month label, October.
		/// </summary>
		public void Text16__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "OCTUBRE";
		}
		
		/// <summary>
		/// Eleventh month label, November.
		/// </summary>
		public void Text17__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "NOVIEMBRE";
		}
		
		/// <summary>
		/// Twelfth month label, December.
		/// </summary>
		public void Text18__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "DICIEMBRE";
		}
		
		/// <summary>
		/// Updated retention for month 1. The string is a Stimulsoft expression: within the current
		/// GroupHeaderBand1 group, sum monto_retencion over rows where tipohonorario is 1 and mes
		/// is 1, then multiply by Factores.mes01. Setting StoreToPrinted keeps the value with the
		/// printed component, so the final text can be filled in once Text29_Sum holds the group
		/// total.
		/// </summary>
		public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 & honInforme.mes == 1 )* Factores.mes01}";
			e.StoreToPrinted = true;
		}
		
		/// <summary>
		/// Produces the month-1 cell text. It takes the accumulated Text29_Sum value and converts
		/// it to decimal with ChangeType, which also covers a missing or empty total. It then
		/// multiplies by Factores.mes01 and formats with N0: zero decimals, group separators from
		/// the current culture. For a sum of 100000 and a factor of 1.025, the result is 102500,
		/// printed as 102,500 or 102.500 depending on culture. A product of 1234.6 is rounded to
		/// 1,235.
		/// </summary>
		public string Text29_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			return string.Format("{0:N0}", ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text29_Sum.GetValue(), typeof(decimal), true))) * this.Factores.mes01);
		}
		
		/// <summary>
		/// Month 2 version of the same SumIf: retention for rows with tipohonorario 1 and mes 2,
		/// scaled by Factores.mes02.
		/// </summary>
		public void Text30__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 & honInforme.mes == 2 )* Factores.mes02}";
			e.StoreToPrinted = true;
		}
		
		/// <summary>
		/// Final text for month 2, built from Text30_Sum times Factores.mes02 and formatted with
		/// N0. Changing the factor here without changing the expression above makes the two
		/// disagree.
		/// </summary>
		public string Text30_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			return string.Format("{0:N0}", ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text30_Sum.GetValue(), typeof(decimal), true))) * this.Factores.mes02);
		}
		
		/// <summary>
		/// Month 3 retention expression, scaled by Factores.mes03.
		/// </summary>
		public void Text31__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 & honInforme.mes == 3 )* Factores.mes03}";
			e.StoreToPrinted = true;
		}
		
		/// <summary>
		/// Final text for month 3, built from Text31_Sum and Factores.mes03.
		/// </summary>
		public string Text31_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			return string.Format("{0:N0}", ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text31_Sum.GetValue(), typeof(decimal), true))) * this.Factores.mes03);
		}
		
		/// <summary>
		/// Month 4 retention expression, scaled by Factores.mes04.
		/// </summary>
		public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 & honInforme.mes == 4 )* Factores.mes04}";
			e.StoreToPrinted = true;
		}
		
		/// <summary>
		/// Final text for month 4, built from Text32_Sum and Factores.mes04.
		/// </summary>
		public string Text32_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			return string.Format("{0:N0}", ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text32_Sum.GetValue(), typeof(decimal), true))) * this.Factores.mes04);
		}
		
		/// <summary>
		/// Month 5 retention expression, scaled by Factores.mes05.
		/// </summary>
		public void Text33__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 & honInforme.mes == 5 )* Factores.mes05}";
			e.StoreToPrinted = true;
		}
		
		/// <summary>
		/// Final text for month 5, built from Text33_Sum and Factores.mes05.
		/// </summary>
		public string Text33_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			return string.Format("{0:N0}", ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text33_Sum.GetValue(), typeof(decimal), true))) * this.Factores.mes05);
		}
		
		/// <summary>
		/// Month 6 retention expression, scaled by Factores.mes06.
		/// </summary>
		public void Text34__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 & honInforme.mes == 6 )* Factores.mes06}";
			e.StoreToPrinted = true;
		}
		
		/// <summary>
		/// Final text for month 6, built from Text34_Sum and Factores.mes06.
		/// </summary>
		public string Text34_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			return string.Format("{0:N0}", ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text34_Sum.GetValue(), typeof(decimal), true))) * this.Factores.mes06);
		}
		
		/// <summary>
		/// Month 7 retention expression, scaled by Factores.mes07.
		/// </summary>
		public void Text35__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 & honInforme.mes == 7 )* Factores.mes07}";
			e.StoreToPrinted = true;
		}
		
		/// <summary>
		/// Final text for month 7, built from Text35_Sum and Factores.mes07.
		/// </summary>
		public string Text35_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			return string.Format("{0:N0}", ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text35_Sum.GetValue(), typeof(decimal), true))) * this.Factores.mes07);
		}
		
		/// <summary>
		/// Month 8 retention expression, scaled by Factores.mes08.
		/// </summary>
		public void Text36__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 & honInforme.mes == 8 )* Factores.mes08}";
			e.StoreToPrinted = true;
		}
		
		/// <summary>
		/// Final text for month 8, built from Text36_Sum and Factores.mes08.
		/// </summary>
		public string Text36_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			return string.Format("{0:N0}", ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text36_Sum.GetValue(), typeof(decimal), true))) * this.Factores.mes08);
		}
		
		/// <summary>
		/// Month 10 retention expression. Text41 filters on mes == 10 and uses Factores.mes10, so
		/// the cell name does not follow the month number.
		/// </summary>
		public void Text41__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 & honInforme.mes == 10 )* Factores.mes10}";
			e.StoreToPrinted = true;
		}
		
		/// <summary>
		/// Final text for month 10, built from Text41_Sum and Factores.mes10.
		/// </summary>
		public string Text41_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			return string.Format("{0:N0}", ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text41_Sum.GetValue(), typeof(decimal), true))) * this.Factores.mes10);
		}
		
		/// <summary>
		/// Month 11 retention expression, scaled by Factores.mes11.
		/// </summary>
		public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 & honInforme.mes == 11 )* Factores.mes11}";
			e.StoreToPrinted = true;
		}
		
		/// <summary>
		/// Final text for month 11, built from Text42_Sum and Factores.mes11.
		/// </summary>
		public string Text42_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			return string.Format("{0:N0}", ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text42_Sum.GetValue(), typeof(decimal), true))) * this.Factores.mes11);
		}
		
		/// <summary>
		/// Month 12 retention expression, scaled by Factores.mes12.
		/// </summary>
		public void Text44__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 & honInforme.mes == 12 )* Factores.mes12}";
			e.StoreToPrinted = true;
		}
		
		/// <summary>
		/// Final text for month 12, built from Text44_Sum and Factores.mes12. A decimal product too
		/// large for the N0 format is not possible here, but the multiplication itself can overflow
		/// decimal for extreme inputs.
		/// </summary>
		public string Text44_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			return string.Format("{0:N0}", ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text44_Sum.GetValue(), typeof(decimal), true))) * this.Factores.mes12);
		}
		
		/// <summary>
		/// Starts the gross-amount column. It sums monto_total rather than monto_retencion for rows
		/// with tipohonorario 1 and mes 1 in the current group, and unlike the retention cells its
		/// expression applies no Factores multiplier.
		/// </summary>
		public void Text47__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_total ,honInforme.tipohonorario==1 & honInforme.mes == 1 )}";
			e.StoreToPrinted = true;
		}
	}
}
