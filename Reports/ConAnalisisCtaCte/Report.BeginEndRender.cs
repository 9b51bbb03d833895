/*
 * Manages running totals and total captions for a report built on Stimulsoft.Report. Each
 * BeginRender handler calls Init() on a set of aggregate services and blanks the text of the
 * components that show them, so every pass starts from an empty accumulator. The matching
 * EndRender handler attaches a value delegate, one of the *_GetValue_End methods, to each of those
 * components. That delegate later reads the aggregates, converts them to decimal and formats the
 * result, so BeginRender must come before the rows are summed and EndRender after them. The
 * __GetValue handlers set the first, expression-based value of the totals row and of its caption.
 */
namespace Reports {
    using System;
    using Stimulsoft.Base;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;
    
    
    public partial class Report : Stimulsoft.Report.StiReport {
        
        /// <summary>
        /// Works out the text for Text265 by subtracting the Text265_Sum2 aggregate from
        /// Text265_Sum1 and taking the absolute value, so the sign is lost. For example, Sum1 =
        /// 1200.50 and Sum2 = 1500.00 give |−299.50| = 299.50. That number goes through
        /// CheckExcelValue and then Text265's own TextFormat. GroupHeaderBand21__BeginRender resets
        /// both aggregates.
        /// </summary>
        public string Text265_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
            // Each GetValue() result is turned into decimal by StiReport.ChangeType before the
            // subtraction, because the aggregate services return object and decimal arithmetic
            // needs typed operands.
            return Text265.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs(((decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text265_Sum1)).GetValue(), typeof(decimal), true))) - ((decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text265_Sum2)).GetValue(), typeof(decimal), true))))));
        }
        
        /// <summary>
        /// Value handler for the caption component Text254, which holds a fixed label and no
        /// aggregate.
        /// </summary>
        public void Text254__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
            // The literal label still goes through CheckExcelValue and Text254.TextFormat, the
            // same path the numeric totals take.
            e.Value = Text254.TextFormat.Format(this.CheckExcelValue(sender, @"Total Informe"));
        }
        
        /// <summary>
        /// First-pass value handler for Text255, the debit total. It sets an expression text in
        /// place of a number.
        /// </summary>
        public void Text255__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
            // The expression names the Sum over the debe column of sp_conAnalisisCtaCte. The
            // number that is actually shown comes from Text255_GetValue_End once the Text255_Sum
            // aggregate has been filled.
            e.Value = @"#%#{Sum(sp_conAnalisisCtaCte.debe)}";
            // Asks the engine to keep this value on the printed copy of the component, so the
            // later end-of-band value has an entry it can replace.
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Builds the final Text255 text from the single aggregate Text255_Sum. The value is
        /// converted to decimal and formatted with no further arithmetic, and it is restarted in
        /// DataBand4__BeginRender.
        /// </summary>
        public string Text255_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
            // ChangeType with the third argument true converts the object from GetValue() to
            // decimal before the cast. CheckExcelValue receives the component as sender along with
            // the number.
            return Text255.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text255_Sum)).GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// First-pass value handler for Text258, the credit total. It mirrors Text255 but sums the
        /// haber column.
        /// </summary>
        public void Text258__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
            // Only an expression placeholder; the shown figure comes from Text258_GetValue_End.
            e.Value = @"#%#{Sum(sp_conAnalisisCtaCte.haber)}";
            // Keeps the value on the printed component so the final total can be put in its place.
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Formats the Text258_Sum aggregate as decimal through CheckExcelValue and Text258's
        /// format. The aggregate is restarted in DataBand4__BeginRender together with Text255's.
        /// </summary>
        public string Text258_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
            // The cast to decimal works only because ChangeType has already converted the boxed
            // aggregate result to decimal.
            return Text258.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text258_Sum)).GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// First-pass value handler for Text259, which shows the balance between total debits and
        /// total credits.
        /// </summary>
        public void Text259__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
            // The expression takes the absolute difference of the two column sums, matching the
            // arithmetic Text259_GetValue_End does on Text259_Sum1 and Text259_Sum2.
            e.Value = @"#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber))}";
            // Keeps the placeholder on the printed copy so the computed balance can replace it.
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Subtracts the Text259_Sum2 aggregate from Text259_Sum1 and takes the absolute value. For
        /// example, debits of 800 and credits of 950 give |−150| = 150. So a result of 150 does not
        /// show which side was larger.
        /// </summary>
        public string Text259_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
            // Both operands pass through ChangeType to decimal before Math.Abs, which takes the
            // decimal overload.
            return Text259.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs(((decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text259_Sum1)).GetValue(), typeof(decimal), true))) - ((decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text259_Sum2)).GetValue(), typeof(decimal), true))))));
        }
        
        /// <summary>
        /// Runs when GroupHeaderBand14 starts. It restarts the two aggregates behind Text234 and
        /// the single ones behind Text237 and Text243, and clears their text so nothing from the
        /// previous group shows. GroupHeaderBand14__EndRender later attaches the formatting
        /// delegates for these same three components.
        /// </summary>
        public void GroupHeaderBand14__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text234_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text234)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text234_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text234)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text237_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text237)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text243_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text243)).TextValue = "";
        }
        
        /// <summary>
        /// Restarts the aggregates for GroupHeaderBand13: Text247_Sum, Text249_Sum and the pair
        /// Text256_Sum1/Text256_Sum2. It also blanks those components, which
        /// GroupHeaderBand13__EndRender fills again.
        /// </summary>
        public void GroupHeaderBand13__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text247_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text247)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text249_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text249)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text256_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text256)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text256_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text256)).TextValue = "";
        }
        
        /// <summary>
        /// At the start of DataBand3, restarts the accumulators for Text250, Text251 and the
        /// two-aggregate Text252. Without the Init() calls the totals would carry over from the
        /// previous rendering of the band.
        /// </summary>
        public void DataBand3__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text250_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text250)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text251_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text251)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text252_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text252)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text252_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text252)).TextValue = "";
        }
        
        /// <summary>
        /// Group start for GroupHeaderBand10. It resets Text160_Sum, Text161_Sum and the Text176
        /// pair, and clears the three components that GroupHeaderBand10__EndRender re-binds.
        /// </summary>
        public void GroupHeaderBand10__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text160_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text160)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text161_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text161)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text176_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text176)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text176_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text176)).TextValue = "";
        }
        
        /// <summary>
        /// Group start for GroupHeaderBand9. It resets the sums behind Text164 and Text165 and both
        /// sums behind Text177, so each group's totals count only that group's rows.
        /// </summary>
        public void GroupHeaderBand9__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text164_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text164)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text165_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text165)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text177_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text177)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text177_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text177)).TextValue = "";
        }
        
        /// <summary>
        /// At the start of DataBand1, restarts the Text168 and Text169 sums and the
        /// Text178_Sum1/Text178_Sum2 pair, then clears those components' text.
        /// </summary>
        public void DataBand1__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text168_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text168)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text169_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text169)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text178_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text178)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text178_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text178)).TextValue = "";
        }
        
        /// <summary>
        /// Restarts only the two aggregates feeding Text323 and clears that component. The matching
        /// __EndRender re-binds Text323 alone.
        /// </summary>
        public void __BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text323_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text323)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text323_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text323)).TextValue = "";
        }
        
        /// <summary>
        /// Group start for GroupHeaderBand23. It resets Text306_Sum, Text307_Sum and the Text308
        /// pair, which GroupHeaderBand23__EndRender later turns into formatted values.
        /// </summary>
        public void GroupHeaderBand23__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text306_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text306)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text307_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text307)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text308_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text308)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text308_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text308)).TextValue = "";
        }
        
        /// <summary>
        /// Group start for GroupHeaderBand22. It restarts the Text311 and Text312 sums and the two
        /// sums behind Text313, and blanks the three components.
        /// </summary>
        public void GroupHeaderBand22__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text311_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text311)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text312_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text312)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text313_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text313)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text313_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text313)).TextValue = "";
        }
        
        /// <summary>
        /// Group start for GroupHeaderBand26. It resets Text321_Sum, Text322_Sum and the Text324
        /// pair, and empties the components that GroupHeaderBand26__EndRender re-binds.
        /// </summary>
        public void GroupHeaderBand26__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text321_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text321)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text322_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text322)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text324_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text324)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text324_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text324)).TextValue = "";
        }
        
        /// <summary>
        /// At the start of DataBand5, restarts the accumulators for Text315, Text316 and the
        /// two-aggregate Text317, so the band's totals begin at the aggregates' initial state.
        /// </summary>
        public void DataBand5__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text315_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text315)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text316_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text316)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text317_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text317)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text317_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text317)).TextValue = "";
        }
        
        /// <summary>
        /// Group start for GroupHeaderBand4. Here the Text62 pair is reset before the Text61 and
        /// Text60 sums. Each reset is independent of the others, so the order does not change the
        /// result.
        /// </summary>
        public void GroupHeaderBand4__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text62_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text62)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text62_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text62)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text61_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text61)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text60_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text60)).TextValue = "";
        }
        
        /// <summary>
        /// Group start for GroupHeaderBand3. It resets Text129_Sum, Text130_Sum and the Text131
        /// pair, and clears those components until GroupHeaderBand3__EndRender re-binds them.
        /// </summary>
        public void GroupHeaderBand3__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text129_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text129)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text130_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text130)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text131_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text131)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text131_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text131)).TextValue = "";
        }
        
        /// <summary>
        /// At the start of DataBand2, restarts the Text67 and Text68 sums and both sums behind
        /// Text69, then blanks the three components.
        /// </summary>
        public void DataBand2__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text67_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text67)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text68_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text68)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text69_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text69)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text69_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text69)).TextValue = "";
        }
        
        /// <summary>
        /// Group start for GroupHeaderBand2. It restarts Text53_Sum, Text54_Sum and the Text55
        /// pair, which GroupHeaderBand2__EndRender reads through their _GetValue_End delegates.
        /// </summary>
        public void GroupHeaderBand2__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text53_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text53)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text54_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text54)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text55_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text55)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text55_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text55)).TextValue = "";
        }
        
        /// <summary>
        /// Group start for GroupHeaderBand1. It resets the sums behind Text31 and Text32 and the
        /// two sums behind Text33, so totals do not leak from one group into the next.
        /// </summary>
        public void GroupHeaderBand1__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text31_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text31)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text32_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text32)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text33_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text33)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text33_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text33)).TextValue = "";
        }
        
        /// <summary>
        /// Runs when the band named for the sp_conAnalisisCtaCte data starts. It restarts the
        /// Text71 and Text72 sums and the Text74 pair, and clears the three components.
        /// </summary>
        public void Datasp_conAnalisisCtaCte__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text71_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text71)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text72_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text72)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text74_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text74)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text74_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text74)).TextValue = "";
        }
        
        /// <summary>
        /// Group start for GroupHeaderBand18. It resets Text240_Sum, Text241_Sum and the Text242
        /// pair, and blanks the components that GroupHeaderBand18__EndRender re-binds.
        /// </summary>
        public void GroupHeaderBand18__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text240_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text240)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text241_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text241)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text242_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text242)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text242_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text242)).TextValue = "";
        }
        
        /// <summary>
        /// Group start for GroupHeaderBand17. It restarts the Text246 and Text248 sums and both
        /// sums behind Text253, and clears their text.
        /// </summary>
        public void GroupHeaderBand17__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text246_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text246)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text248_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text248)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text253_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text253)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text253_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text253)).TextValue = "";
        }
        
        /// <summary>
        /// Group start for GroupHeaderBand21. It resets Text263_Sum, Text264_Sum and the
        /// Text265_Sum1/Text265_Sum2 pair that Text265_GetValue_End subtracts, and clears the three
        /// components.
        /// </summary>
        public void GroupHeaderBand21__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text263_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text263)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text264_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text264)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text265_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text265)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text265_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text265)).TextValue = "";
        }
        
        /// <summary>
        /// At the start of DataBand4, restarts the aggregates behind Text255, Text258 and the
        /// Text259 pair. These are the debit, credit and balance sums read by the _GetValue_End
        /// methods at the top of this class.
        /// </summary>
        public void DataBand4__BeginRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text255_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text255)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text258_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text258)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text259_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text259)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text259_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text259)).TextValue = "";
        }
        
        /// <summary>
        /// When GroupHeaderBand14 finishes, hands Text234, Text243 and Text237 a StiGetValue
        /// delegate each. The delegate is attached only after the band's rows have passed through
        /// the aggregates, so the formatted text uses the group's totals.
        /// </summary>
        public void GroupHeaderBand14__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text234)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text234_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text243)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text243_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text237)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text237_GetValue_End));
        }
        
        /// <summary>
        /// At the end of GroupHeaderBand13, binds Text247, Text256 and Text249 to their
        /// _GetValue_End delegates, which read the aggregates restarted in
        /// GroupHeaderBand13__BeginRender.
        /// </summary>
        public void GroupHeaderBand13__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text247)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text247_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text256)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text256_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text249)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text249_GetValue_End));
        }
        
        /// <summary>
        /// At the end of DataBand3, attaches the value delegates for Text250, Text252 and Text251,
        /// so their text comes from the aggregates gathered since DataBand3__BeginRender.
        /// </summary>
        public void DataBand3__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text250)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text250_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text252)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text252_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text251)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text251_GetValue_End));
        }
        
        /// <summary>
        /// At the end of GroupHeaderBand10, binds Text160, Text176 and Text161 to delegates that
        /// format the totals accumulated for the group.
        /// </summary>
        public void GroupHeaderBand10__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text160)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text160_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text176)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text176_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text161)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text161_GetValue_End));
        }
        
        /// <summary>
        /// At the end of GroupHeaderBand9, sets value delegates on Text164, Text177 and Text165,
        /// pairing with the resets in GroupHeaderBand9__BeginRender.
        /// </summary>
        public void GroupHeaderBand9__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text164)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text164_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text177)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text177_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text165)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text165_GetValue_End));
        }
        
        /// <summary>
        /// At the end of DataBand1, attaches the _GetValue_End delegates for Text168, Text178 and
        /// Text169 to turn the band's aggregates into text.
        /// </summary>
        public void DataBand1__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text168)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text168_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text178)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text178_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text169)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text169_GetValue_End));
        }
        
        /// <summary>
        /// Binds only Text323, the single component whose aggregates __BeginRender restarts.
        /// </summary>
        public void __EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text323)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text323_GetValue_End));
        }
        
        /// <summary>
        /// At the end of GroupHeaderBand23, gives Text306, Text308 and Text307 their value
        /// delegates, read from the sums restarted at the group's start.
        /// </summary>
        public void GroupHeaderBand23__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text306)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text306_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text308)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text308_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text307)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text307_GetValue_End));
        }
        
        /// <summary>
        /// At the end of GroupHeaderBand22, sets the value delegates for Text311, Text313 and
        /// Text312.
        /// </summary>
        public void GroupHeaderBand22__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text311)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text311_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text313)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text313_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text312)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text312_GetValue_End));
        }
        
        /// <summary>
        /// At the end of GroupHeaderBand26, binds Text321, Text324 and Text322 to the delegates
        /// that format their group totals.
        /// </summary>
        public void GroupHeaderBand26__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text321)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text321_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text324)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text324_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text322)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text322_GetValue_End));
        }
        
        /// <summary>
        /// At the end of DataBand5, attaches the value delegates for Text315, Text317 and Text316,
        /// pairing with DataBand5__BeginRender.
        /// </summary>
        public void DataBand5__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text315)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text315_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text317)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text317_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text316)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text316_GetValue_End));
        }
        
        /// <summary>
        /// At the end of GroupHeaderBand4, binds Text62, Text60 and Text61. Text62 is the component
        /// backed by two aggregates in GroupHeaderBand4__BeginRender.
        /// </summary>
        public void GroupHeaderBand4__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text62)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text62_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text60)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text60_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text61)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text61_GetValue_End));
        }
        
        /// <summary>
        /// At the end of GroupHeaderBand3, sets value delegates on Text129, Text131 and Text130,
        /// which read the sums restarted when the group began.
        /// </summary>
        public void GroupHeaderBand3__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text129)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text129_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text131)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text131_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text130)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text130_GetValue_End));
        }
        
        /// <summary>
        /// At the end of DataBand2, binds Text67, Text69 and Text68 to delegates that format the
        /// band's accumulated totals.
        /// </summary>
        public void DataBand2__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text67)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text67_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text69)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text69_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text68)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text68_GetValue_End));
        }
        
        /// <summary>
        /// At the end of GroupHeaderBand2, attaches the _GetValue_End delegates for Text53, Text55
        /// and Text54.
        /// </summary>
        public void GroupHeaderBand2__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text53)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text53_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text55)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text55_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text54)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text54_GetValue_End));
        }
        
        /// <summary>
        /// At the end of GroupHeaderBand1, binds Text31, Text33 and Text32, completing the
        /// reset-then-bind pair started in GroupHeaderBand1__BeginRender.
        /// </summary>
        public void GroupHeaderBand1__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text31)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text31_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text33)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text33_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text32)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text32_GetValue_End));
        }
        
        /// <summary>
        /// At the end of the sp_conAnalisisCtaCte band, attaches the value delegates for Text71,
        /// Text74 and Text72, which use the aggregates restarted at that band's start.
        /// </summary>
        public void Datasp_conAnalisisCtaCte__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text71)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text71_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text74)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text74_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text72)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text72_GetValue_End));
        }
        
        /// <summary>
        /// At the end of GroupHeaderBand18, sets the value delegates on Text240, Text242 and
        /// Text241.
        /// </summary>
        public void GroupHeaderBand18__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text240)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text240_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text242)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text242_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text241)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text241_GetValue_End));
        }
        
        /// <summary>
        /// At the end of GroupHeaderBand17, binds Text246, Text253 and Text248 to their delegates,
        /// so they show the totals gathered since GroupHeaderBand17__BeginRender.
        /// </summary>
        public void GroupHeaderBand17__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text246)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text246_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text253)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text253_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text248)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text248_GetValue_End));
        }
    }
}
