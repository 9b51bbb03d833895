/*
 * Collects debit and credit totals for a Stimulsoft report over the sp_conAnalisisCtaCte data
 * source and fills in texts that can only be printed once those totals are known. Each Rendering
 * handler runs as its band renders and passes the current row's debe and haber values to the
 * CalcItem accumulators of the text components that band is responsible for. The EndRender
 * handlers then install StiGetValue delegates on their texts, so the final value comes from the
 * matching _GetValue_End method rather than from the text's state when it was first laid out.
 * Several accumulators are fed from two different handlers, so they hold items from both bands'
 * renders.
 */
namespace Reports
{
    using System;
    using System.Drawing.Printing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;
    
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Runs after GroupHeaderBand21 finishes and installs end-value delegates on Text263,
        /// Text265 and Text264. Their accumulators are fed in GroupHeaderBand21__Rendering, so by
        /// this point every row of the group has been added. Text263 and Text264 are also fed by
        /// GroupHeaderBand1__Rendering.
        /// </summary>
        public void GroupHeaderBand21__EndRender(object sender, System.EventArgs e)
        {
            ((StiSimpleText)this.Text263).SetText(new StiGetValue(this.Text263_GetValue_End));
            ((StiSimpleText)this.Text265).SetText(new StiGetValue(this.Text265_GetValue_End));
            ((StiSimpleText)this.Text264).SetText(new StiGetValue(this.Text264_GetValue_End));
        }
        
        /// <summary>
        /// Pairs with DataBand4__Rendering, which feeds Text255, Text258 and Text259. The texts are
        /// set here, after the band ends, because the totals are not complete while rows are still
        /// rendering. The SetText order does not have to match the feed order.
        /// </summary>
        public void DataBand4__EndRender(object sender, System.EventArgs e)
        {
            ((StiSimpleText)this.Text255).SetText(new StiGetValue(this.Text255_GetValue_End));
            ((StiSimpleText)this.Text259).SetText(new StiGetValue(this.Text259_GetValue_End));
            ((StiSimpleText)this.Text258).SetText(new StiGetValue(this.Text258_GetValue_End));
        }
        
        /// <summary>
        /// A text with _Sum1 and _Sum2 has two accumulators. By the pattern used throughout, _Sum1
        /// takes debe and _Sum2 takes haber, so both totals are available to that single text.
        /// </summary>
        public void GroupHeaderBand14__Rendering(object sender, System.EventArgs e)
        {
            this.Text234_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text234_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        /// <summary>
        /// Haber is fed before debe here. The order does not matter, because each call targets its
        /// own accumulator and reads the same current row.
        /// </summary>
        public void GroupHeaderBand15__Rendering(object sender, System.EventArgs e)
        {
            this.Text237_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text243_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
        }
        
        public void GroupHeaderBand16__Rendering(object sender, System.EventArgs e)
        {
            this.Text247_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text249_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        public void GroupHeaderBand13__Rendering(object sender, System.EventArgs e)
        {
            this.Text256_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text256_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        /// <summary>
        /// Fills two single totals and one paired text from the same row, so one debe value is
        /// counted in both Text250_Sum and Text252_Sum1.
        /// </summary>
        public void DataBand3__Rendering(object sender, System.EventArgs e)
        {
            this.Text250_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text251_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text252_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text252_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        /// <summary>
        /// Text306_Sum and Text307_Sum are also fed by GroupHeaderBand23__Rendering. Their totals
        /// therefore include one item from each of those band renders, not just from this band.
        /// </summary>
        public void GroupHeaderBand10__Rendering(object sender, System.EventArgs e)
        {
            this.Text160_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text161_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text176_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text176_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text306_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text307_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        /// <summary>
        /// Shares Text311_Sum and Text312_Sum with GroupHeaderBand22__Rendering. A change to how
        /// either band feeds them changes the value both bands print.
        /// </summary>
        public void GroupHeaderBand9__Rendering(object sender, System.EventArgs e)
        {
            this.Text164_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text165_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text177_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text177_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text311_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text312_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        public void DataBand1__Rendering(object sender, System.EventArgs e)
        {
            this.Text168_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text169_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text178_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text178_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        /// <summary>
        /// The handler name has an empty component part. It feeds the Text323 pair like any other
        /// paired text.
        /// </summary>
        public void __Rendering(object sender, System.EventArgs e)
        {
            this.Text323_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text323_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        /// <summary>
        /// Feeds the shared Text306/Text307 accumulators together with the band-specific Text308
        /// pair.
        /// </summary>
        public void GroupHeaderBand23__Rendering(object sender, System.EventArgs e)
        {
            this.Text306_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text307_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text308_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text308_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        /// <summary>
        /// Counterpart to GroupHeaderBand9__Rendering for the shared Text311/Text312 accumulators,
        /// and the only feeder of the Text313 pair.
        /// </summary>
        public void GroupHeaderBand22__Rendering(object sender, System.EventArgs e)
        {
            this.Text311_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text312_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text313_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text313_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        public void GroupHeaderBand26__Rendering(object sender, System.EventArgs e)
        {
            this.Text321_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text322_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text324_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text324_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        public void DataBand5__Rendering(object sender, System.EventArgs e)
        {
            this.Text315_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text316_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text317_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text317_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        /// <summary>
        /// The Text62 pair is fed before the single Text61 and Text60 totals. Here haber again
        /// comes before debe, which affects nothing, since the accumulators are separate.
        /// </summary>
        public void GroupHeaderBand4__Rendering(object sender, System.EventArgs e)
        {
            this.Text62_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text62_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text61_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text60_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
        }
        
        public void GroupHeaderBand3__Rendering(object sender, System.EventArgs e)
        {
            this.Text129_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text130_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text131_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text131_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        public void DataBand2__Rendering(object sender, System.EventArgs e)
        {
            this.Text67_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text68_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text69_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text69_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        /// <summary>
        /// The widest handler: one row reaches ten accumulators. Text240/Text241 are also fed by
        /// GroupHeaderBand18, and Text263/Text264 by GroupHeaderBand21. For example, if this band
        /// and GroupHeaderBand21 each render once for a row with debe 100, Text263_Sum receives two
        /// items of 100.
        /// </summary>
        public void GroupHeaderBand1__Rendering(object sender, System.EventArgs e)
        {
            this.Text53_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text54_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text31_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text32_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text33_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text33_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text240_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text241_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text263_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text264_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        public void GroupHeaderBand2__Rendering(object sender, System.EventArgs e)
        {
            this.Text55_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text55_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        /// <summary>
        /// Fires for the data band bound directly to sp_conAnalisisCtaCte, so it contributes one
        /// item per rendered row to the Text71, Text72 and Text74 accumulators.
        /// </summary>
        public void Datasp_conAnalisisCtaCte__Rendering(object sender, System.EventArgs e)
        {
            this.Text71_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text72_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text74_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text74_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        /// <summary>
        /// Shares Text240/Text241 with GroupHeaderBand1 and is the only feeder of the Text242 pair.
        /// </summary>
        public void GroupHeaderBand18__Rendering(object sender, System.EventArgs e)
        {
            this.Text240_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text241_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text242_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text242_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        /// <summary>
        /// Feeds the Text263, Text264 and Text265 accumulators that GroupHeaderBand21__EndRender
        /// later turns into end values. Text246 and Text248 are band-only totals.
        /// </summary>
        public void GroupHeaderBand21__Rendering(object sender, System.EventArgs e)
        {
            this.Text246_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text248_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text263_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text264_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text265_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text265_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        public void GroupHeaderBand17__Rendering(object sender, System.EventArgs e)
        {
            this.Text253_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text253_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        /// <summary>
        /// Feeds the three texts whose end values DataBand4__EndRender installs. Text259 takes both
        /// debe and haber, while Text255 and Text258 each take one.
        /// </summary>
        public void DataBand4__Rendering(object sender, System.EventArgs e)
        {
            this.Text255_Sum.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text258_Sum.CalcItem(this.sp_conAnalisisCtaCte.haber);
            this.Text259_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text259_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }
        
        /// <summary>
        /// Installs end-value delegates on six texts once the ReportWordsToEnd component finishes
        /// rendering. None of these six texts has an accumulator fed in this file, so each value
        /// depends only on its _GetValue_End method.
        /// </summary>
        public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e)
        {
            ((StiSimpleText)this.Text189).SetText(new StiGetValue(this.Text189_GetValue_End));
            ((StiSimpleText)this.Text101).SetText(new StiGetValue(this.Text101_GetValue_End));
            ((StiSimpleText)this.Text276).SetText(new StiGetValue(this.Text276_GetValue_End));
            ((StiSimpleText)this.Text154).SetText(new StiGetValue(this.Text154_GetValue_End));
            ((StiSimpleText)this.Text78).SetText(new StiGetValue(this.Text78_GetValue_End));
            ((StiSimpleText)this.Text79).SetText(new StiGetValue(this.Text79_GetValue_End));
        }
    }
}
