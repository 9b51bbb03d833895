/*
 * Keeps running debe and haber totals for the text boxes of the sp_conAnalisisCtaCte report, and
 * binds their final values as each band finishes. The BeginRender handlers restart a text box's
 * sum accumulators and blank its text. The Rendering handlers pass the current row's debe or haber
 * value to each accumulator through CalcItem. The EndRender handlers give each text box a
 * StiGetValue delegate, so its text is produced by the matching _GetValue_End method. The
 * accumulators are report fields shared across handlers, so which handler resets, feeds or binds
 * an accumulator decides which rows its total covers.
 */
namespace Reports
{
    using System;
    using Stimulsoft.Controls;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Components;
    
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Restarts the report-wide totals before the sp_conAnalisisCtaCte data source renders.
        /// Each Init empties one accumulator so sums from an earlier pass don't carry over, and the
        /// blanked TextValue keeps a stale figure from showing before
        /// Datasp_conAnalisisCtaCte__EndRender binds the final value. Text74 owns two accumulators,
        /// so both are reset. Example: rows with debe 100 then 0 and haber 0 then 40 leave
        /// Text71_Sum at 100, Text72_Sum at 40, Text74_Sum1 at 100 and Text74_Sum2 at 40.
        /// </summary>
        public void Datasp_conAnalisisCtaCte__BeginRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text71_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text71)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text72_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text72)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text74_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text74)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text74_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text74)).TextValue = "";
        }
        /// <summary>
        /// Resets the Text270, Text271 and Text272 accumulators when GroupHeaderBand24 starts.
        /// Text272's pair is fed in GroupHeaderBand24__Rendering. Text270_Sum and Text271_Sum are
        /// fed in GroupHeaderBand1__Rendering, so their totals cover the band 1 rows rendered after
        /// this reset and before GroupHeaderBand24__EndRender binds the text.
        /// </summary>
        public void GroupHeaderBand24__BeginRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text270_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text270)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text271_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text271)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text272_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text272)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text272_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text272)).TextValue = "";
        }
        /// <summary>
        /// Resets the Text274, Text275 and Text276 accumulators when GroupHeaderBand23 starts.
        /// Text276's pair is fed by GroupHeaderBand23__Rendering. Text274_Sum and Text275_Sum only
        /// grow in GroupHeaderBand1__Rendering, so the window between this reset and
        /// GroupHeaderBand23__EndRender sets which band 1 rows they include.
        /// </summary>
        public void GroupHeaderBand23__BeginRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text274_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text274)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text275_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text275)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text276_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text276)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text276_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text276)).TextValue = "";
        }
        /// <summary>
        /// Resets all four accumulators behind Text292, Text293 and Text294 at the start of each
        /// GroupHeaderBand27 pass. Each is fed only in GroupHeaderBand27__Rendering, so the figures
        /// bound by GroupHeaderBand27__EndRender cover just the rows seen since this reset.
        /// </summary>
        public void GroupHeaderBand27__BeginRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text292_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text292)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text293_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text293)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text294_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text294)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text294_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text294)).TextValue = "";
        }
        /// <summary>
        /// Clears the Text278 to Text280 sums when DataBand4 begins. This makes them totals over
        /// DataBand4's own rows, as fed by DataBand4__Rendering. Without the reset, one pass's
        /// amounts would be added onto the next pass's.
        /// </summary>
        public void DataBand4__BeginRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text278_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text278)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text279_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text279)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text280_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text280)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text280_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(Text280)).TextValue = "";
        }
        /// <summary>
        /// Binds Text117, Text118 and Text119 to their end-value methods once the band has
        /// rendered. Their accumulators are fed in GroupHeaderBand18__Rendering: Text118 with
        /// haber, Text119 with debe, and Text117 with both. The delegates can therefore use the
        /// sums gathered so far rather than a single row's value.
        /// </summary>
        public void GroupHeaderBand18__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text118)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text118_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text117)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text117_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text119)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text119_GetValue_End));
        }
        /// <summary>
        /// Binds Text125, Text126 and Text127. Only Text127's pair is fed by
        /// GroupHeaderBand17__Rendering. Text125_Sum and Text126_Sum get their debe and haber in
        /// GroupHeaderBand3__Rendering, so what those two show depends on band 3 rows.
        /// </summary>
        public void GroupHeaderBand17__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text125)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text125_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text127)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text127_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text126)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text126_GetValue_End));
        }
        /// <summary>
        /// Binds the DataBand5 totals: Text140 from debe, Text141 from haber and Text150 from both,
        /// all fed in DataBand5__Rendering. SetText replaces the text with a delegate, so a new
        /// total needs its own _GetValue_End method and a line here.
        /// </summary>
        public void DataBand5__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text140)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text140_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text150)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text150_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text141)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text141_GetValue_End));
        }
        /// <summary>
        /// Binds Text160, Text161 and Text176, whose accumulators are all fed in
        /// GroupHeaderBand10__Rendering. That handler also feeds Text211_Sum and Text212_Sum, but
        /// those texts are bound in GroupHeaderBand14__EndRender, not here.
        /// </summary>
        public void GroupHeaderBand10__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text160)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text160_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text176)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text176_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text161)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text161_GetValue_End));
        }
        /// <summary>
        /// Binds Text164, Text165 and Text177 from sums gathered in GroupHeaderBand9__Rendering.
        /// That same handler also feeds Text216 and Text217, which GroupHeaderBand13__EndRender
        /// binds.
        /// </summary>
        public void GroupHeaderBand9__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text164)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text164_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text177)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text177_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text165)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text165_GetValue_End));
        }
        /// <summary>
        /// Binds the DataBand1 totals: Text168 from debe, Text169 from haber and Text178 from both,
        /// each fed in DataBand1__Rendering.
        /// </summary>
        public void DataBand1__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text168)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text168_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text178)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text178_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text169)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text169_GetValue_End));
        }
        /// <summary>
        /// Binds Text211, Text212 and Text213. Text213's pair grows in
        /// GroupHeaderBand14__Rendering, while Text211_Sum and Text212_Sum grow in
        /// GroupHeaderBand10__Rendering. Moving either feed changes which rows these texts total.
        /// </summary>
        public void GroupHeaderBand14__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text211)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text211_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text213)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text213_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text212)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text212_GetValue_End));
        }
        /// <summary>
        /// Binds Text216, Text217 and Text218. Text218's pair comes from
        /// GroupHeaderBand13__Rendering, and the Text216 and Text217 sums come from
        /// GroupHeaderBand9__Rendering.
        /// </summary>
        public void GroupHeaderBand13__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text216)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text216_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text218)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text218_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text217)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text217_GetValue_End));
        }
        /// <summary>
        /// Binds Text321 (debe), Text322 (haber) and Text324 (both), whose sums are built in
        /// GroupHeaderBand22__Rendering.
        /// </summary>
        public void GroupHeaderBand22__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text321)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text321_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text324)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text324_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text322)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text322_GetValue_End));
        }
        /// <summary>
        /// Binds the DataBand3 totals Text220, Text221 and Text222, all fed in
        /// DataBand3__Rendering. Text222 reads both its debe and haber accumulators.
        /// </summary>
        public void DataBand3__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text220)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text220_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text222)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text222_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text221)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text221_GetValue_End));
        }
        /// <summary>
        /// Binds Text60 (debe), Text61 (haber) and Text62 (both), whose accumulators are fed in
        /// GroupHeaderBand4__Rendering.
        /// </summary>
        public void GroupHeaderBand4__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text62)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text62_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text60)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text60_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text61)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text61_GetValue_End));
        }
        /// <summary>
        /// Binds Text129, Text130 and Text131 from the sums built in GroupHeaderBand3__Rendering.
        /// Text131 has one accumulator for debe and one for haber.
        /// </summary>
        public void GroupHeaderBand3__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text129)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text129_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text131)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text131_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text130)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text130_GetValue_End));
        }
        /// <summary>
        /// Binds the DataBand2 totals Text67 (debe), Text68 (haber) and Text69 (both), fed in
        /// DataBand2__Rendering.
        /// </summary>
        public void DataBand2__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text67)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text67_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text69)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text69_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text68)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text68_GetValue_End));
        }
        /// <summary>
        /// Binds Text53, Text54 and Text55. Text55's pair is fed in GroupHeaderBand2__Rendering,
        /// but Text53_Sum and Text54_Sum are fed in GroupHeaderBand1__Rendering.
        /// </summary>
        public void GroupHeaderBand2__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text53)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text53_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text55)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text55_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text54)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text54_GetValue_End));
        }
        /// <summary>
        /// Binds Text31 (debe), Text32 (haber) and Text33 (both), which are all built up in
        /// GroupHeaderBand1__Rendering.
        /// </summary>
        public void GroupHeaderBand1__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text31)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text31_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text33)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text33_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text32)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text32_GetValue_End));
        }
        /// <summary>
        /// Binds the report-wide totals after the whole data source has rendered. Text71 and Text72
        /// read the debe and haber sums, and Text74 reads both of its accumulators, all reset in
        /// Datasp_conAnalisisCtaCte__BeginRender and fed in Datasp_conAnalisisCtaCte__Rendering.
        /// </summary>
        public void Datasp_conAnalisisCtaCte__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text71)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text71_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text74)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text74_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text72)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text72_GetValue_End));
        }
        /// <summary>
        /// Binds Text270, Text271 and Text272 at the end of GroupHeaderBand24, closing the window
        /// opened by its BeginRender reset. Text270 and Text271 reflect band 1 rows; Text272
        /// reflects band 24 rows.
        /// </summary>
        public void GroupHeaderBand24__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text270)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text270_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text272)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text272_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text271)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text271_GetValue_End));
        }
        /// <summary>
        /// Binds Text274, Text275 and Text276 at the end of GroupHeaderBand23. The first two carry
        /// band 1 sums, and Text276 carries the band 23 debe and haber pair.
        /// </summary>
        public void GroupHeaderBand23__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text274)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text274_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text276)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text276_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text275)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text275_GetValue_End));
        }
        /// <summary>
        /// Binds Text292, Text293 and Text294 once GroupHeaderBand27 finishes. Their accumulators
        /// are reset in its BeginRender and fed in its Rendering handler.
        /// </summary>
        public void GroupHeaderBand27__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text292)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text292_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text294)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text294_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text293)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text293_GetValue_End));
        }
        /// <summary>
        /// Binds Text278, Text279 and Text280 once DataBand4 finishes, so each one reflects only
        /// that pass's rows.
        /// </summary>
        public void DataBand4__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text278)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text278_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text280)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text280_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text279)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text279_GetValue_End));
        }
        /// <summary>
        /// Adds the current sp_conAnalisisCtaCte row to each GroupHeaderBand18 total: haber to
        /// Text118_Sum, debe to Text119_Sum, and both into Text117's pair. The object cast boxes
        /// the column value for CalcItem. Example: rows with debe 50 and haber 0, then debe 0 and
        /// haber 20, bring Text119_Sum to 50, Text118_Sum to 20, Text117_Sum1 to 50 and
        /// Text117_Sum2 to 20.
        /// </summary>
        public void GroupHeaderBand18__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text118_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text119_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text117_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text117_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Feeds six accumulators per row. Text129 to Text131 are bound by this band's own
        /// EndRender, but Text125_Sum and Text126_Sum are bound in GroupHeaderBand17__EndRender.
        /// Removing a line here would drop that amount from a total shown by another band.
        /// </summary>
        public void GroupHeaderBand3__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text125_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text126_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text129_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text130_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text131_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text131_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Adds each row's debe and haber into Text127's two accumulators. This is the only feed
        /// for Text127 among these handlers.
        /// </summary>
        public void GroupHeaderBand17__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text127_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text127_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Adds each DataBand5 row's debe to Text140 and Text150_Sum1, and its haber to Text141 and
        /// Text150_Sum2.
        /// </summary>
        public void DataBand5__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text140_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text141_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text150_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text150_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Feeds six accumulators from the current row. Text160, Text161 and Text176 are bound by
        /// GroupHeaderBand10__EndRender, and Text211 and Text212 by GroupHeaderBand14__EndRender.
        /// </summary>
        public void GroupHeaderBand10__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text160_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text161_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text176_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text176_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text211_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text212_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Feeds Text164, Text165 and Text177 for this band, and Text216 and Text217 for
        /// GroupHeaderBand13. Each debe/haber pair gets the same row values.
        /// </summary>
        public void GroupHeaderBand9__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text164_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text165_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text177_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text177_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text216_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text217_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Adds the row's debe to Text168 and Text178_Sum1, and its haber to Text169 and
        /// Text178_Sum2.
        /// </summary>
        public void DataBand1__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text168_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text169_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text178_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text178_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Feeds only Text213's debe and haber pair. Text211 and Text212 get their amounts from
        /// GroupHeaderBand10__Rendering.
        /// </summary>
        public void GroupHeaderBand14__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text213_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text213_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Feeds only Text218's debe and haber pair. Text216 and Text217 are filled in
        /// GroupHeaderBand9__Rendering.
        /// </summary>
        public void GroupHeaderBand13__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text218_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text218_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Adds the row's debe to Text321 and Text324_Sum1, and its haber to Text322 and
        /// Text324_Sum2.
        /// </summary>
        public void GroupHeaderBand22__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text321_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text322_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text324_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text324_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Adds the row's debe to Text220 and Text222_Sum1, and its haber to Text221 and
        /// Text222_Sum2.
        /// </summary>
        public void DataBand3__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text220_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text221_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text222_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text222_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Each call updates a separate accumulator, so the call order here changes no total.
        /// Text62 gets both amounts, Text61 gets haber and Text60 gets debe.
        /// </summary>
        public void GroupHeaderBand4__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text62_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text62_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text61_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text60_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
        }
        /// <summary>
        /// Adds the row's debe to Text67 and Text69_Sum1, and its haber to Text68 and Text69_Sum2.
        /// </summary>
        public void DataBand2__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text67_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text68_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text69_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text69_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Feeds ten accumulators from one row, so band 1 rows reach totals bound by four different
        /// bands. Text31 to Text33 are bound by band 1, Text53 and Text54 by band 2, Text270 and
        /// Text271 by band 24, and Text274 and Text275 by band 23. The last four are also reset in
        /// their own bands' BeginRender.
        /// </summary>
        public void GroupHeaderBand1__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text53_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text54_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text31_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text32_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text33_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text33_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text270_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text271_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text274_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text275_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Feeds only Text55's debe and haber pair. Text53 and Text54 are filled by
        /// GroupHeaderBand1__Rendering.
        /// </summary>
        public void GroupHeaderBand2__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text55_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text55_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Runs per data source row and builds the report-wide totals: debe into Text71 and
        /// Text74_Sum1, and haber into Text72 and Text74_Sum2.
        /// </summary>
        public void Datasp_conAnalisisCtaCte__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text71_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text72_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text74_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text74_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Feeds Text272's pair with each row's debe and haber, between the reset in
        /// GroupHeaderBand24__BeginRender and the bind in its EndRender.
        /// </summary>
        public void GroupHeaderBand24__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text272_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text272_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Feeds Text276's pair with each row's debe and haber, inside the GroupHeaderBand23
        /// reset-to-bind window.
        /// </summary>
        public void GroupHeaderBand23__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text276_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text276_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Adds the row's debe to Text292 and Text294_Sum1, and its haber to Text293 and
        /// Text294_Sum2.
        /// </summary>
        public void GroupHeaderBand27__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text292_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text293_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text294_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text294_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Adds the row's debe to Text278 and Text280_Sum1, and its haber to Text279 and
        /// Text280_Sum2, starting from the zeros set in DataBand4__BeginRender.
        /// </summary>
        public void DataBand4__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text278_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text279_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text280_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(Text280_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        /// <summary>
        /// Binds six text boxes when ReportWordsToEnd finishes. None of them has an accumulator
        /// reset or fed by these handlers, so each value comes entirely from its _GetValue_End
        /// method.
        /// </summary>
        public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(Text86)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text86_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text101)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text101_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text181)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text181_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text154)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text154_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text78)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text78_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(Text236)).SetText(new Stimulsoft.Report.Components.StiGetValue(Text236_GetValue_End));
        }
    }
}
