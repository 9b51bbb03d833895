/*
 * Feeds the debe and haber values of the current sp_conAnalisisUnidad row into aggregate services
 * whenever certain group header and data bands render, and binds several text components to
 * getters once their band finishes rendering. Each Rendering handler calls CalcItem once per
 * aggregate, so every render of that band adds one item to each of its totals. The EndRender
 * handlers attach StiGetValue delegates instead of fixed text, which lets the shown text be
 * computed after accumulation for that band has run. All handlers read the same shared data source
 * row and write to report-level aggregate fields.
 */
namespace Reports
{
    public partial class Informe : Stimulsoft.Report.StiReport
    {
        #region StiReport Designer generated code - do not modify
        #region GroupBands Events

        /// <summary>
        /// Runs when GroupHeaderBand1 finishes rendering. Binding Text31, Text33 and Text32 to
        /// their _GetValue_End getters at this point lets their text be computed after
        /// GroupHeaderBand1__Rendering has fed Text31_Sum, Text32_Sum and the Text33 pair.
        /// </summary>
        public void GroupHeaderBand1__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text31).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text31_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text33).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text33_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text32).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text32_GetValue_End));
        }

        /// <summary>
        /// Each render adds the row's debe to Text10_Sum and Text12_Sum1, and its haber to
        /// Text11_Sum and Text12_Sum2. Text12 keeps the two sides in separate aggregates. For
        /// example, a single row with debe 100 and haber 40 leaves Sum1 at 100 and Sum2 at 40.
        /// </summary>
        public void GroupHeaderBand6__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text10_Sum).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text11_Sum).CalcItem(this.sp_conAnalisisUnidad.haber);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text12_Sum1).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text12_Sum2).CalcItem(this.sp_conAnalisisUnidad.haber);
        }

        /// <summary>
        /// Same pattern as GroupHeaderBand6. Debe goes to Text70_Sum and Text85_Sum1, and haber
        /// goes to Text80_Sum and Text85_Sum2.
        /// </summary>
        public void GroupHeaderBand4__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text70_Sum).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text80_Sum).CalcItem(this.sp_conAnalisisUnidad.haber);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text85_Sum1).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text85_Sum2).CalcItem(this.sp_conAnalisisUnidad.haber);
        }

        /// <summary>
        /// The paired Text81_Sum1 and Text81_Sum2 take debe and haber, then Text83_Sum and
        /// Text84_Sum take the same two values. Swapping the calls changes nothing, since each call
        /// targets its own aggregate.
        /// </summary>
        public void GroupHeaderBand2__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text81_Sum1).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text81_Sum2).CalcItem(this.sp_conAnalisisUnidad.haber);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text83_Sum).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text84_Sum).CalcItem(this.sp_conAnalisisUnidad.haber);
        }

        /// <summary>
        /// Reads from sp_conAnalisisUnidad even though the handler is named after another source.
        /// It feeds three debe/haber pairs: Text87/Text90, Text76/Text77 and Text78_Sum1/Sum2.
        /// </summary>
        public void Datasp_conAnalisisCtaCte__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text87_Sum).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text90_Sum).CalcItem(this.sp_conAnalisisUnidad.haber);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text76_Sum).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text77_Sum).CalcItem(this.sp_conAnalisisUnidad.haber);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text78_Sum1).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text78_Sum2).CalcItem(this.sp_conAnalisisUnidad.haber);
        }

        /// <summary>
        /// Only one pair is fed here: Text91_Sum1 receives the row's debe and Text91_Sum2 its
        /// haber.
        /// </summary>
        public void DataBand1__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text91_Sum1).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text91_Sum2).CalcItem(this.sp_conAnalisisUnidad.haber);
        }

        /// <summary>
        /// Debe feeds Text95_Sum and Text97_Sum1, and haber feeds Text96_Sum and Text97_Sum2, once
        /// per render of this band.
        /// </summary>
        public void GroupHeaderBand5__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text95_Sum).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text96_Sum).CalcItem(this.sp_conAnalisisUnidad.haber);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text97_Sum1).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text97_Sum2).CalcItem(this.sp_conAnalisisUnidad.haber);
        }

        /// <summary>
        /// Debe feeds Text71_Sum and Text74_Sum1, and haber feeds Text72_Sum and Text74_Sum2, once
        /// per render of this band.
        /// </summary>
        public void GroupHeaderBand3__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text71_Sum).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text72_Sum).CalcItem(this.sp_conAnalisisUnidad.haber);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text74_Sum1).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text74_Sum2).CalcItem(this.sp_conAnalisisUnidad.haber);
        }

        /// <summary>
        /// Fills the aggregates whose texts GroupHeaderBand1__EndRender later binds. Text31_Sum and
        /// Text33_Sum1 take debe, while Text32_Sum and Text33_Sum2 take haber.
        /// </summary>
        public void GroupHeaderBand1__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text31_Sum).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text32_Sum).CalcItem(this.sp_conAnalisisUnidad.haber);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text33_Sum1).CalcItem(this.sp_conAnalisisUnidad.debe);

            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text33_Sum2).CalcItem(this.sp_conAnalisisUnidad.haber);
        }
        #endregion GroupBands Events

        /// <summary>
        /// When InformeWordsToEnd finishes rendering, Text48 and Text89 are bound to their
        /// _GetValue_End getters, so their text is resolved at that point rather than when the
        /// components first render.
        /// </summary>
        public void InformeWordsToEnd__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text48).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text48_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text89).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text89_GetValue_End));
        }
    #endregion StiReport Designer generated code
    }
}
