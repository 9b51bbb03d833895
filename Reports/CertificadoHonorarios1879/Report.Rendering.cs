/*
 * Feeds conditional running totals for the report while it renders. Three band rendering handlers
 * read the current row of honInforme and, only when tipohonorario equals 1, pass amounts into
 * aggregate objects through CalcItem. Rows with any other tipohonorario add nothing to any total
 * here. GroupHeaderBand1__Rendering splits amounts by month, DataBand1__Rendering adds each
 * qualifying row to overall totals whatever its month, and GroupHeaderBand2__Rendering adds to a
 * third set using the precomputed factor fields. The handlers share no state except the aggregate
 * objects and the honInforme row, and every if block is independent, so reordering the blocks
 * changes no total.
 */
#region using
using Stimulsoft.Base;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Events;
using System;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Drawing.Printing;
#endregion using

namespace Reports
{
    /// <summary>
	/// Class of the Report.
	/// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region Methods
        
        /// <summary>
        /// Runs when GroupHeaderBand1 renders and routes the current row's amounts into per-month
        /// accumulators chosen by honInforme.mes. Six series of twelve accumulators exist:
        /// retention (Text29 to Text44 plus Text37), monthly total (Text47 to Text58), a second
        /// retention series (Text59 to Text71), loan (Text91 to Text103), total times factor
        /// (Text105 to Text116) and a second loan series (Text8, Text19 to Text28, Text117). For
        /// example, a row with tipohonorario 1 and mes 3 updates exactly Text31, Text49, Text61,
        /// Text93, Text107 and Text20. A mes outside 1 to 12 matches no block, so that row adds
        /// nothing here, though DataBand1__Rendering may still count it.
        /// </summary>
        public void GroupHeaderBand1__Rendering(object sender, EventArgs e)
{
		// The non-short-circuit & evaluates both integer comparisons, but the result is the same
		// as with &&. The cast exposes CalcItem on the aggregate, which accumulates the given
		// value. This first series takes monto_retencion for months 1 to 8 and 10 to 12. The month
		// 9 case is handled further down for Text37.
		if(honInforme.tipohonorario == 1 & honInforme.mes == 1 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text29_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 2 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text30_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 3 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text31_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 4 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text32_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 5 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text33_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 6 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text34_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 7 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text35_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 8 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text36_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		// The month numbering skips 9 at this point, and the accumulator names jump from Text36 to
		// Text41. Month 9 retention goes to Text37, whose block appears after the second retention
		// series.
		if(honInforme.tipohonorario == 1 & honInforme.mes == 10 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text41_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 11 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text42_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 12 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text44_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		// This series accumulates the unmodified monto_total, with one accumulator per month.
		// Text47 holds January and Text58 holds December.
		if(honInforme.tipohonorario == 1 & honInforme.mes == 1 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text47_Sum ).CalcItem(honInforme.monto_total );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 2 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text48_Sum ).CalcItem(honInforme.monto_total );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 3 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text49_Sum ).CalcItem(honInforme.monto_total );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 4 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text50_Sum ).CalcItem(honInforme.monto_total );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 5 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text51_Sum ).CalcItem(honInforme.monto_total );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 6 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text52_Sum ).CalcItem(honInforme.monto_total );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 7 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text53_Sum ).CalcItem(honInforme.monto_total );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 8 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text54_Sum ).CalcItem(honInforme.monto_total );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 9 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text55_Sum ).CalcItem(honInforme.monto_total );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 10 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text56_Sum ).CalcItem(honInforme.monto_total );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 11 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text57_Sum ).CalcItem(honInforme.monto_total );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 12 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text58_Sum ).CalcItem(honInforme.monto_total );
		}		
		// This is a second retention series that takes the same monto_retencion values as the
		// first. Both series receive identical input for each row, so for the same rows they reach
		// the same sums. Text64 is not used: month 6 goes to Text65.
		if(honInforme.tipohonorario == 1 & honInforme.mes == 1 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text59_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 2 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text60_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 3 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text61_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 4 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text62_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 5 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text63_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 6 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text65_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 7 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text66_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 8 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text67_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 9 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text68_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 10 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text69_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 11 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text70_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 12 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text71_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		// This block closes the first retention series for month 9. It is placed out of sequence,
		// which has no effect on the result because each block runs on its own.
		if(honInforme.tipohonorario == 1 & honInforme.mes == 9 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text37_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		// This series accumulates monto_prestamo per month. Text100 is not used: month 10 goes to
		// Text101.
		if(honInforme.tipohonorario == 1 & honInforme.mes == 1 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text91_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 2 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text92_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 3 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text93_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 4 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text94_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 5 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text95_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 6 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text96_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 7 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text97_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 8 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text98_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 9 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text99_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 10 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text101_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 11 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text102_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 12 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text103_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		// The product is formed here from the row's monto_total and factor before it is
		// accumulated. For example, monto_total 1000 with factor 1.5 adds 1500 to the month's
		// accumulator. GroupHeaderBand2__Rendering instead reads the stored monto_totalfactor
		// field.
		if(honInforme.tipohonorario == 1 & honInforme.mes == 1 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text105_Sum ).CalcItem(honInforme.monto_total *honInforme.factor );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 2 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text106_Sum ).CalcItem(honInforme.monto_total *honInforme.factor );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 3 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text107_Sum ).CalcItem(honInforme.monto_total *honInforme.factor );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 4 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text108_Sum ).CalcItem(honInforme.monto_total *honInforme.factor );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 5 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text109_Sum ).CalcItem(honInforme.monto_total *honInforme.factor );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 6 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text110_Sum ).CalcItem(honInforme.monto_total *honInforme.factor );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 7 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text111_Sum ).CalcItem(honInforme.monto_total *honInforme.factor );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 8 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text112_Sum ).CalcItem(honInforme.monto_total *honInforme.factor );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 9 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text113_Sum ).CalcItem(honInforme.monto_total *honInforme.factor );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 10 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text114_Sum ).CalcItem(honInforme.monto_total *honInforme.factor );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 11 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text115_Sum ).CalcItem(honInforme.monto_total *honInforme.factor );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 12 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text116_Sum ).CalcItem(honInforme.monto_total *honInforme.factor );
		}		
		// This is a second loan series that receives the same monto_prestamo values as Text91 to
		// Text103, so for the same rows the two series match. Its names are not contiguous: month
		// 1 is Text8, months 2 to 11 are Text19 to Text28, and month 12 is Text117.
		if(honInforme.tipohonorario == 1 & honInforme.mes == 1 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text8_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 2 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text19_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 3 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text20_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 4 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text21_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 5 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text22_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 6 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text23_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 7 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text24_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 8 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text25_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 9 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text26_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 10 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text27_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1 & honInforme.mes == 11 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text28_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		// December's loan value goes to Text117, not Text29. Text29 already holds January
		// retention in the first series.
		if(honInforme.tipohonorario == 1 & honInforme.mes == 12 ){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text117_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
}

/// <summary>
/// Runs when DataBand1 renders and adds the current row to six overall totals with no month filter.
/// A qualifying row with any mes, even one outside 1 to 12, is counted here.
/// </summary>
public void DataBand1__Rendering(object sender, EventArgs e)
{
		// Text87 and Text88 take the raw total and retention. These form the plain counterparts to
		// the factor-multiplied pair that follows.
		if(honInforme.tipohonorario == 1){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text87_Sum ).CalcItem(honInforme.monto_total );
		}		
		if(honInforme.tipohonorario == 1){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text88_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		// Text85 and Text86 receive the amounts multiplied by the row's factor at this point. A
		// factor of 0 adds 0 but still passes an item to each aggregate.
		if(honInforme.tipohonorario == 1){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text85_Sum ).CalcItem(honInforme.monto_total *honInforme.factor );
		}		
		if(honInforme.tipohonorario == 1){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text86_Sum ).CalcItem(honInforme.monto_retencion *honInforme.factor );
		}		
		// Text104 holds the plain loan amount and Text118 holds the loan amount multiplied by
		// factor. Together they cover the loan column in both forms.
		if(honInforme.tipohonorario == 1){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text104_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text118_Sum ).CalcItem(honInforme.monto_prestamo *honInforme.factor );
		}		
}

/// <summary>
/// Runs when GroupHeaderBand2 renders and feeds six totals, again only for tipohonorario 1 and
/// without regard to month. Three of them read the stored fields monto_totalfactor,
/// monto_retencionfactor and monto_prestamofactor instead of multiplying by factor in code. The
/// sums here therefore follow whatever values those fields carry in the data.
/// </summary>
public void GroupHeaderBand2__Rendering(object sender, EventArgs e)
{
		// The raw monto_total and monto_retencion feed Text181 and Text182. These are the same
		// inputs that DataBand1__Rendering sends to Text87 and Text88, but this handler runs on a
		// different band's rendering.
		if(honInforme.tipohonorario == 1){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text181_Sum ).CalcItem(honInforme.monto_total );
		}		
		if(honInforme.tipohonorario == 1){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text182_Sum ).CalcItem(honInforme.monto_retencion );
		}		
		// Text184 and Text185 take the precomputed factor columns. Text183 is not used in this
		// sequence.
		if(honInforme.tipohonorario == 1){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text184_Sum ).CalcItem(honInforme.monto_totalfactor );
		}		
		if(honInforme.tipohonorario == 1){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text185_Sum ).CalcItem(honInforme.monto_retencionfactor );
		}		
		// The loan pair mirrors Text104 and Text118: Text211 takes the plain amount and Text236
		// takes the stored monto_prestamofactor field.
		if(honInforme.tipohonorario == 1){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text211_Sum ).CalcItem(honInforme.monto_prestamo );
		}		
		if(honInforme.tipohonorario == 1){
		((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text236_Sum ).CalcItem(honInforme.monto_prestamofactor );
		}		
}
        #endregion Methods
    }
}
