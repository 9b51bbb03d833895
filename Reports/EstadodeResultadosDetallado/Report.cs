/*
 * Builds a Stimulsoft report for a detailed income statement ("ESTADO DE RESULTADOS",
 * "Detallado"), laid out over four pages of bands and text components. During rendering, each
 * `…__GetValue` handler supplies the text of one component. These handlers read the report
 * parameters (`mes`, `periodo`, `acumulado`, `identificadorEmp`) and the current row of two data
 * sources. `sp_Registro_Sel` supplies the company header, and `sp_conEstadoResultadoDetallado`
 * supplies the account lines grouped by `cuentaER`. The `…_Conditions` handlers run per component
 * and disable it: the accumulated column when `acumulado` is not 1, and rows or group footers
 * whose balances are zero or whose description is blank. Totals and page counts are first stored
 * as "#%#" templates, and the matching `…_GetValue_End` methods produce their final text.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using Stimulsoft.Controls;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
using Stimulsoft.Base.Drawing;

namespace Reports
{
	public partial class Report : Stimulsoft.Report.StiReport
	{
		public Report()
		{
			// Every handler below dereferences the component, aggregator and data-source fields.
			// Those fields must therefore hold instances before rendering starts, and this
			// constructor does nothing else.
			this.InitializeComponent();
		}
		#region StiReport Designer generated code - do not modify

/// <summary>
/// Month number read by `Text20__GetValue`. The values 1 to 12 map to Spanish month names. Any
/// other value yields null, so the header then shows only the optional "ENERO a " prefix, a comma
/// and the period.
/// </summary>
public int mes;
/// <summary>
/// Printed after the month text in the header, converted with the report's `ToString`. Nothing else
/// in these handlers uses it.
/// </summary>
public int periodo;
public int unegocio;
public string RutEmpresa;
/// <summary>
/// Flag that switches the accumulated view. Only the value 1 turns it on: it adds the "ENERO a "
/// prefix to the header and keeps `Text4` and `Text7` visible. Any other value, including 0,
/// disables both.
/// </summary>
public int acumulado;
/// <summary>
/// Label printed before the company's formatted identifier in `Text105`, followed by ": ".
/// </summary>
public string identificadorEmp;
public Stimulsoft.Report.Components.StiPage Page1;
public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand1;
public Stimulsoft.Report.Components.StiText Text73;
public Stimulsoft.Report.Components.StiText Text1;
public Stimulsoft.Report.Components.StiText Text20;
public Stimulsoft.Report.Components.StiText Text21;
public Stimulsoft.Report.Components.StiText Text75;
public Stimulsoft.Report.Components.StiText Text22;
public Stimulsoft.Report.Components.StiText Text23;
public Stimulsoft.Report.Components.StiText Text27;
public Stimulsoft.Report.Components.StiText Text41;
public Stimulsoft.Report.Components.StiText Text81;
public Stimulsoft.Report.Components.StiText Text105;
public Stimulsoft.Report.Components.StiHeaderBand HeaderBand1;
public Stimulsoft.Report.Components.StiText Text2;
public Stimulsoft.Report.Components.StiText Text3;
public Stimulsoft.Report.Components.StiText Text4;
public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand1;
public Stimulsoft.Report.Components.StiDataBand DataBand1;
public Stimulsoft.Report.Components.StiText Text5;
public Stimulsoft.Report.Components.StiText Text6;
public Stimulsoft.Report.Components.StiText Text7;
public Stimulsoft.Report.Components.StiText Text19;
public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand1;
public Stimulsoft.Report.Components.StiText Text8;
public Stimulsoft.Report.Components.StiText Text9;
public Stimulsoft.Report.Components.StiText Text10;
/// <summary>
/// Aggregator that collects the group sum of `saldoMes` for `Text10`. `Text10_GetValue_End` reads
/// it once the group is complete and converts the result to decimal before formatting.
/// </summary>
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text10_Sum;
public Stimulsoft.Report.Components.StiText Text12;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text12_Sum;
public Stimulsoft.Report.Components.StiText Text24;
public Stimulsoft.Report.Components.StiText Text25;
public Stimulsoft.Report.Components.StiReportSummaryBand ReportSummaryBand1;
public Stimulsoft.Report.Components.StiText Text11;
public Stimulsoft.Report.Components.StiText Text13;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text13_Sum;
public Stimulsoft.Report.Components.StiText Text14;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text14_Sum;
public Stimulsoft.Report.Components.StiText Text26;
public Stimulsoft.Report.Components.StiText Text28;
public Stimulsoft.Report.Components.StiWatermark Page1_Watermark;
public Stimulsoft.Report.Components.StiPage Page2;
public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand2;
public Stimulsoft.Report.Components.StiText Text29;
public Stimulsoft.Report.Components.StiText Text34;
public Stimulsoft.Report.Components.StiText Text35;
public Stimulsoft.Report.Components.StiText Text36;
public Stimulsoft.Report.Components.StiText Text76;
public Stimulsoft.Report.Components.StiText Text30;
public Stimulsoft.Report.Components.StiText Text31;
public Stimulsoft.Report.Components.StiText Text32;
public Stimulsoft.Report.Components.StiText Text33;
public Stimulsoft.Report.Components.StiText Text87;
public Stimulsoft.Report.Components.StiText Text110;
public Stimulsoft.Report.Components.StiHeaderBand HeaderBand2;
public Stimulsoft.Report.Components.StiText Text66;
public Stimulsoft.Report.Components.StiText Text67;
public Stimulsoft.Report.Components.StiText Text68;
public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand3;
public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand2;
public Stimulsoft.Report.Components.StiDataBand DataBand2;
public Stimulsoft.Report.Components.StiText Text37;
public Stimulsoft.Report.Components.StiText Text38;
public Stimulsoft.Report.Components.StiText Text39;
public Stimulsoft.Report.Components.StiText Text43;
public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand2;
public Stimulsoft.Report.Components.StiText Text44;
public Stimulsoft.Report.Components.StiText Text45;
public Stimulsoft.Report.Components.StiText Text46;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text46_Sum;
public Stimulsoft.Report.Components.StiText Text47;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text47_Sum;
public Stimulsoft.Report.Components.StiText Text48;
public Stimulsoft.Report.Components.StiText Text49;
public Stimulsoft.Report.Components.StiReportSummaryBand ReportSummaryBand2;
public Stimulsoft.Report.Components.StiText Text50;
public Stimulsoft.Report.Components.StiText Text51;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text51_Sum;
public Stimulsoft.Report.Components.StiText Text52;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text52_Sum;
public Stimulsoft.Report.Components.StiText Text53;
public Stimulsoft.Report.Components.StiText Text54;
public Stimulsoft.Report.Components.StiWatermark Page2_Watermark;
public Stimulsoft.Report.Components.StiPage Page3;
public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand3;
public Stimulsoft.Report.Components.StiText Text58;
public Stimulsoft.Report.Components.StiText Text63;
public Stimulsoft.Report.Components.StiText Text64;
public Stimulsoft.Report.Components.StiText Text65;
public Stimulsoft.Report.Components.StiText Text80;
public Stimulsoft.Report.Components.StiText Text59;
public Stimulsoft.Report.Components.StiText Text60;
public Stimulsoft.Report.Components.StiText Text61;
public Stimulsoft.Report.Components.StiText Text62;
public Stimulsoft.Report.Components.StiText Text100;
public Stimulsoft.Report.Components.StiText Text111;
public Stimulsoft.Report.Components.StiHeaderBand HeaderBand3;
public Stimulsoft.Report.Components.StiText Text71;
public Stimulsoft.Report.Components.StiText Text72;
public Stimulsoft.Report.Components.StiText Text74;
public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand4;
public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand5;
public Stimulsoft.Report.Components.StiDataBand DataBand3;
public Stimulsoft.Report.Components.StiText Text77;
public Stimulsoft.Report.Components.StiText Text78;
public Stimulsoft.Report.Components.StiText Text79;
public Stimulsoft.Report.Components.StiText Text82;
public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand4;
public Stimulsoft.Report.Components.StiText Text83;
public Stimulsoft.Report.Components.StiText Text84;
public Stimulsoft.Report.Components.StiText Text85;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text85_Sum;
public Stimulsoft.Report.Components.StiText Text86;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text86_Sum;
public Stimulsoft.Report.Components.StiText Text88;
public Stimulsoft.Report.Components.StiText Text70;
public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand5;
public Stimulsoft.Report.Components.StiText Text89;
public Stimulsoft.Report.Components.StiText Text90;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text90_Sum;
public Stimulsoft.Report.Components.StiText Text91;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text91_Sum;
public Stimulsoft.Report.Components.StiFooterBand FooterBand1;
public Stimulsoft.Report.Components.StiText Text97;
public Stimulsoft.Report.Components.StiText Text98;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text98_Sum;
public Stimulsoft.Report.Components.StiText Text99;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text99_Sum;
public Stimulsoft.Report.Components.StiText Text101;
public Stimulsoft.Report.Components.StiText Text69;
public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand6;
public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand7;
public Stimulsoft.Report.Components.StiDataBand DataBand4;
public Stimulsoft.Report.Components.StiText Text107;
public Stimulsoft.Report.Components.StiText Text108;
public Stimulsoft.Report.Components.StiText Text109;
public Stimulsoft.Report.Components.StiText Text112;
public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand6;
public Stimulsoft.Report.Components.StiText Text113;
public Stimulsoft.Report.Components.StiText Text114;
public Stimulsoft.Report.Components.StiText Text115;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text115_Sum;
public Stimulsoft.Report.Components.StiText Text116;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text116_Sum;
public Stimulsoft.Report.Components.StiText Text118;
public Stimulsoft.Report.Components.StiText Text42;
public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand7;
public Stimulsoft.Report.Components.StiText Text119;
public Stimulsoft.Report.Components.StiText Text120;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text120_Sum;
public Stimulsoft.Report.Components.StiText Text121;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text121_Sum;
public Stimulsoft.Report.Components.StiFooterBand FooterBand2;
public Stimulsoft.Report.Components.StiText Text122;
public Stimulsoft.Report.Components.StiText Text123;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text123_Sum;
public Stimulsoft.Report.Components.StiText Text124;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text124_Sum;
public Stimulsoft.Report.Components.StiText Text126;
public Stimulsoft.Report.Components.StiText Text40;
public Stimulsoft.Report.Components.StiFooterBand FooterBand3;
public Stimulsoft.Report.Components.StiText Text102;
public Stimulsoft.Report.Components.StiText Text103;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text103_Sum1;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text103_Sum2;
public Stimulsoft.Report.Components.StiText Text104;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text104_Sum1;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text104_Sum2;
public Stimulsoft.Report.Components.StiText Text106;
public Stimulsoft.Report.Components.StiText Text18;
public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand10;
public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand11;
public Stimulsoft.Report.Components.StiDataBand DataBand6;
public Stimulsoft.Report.Components.StiText Text142;
public Stimulsoft.Report.Components.StiText Text143;
public Stimulsoft.Report.Components.StiText Text144;
public Stimulsoft.Report.Components.StiText Text147;
public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand10;
public Stimulsoft.Report.Components.StiText Text148;
public Stimulsoft.Report.Components.StiText Text149;
public Stimulsoft.Report.Components.StiText Text150;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text150_Sum;
public Stimulsoft.Report.Components.StiText Text151;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text151_Sum;
public Stimulsoft.Report.Components.StiText Text152;
public Stimulsoft.Report.Components.StiText Text153;
public Stimulsoft.Report.Components.StiFooterBand FooterBand4;
public Stimulsoft.Report.Components.StiText Text15;
public Stimulsoft.Report.Components.StiText Text16;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text16_Sum1;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text16_Sum2;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text16_Sum3;
public Stimulsoft.Report.Components.StiText Text17;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text17_Sum1;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text17_Sum2;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text17_Sum3;
public Stimulsoft.Report.Components.StiWatermark Page3_Watermark;
public Stimulsoft.Report.Components.StiPage Page4;
public Stimulsoft.Report.Components.StiText Text157;
public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand3;
public Stimulsoft.Report.Components.StiText Text55;
public Stimulsoft.Report.Components.StiText Text56;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text56_Sum;
public Stimulsoft.Report.Components.StiText Text57;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text57_Sum;
public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand8;
public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand9;
public Stimulsoft.Report.Components.StiDataBand DataBand5;
public Stimulsoft.Report.Components.StiText Text127;
public Stimulsoft.Report.Components.StiText Text128;
public Stimulsoft.Report.Components.StiText Text129;
public Stimulsoft.Report.Components.StiText Text132;
public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand8;
public Stimulsoft.Report.Components.StiText Text133;
public Stimulsoft.Report.Components.StiText Text134;
public Stimulsoft.Report.Components.StiText Text135;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text135_Sum;
public Stimulsoft.Report.Components.StiText Text136;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text136_Sum;
public Stimulsoft.Report.Components.StiText Text137;
public Stimulsoft.Report.Components.StiText Text138;
public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand9;
public Stimulsoft.Report.Components.StiText Text139;
public Stimulsoft.Report.Components.StiText Text140;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text140_Sum1;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text140_Sum2;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text140_Sum3;
public Stimulsoft.Report.Components.StiText Text141;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text141_Sum1;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text141_Sum2;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text141_Sum3;
public Stimulsoft.Report.Components.StiReportSummaryBand ReportSummaryBand3;
public Stimulsoft.Report.Components.StiText Text92;
public Stimulsoft.Report.Components.StiText Text94;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text94_Sum1;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text94_Sum2;
public Stimulsoft.Report.Components.StiText Text95;
public Stimulsoft.Report.Components.StiText Text96;
public Stimulsoft.Report.Components.StiText Text93;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text93_Sum1;
public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text93_Sum2;
public Stimulsoft.Report.Components.StiWatermark Page4_Watermark;
public Stimulsoft.Report.Print.StiPrinterSettings Report_PrinterSettings;

/// <summary>
/// Detail rows of the statement. The handlers read the columns `cuentaER`, `descripcionER`,
/// `cuenta`, `descripcion`, `saldoMes` and `saldoAcumulado` from whichever row is current while a
/// band renders.
/// </summary>
public Report.sp_conEstadoResultadoDetalladoDataSource sp_conEstadoResultadoDetallado;
/// <summary>
/// Company record used only by the page-header texts: name, legal representative, address, business
/// line and formatted identifiers.
/// </summary>
public Report.sp_Registro_SelDataSource sp_Registro_Sel;
		#endregion StiReport Designer generated code - do not modify
/// <summary>
/// Shows today's date, run through `CheckExcelValue` and then formatted by the component's own
/// `TextFormat`. Changing the date style therefore means changing `Text73.TextFormat`, not this
/// line.
/// </summary>
public void Text73__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
e.Value = this.Text73.TextFormat.Format(this.CheckExcelValue(sender, this.Today)); 
}

/// <summary>
/// The page footer text cannot be computed yet, because the total page count is only final once all
/// pages exist. The handler stores a "#%#" template and sets `StoreToPrinted`. `Text1_GetValue_End`
/// later replaces the template with the real text.
/// </summary>
public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
e.StoreToPrinted = (true);
string str = "#%#Pág.{PageNumber} de {TotalPageCount}"; e.Value = str; 
}

public string Text1_GetValue_End(StiComponent sender)
{
// Produces the final page label after rendering. For example, with `PageNumber` 3 and
// `TotalPageCount` 10 the result is "Pág.3 de 10", before the component's `TextFormat` is applied.
return this.Text1.TextFormat.Format(this.CheckExcelValue(sender, "Pág." + this.PageNumber + " de " + this.TotalPageCount)); 
}

public void Text20__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
// Builds the period heading from three parts: the prefix chosen by `acumulado`, the month name
// chosen by `mes`, and `periodo` after ", ". Trace: `acumulado` 1 and `mes` 3 give "ENERO a MARZO,
// " followed by the period. `acumulado` 0 with the same month gives "MARZO, " followed by the
// period.
e.Value = this.ToString(  sender, this.IIF(acumulado == (1), "ENERO a " , ""), true  )+this.ToString(  sender,(1 == mes?"ENERO":2== mes?"FEBRERO":3== mes?"MARZO":4== mes?"ABRIL":5== mes?"MAYO":6== mes?"JUNIO":7== mes?"JULIO":8== mes?"AGOSTO":9== mes?"SEPTIEMBRE":10== mes?"OCTUBRE":11== mes?"NOVIEMBRE":12== mes?"DICIEMBRE":null), true  )+", "+this.ToString(  sender, periodo, true ) ; 
}

public void Text21__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
e.Value = "ESTADO DE RESULTADOS" ; 
}

public void Text75__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
e.Value = "Detallado" ; 
}

public void Text22__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
e.Value = this.ToString(  sender, sp_Registro_Sel.empresa, true )  ; 
}

public void Text23__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
// The "N0" format prints `rut_rep` as a whole number with group separators from the current
// culture. For example, 1234567 becomes "1,234,567" under an English culture. The check value
// `dv_rep` follows after " - ".
e.Value = "RUT REP.: "+this.ToString(  sender, this.Format("{0:N0}",sp_Registro_Sel.rut_rep), true)+" - "+this.ToString(  sender, sp_Registro_Sel.dv_rep, true ) ; 
}

public void Text27__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
// Joins street address, commune and city with ", ". An empty field still leaves its separator in
// place, for example "X, , Y".
e.Value = this.ToString(  sender, sp_Registro_Sel.diremp, true )  +", "+this.ToString(  sender, sp_Registro_Sel.Comuna, true )  +", "+this.ToString(  sender, sp_Registro_Sel.ciudad, true ) ; 
}

public void Text41__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
e.Value = this.ToString(  sender, sp_Registro_Sel.giremp, true ) ; 
}

public void Text81__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
e.Value = "REP. LEGAL: "+this.ToString(  sender, sp_Registro_Sel.nombre_rep, true )  ; 
}

public void Text105__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
// Same layout as the representative line, but for the company: the caller-supplied label, then
// `rutemp` with group separators, then `digemp` after " - ".
e.Value = this.ToString(  sender, identificadorEmp, true )  +": "+this.ToString(  sender, this.Format("{0:N0}",sp_Registro_Sel.rutemp), true)+" - "+this.ToString(  sender, sp_Registro_Sel.digemp, true ) ; 
}

public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
e.Value = "Cuenta" ; 
}

public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
e.Value = "Mes Emisión" ; 
}

private void Text4_Conditions(object sender, System.EventArgs e)
{
// Runs when the column heading "Acumulado" is rendered. When the accumulated view is off, the
// handler sets red text, a transparent fill, an 8-point Arial font and no border. It then disables
// the component, so the heading does not appear at all.
if (acumulado != 1)
{
((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
// The border is cloned before its `Side` is changed, so only the copy is altered and the original
// `Border` object stays as it was.
StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", (float)8), StiConditionPermissions.All);
((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
((IStiBorder)sender).Border.Side = StiBorderSides.None;
((StiComponent)sender).Enabled = false;
}
}

public void Text4__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
e.Value = "Acumulado" ; 
}

/// <summary>
/// Group condition for the first data section. Stimulsoft starts a new group whenever this value
/// changes between consecutive rows. Rows with the same `cuentaER` therefore need to arrive
/// together, or one account group is split into several, each with its own footer total.
/// </summary>
public void GroupHeaderBand1__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
{
e.Value = sp_conEstadoResultadoDetallado.cuentaER; 
}

private void DataBand1_Conditions(object sender, System.EventArgs e)
{
// A detail row is hidden in two cases. The first is when both balances are exactly zero. For
// example, `saldoMes` 0 with `saldoAcumulado` 150 stays visible, while 0 and 0 is hidden. This
// check looks at the accumulated balance even when the accumulated column is switched off, so such
// a row shows only a zero month.
if (sp_conEstadoResultadoDetallado.saldoAcumulado == (0) && sp_conEstadoResultadoDetallado.saldoMes == (0))
{
((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
((IStiBorder)sender).Border.Side = StiBorderSides.None;
((StiComponent)sender).Enabled = false;
}
else if (sp_conEstadoResultadoDetallado.descripcion.ToString().ToLower() == this.ToString("").ToLower())
{
((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
((IStiBorder)sender).Border.Side = StiBorderSides.None;
((StiComponent)sender).Enabled = false;
}
}

public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
e.Value = this.ToString(  sender, sp_conEstadoResultadoDetallado.descripcion, true ) ; 
}

public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
// Month balance, checked by `CheckExcelValue` and then formatted by `Text6.TextFormat`. Number
// style is controlled by that format, not here.
e.Value = this.Text6.TextFormat.Format(this.CheckExcelValue(sender, sp_conEstadoResultadoDetallado.saldoMes)); 
}

private void Text7_Conditions(object sender, System.EventArgs e)
{
// Same hiding rule as the "Acumulado" heading, applied to each row's accumulated value cell. This
// keeps the heading and the column in step: both show or both vanish depending on `acumulado`.
if (acumulado != 1)
{
((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", (float)8), StiConditionPermissions.All);
((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
((IStiBorder)sender).Border.Side = StiBorderSides.None;
((StiComponent)sender).Enabled = false;
}
}

public void Text7__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
// Accumulated balance of the current row, formatted through `Text7.TextFormat`. When
// `Text7_Conditions` has disabled the cell, this value is not shown.
e.Value = this.Text7.TextFormat.Format(this.CheckExcelValue(sender, sp_conEstadoResultadoDetallado.saldoAcumulado)); 
}

public void Text19__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
// Account code of the current row, shown beside its description.
e.Value = this.ToString(  sender, sp_conEstadoResultadoDetallado.cuenta, true ) ; 
}

public void GetTotal1(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
{
// Value callback passed by name to `Totals.Sum` in `GroupFooterBand1_Conditions`. It contributes
// the `saldoMes` of each row in the current `GroupHeaderBand1` group.
e.Value = sp_conEstadoResultadoDetallado.saldoMes; 
}

private void GroupFooterBand1_Conditions(object sender, System.EventArgs e)
{
// Hides the group footer when the group's month total is zero or its `descripcionER` matches the
// report's `ToString("")`. Trace: two rows with `saldoMes` 100 and -100 sum to 0, so the footer is
// hidden even though both rows are printed. Only `saldoMes` is summed here; accumulated balances
// play no part.
if (Totals.Sum(GroupHeaderBand1,this, "GetTotal1") == (0) || sp_conEstadoResultadoDetallado.descripcionER.ToString().ToLower() == this.ToString("").ToLower())
{
((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
((IStiBorder)sender).Border.Side = StiBorderSides.None;
((StiComponent)sender).Enabled = false;
}
}

public void GetTotal2(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
{
// Returns the same `saldoMes` column as `GetTotal1`, so a sum taken through it gives the same
// group total.
e.Value = sp_conEstadoResultadoDetallado.saldoMes; 
}

public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
e.Value = "TOTAL" ; 
}

public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
// Group title for the footer, taken from the row that is current when the footer renders.
e.Value = this.ToString(  sender, sp_conEstadoResultadoDetallado.descripcionER, true ) ; 
}

public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
{
// The group total is not known until the group's last row is processed. The handler therefore
// stores a "#%#" sum template and marks it with `StoreToPrinted`, and `Text10_GetValue_End` fills
// in the number afterwards.
e.StoreToPrinted = (true);
string str = "#%#{Sum(GroupHeaderBand1,sp_conEstadoResultadoDetallado.saldoMes)}"; e.Value = str; 
}

public string Text10_GetValue_End(StiComponent sender)
{
// Reads the finished group sum from `Text10_Sum` and converts it to decimal with `ChangeType`. It
// then checks the value with `CheckExcelValue` and formats it with `Text10.TextFormat`. For a
// group whose rows have `saldoMes` 40 and 60, the aggregator holds 100 and the footer prints 100
// in that format.
return this.Text10.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text10_Sum.GetValue(),typeof(decimal),true))); 
}
	}
}
