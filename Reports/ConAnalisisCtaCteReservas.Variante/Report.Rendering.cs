/*
 * Feeds the debe and haber values of the current sp_conAnalisisCtaCte row into report aggregate
 * fields while bands render, and swaps text sources when rendering ends. Each Rendering handler
 * pushes one item per field each time its band fires, and the aggregates accumulate across
 * firings. The handlers share no state with each other, only the data source's current row and the
 * aggregate fields. Aggregates see a row's values only after the band bound to that handler has
 * rendered it, and a value pushed to one field never reaches another.
 */
namespace Reports {
    using System;
    using System.Windows.Forms;
    using System.Drawing.Drawing2D;
    using System.Drawing.Imaging;
    using System.Runtime.Serialization.Formatters.Soap;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Components.TextFormats;
    
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Casts each field to StiAggregateFunctionService and calls CalcItem, adding the current
        /// row's debe or haber as one item to that field's running aggregate. Five fields take debe
        /// and five take haber, so one firing adds ten items in all. For example, if the row holds
        /// debe 100 and haber 40, the five debe fields each gain 100 and the five haber fields each
        /// gain 40. Since these items are added only here, removing a line leaves that field
        /// without them.
        /// </summary>
        public void GroupHeaderBand1__Rendering(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text53_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text54_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text31_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text32_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text33_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text33_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text278_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text279_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text282_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text283_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        
        /// <summary>
        /// Adds one debe item to Text55_Sum1 and one haber item to Text55_Sum2 on each firing of
        /// this band. The two values are kept apart in separate fields, so neither aggregate mixes
        /// debe with haber.
        /// </summary>
        public void GroupHeaderBand2__Rendering(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text55_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text55_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        
        /// <summary>
        /// Runs on the data band named for sp_conAnalisisCtaCte, so these four aggregates receive
        /// the row values at this band's rendering rather than a group header's. If it fires three
        /// times with debe 100, 50 and 25, Text71_Sum and Text74_Sum1 each get those three items.
        /// </summary>
        public void Datasp_conAnalisisCtaCte__Rendering(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text71_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text72_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text74_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text74_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        
        /// <summary>
        /// Pushes the current debe and haber into Text280_Sum1 and Text280_Sum2, one item each per
        /// firing.
        /// </summary>
        public void GroupHeaderBand23__Rendering(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text280_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text280_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        
        /// <summary>
        /// Same pattern for Text284_Sum1 and Text284_Sum2, tied to this band's firings only.
        /// </summary>
        public void GroupHeaderBand22__Rendering(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text284_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text284_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        
        /// <summary>
        /// Feeds two pairs of fields with the same debe and haber values on each firing, so each
        /// pair collects identical items from this band.
        /// </summary>
        public void GroupHeaderBand26__Rendering(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text292_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text293_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text294_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text294_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        
        /// <summary>
        /// Feeds four aggregates from the current row each time this band renders, two with debe
        /// and two with haber.
        /// </summary>
        public void DataBand4__Rendering(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text286_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text287_Sum)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text288_Sum1)).CalcItem(((object)(this.sp_conAnalisisCtaCte.debe)));
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text288_Sum2)).CalcItem(((object)(this.sp_conAnalisisCtaCte.haber)));
        }
        
        /// <summary>
        /// After rendering ends, gives six text components new StiGetValue delegates, so their text
        /// is produced by those delegates and not by whatever source they had during rendering.
        /// Values are therefore taken from state as it stands when the delegates are called.
        /// </summary>
        public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e) {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text86)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text86_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text101)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text101_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text191)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text191_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text154)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text154_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text78)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text78_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text244)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text244_GetValue_End));
        }
    }
}
