/*
 * Keeps running aggregates of the saldoMes and saldoAcumulado columns of
 * sp_conEstadoResultadoDetallado for the report's total text boxes, using three kinds of band
 * handlers that share the Text*_Sum aggregate fields. BeginRender handlers call Init on the
 * aggregates whose scope that band opens and blank the matching boxes. Rendering handlers add the
 * current row's values to aggregates through CalcItem. EndRender handlers give each box a
 * StiGetValue delegate bound to its GetValue_End method. An aggregate must be reset before the
 * CalcItem calls of its scope, or one group's items leak into the next.
 */
namespace Reports
{
    using System;
    using System.Collections.Generic;
    using System.Drawing.Drawing2D;
    using System.Resources;
    using Stimulsoft.Base;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;

    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Opens a new scope for the two aggregates that GroupHeaderBand1__Rendering feeds. Init
        /// clears Text10_Sum and Text12_Sum, and the boxes are blanked so the previous group's text
        /// is gone until GroupHeaderBand1__EndRender binds them again. Without the Init, a second
        /// group would keep the first group's items.
        /// </summary>
        public void GroupHeaderBand1__BeginRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text10_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text10).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text12_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text12).TextValue = "";
        }

        /// <summary>
        /// Resets the four aggregates that DataBand1__Rendering feeds. Text13_Sum and Text51_Sum
        /// take saldoMes, and Text14_Sum and Text52_Sum take saldoAcumulado. Each pair is reset
        /// together here and gets the same value on every row, so both members of a pair hold the
        /// same items.
        /// </summary>
        public void DataBand1__BeginRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text13_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text13).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text14_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text14).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text51_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text51).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text52_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text52).TextValue = "";
        }

        /// <summary>
        /// Applies the same reset to the four aggregates that GroupHeaderBand2__Rendering feeds.
        /// Text46/Text56 carry saldoMes and Text47/Text57 carry saldoAcumulado, so each pair again
        /// collects identical items across one GroupHeaderBand2 scope.
        /// </summary>
        public void GroupHeaderBand2__BeginRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text46_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text46).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text47_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text47).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text56_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text56).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text57_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text57).TextValue = "";
        }

        /// <summary>
        /// Resets only Text85_Sum and Text86_Sum. GroupHeaderBand5__Rendering also feeds Text90_Sum
        /// and Text91_Sum, but those are reset in GroupHeaderBand4__BeginRender. They therefore
        /// keep collecting across several GroupHeaderBand5 scopes until GroupHeaderBand4 begins
        /// again.
        /// </summary>
        public void GroupHeaderBand5__BeginRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text85_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text85).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text86_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text86).TextValue = "";
        }

        /// <summary>
        /// Starts the scope of Text90_Sum and Text91_Sum, whose items come from
        /// GroupHeaderBand5__Rendering. For example, two GroupHeaderBand5 rows with saldoMes 10 and
        /// 30 both reach Text90_Sum before the next reset here.
        /// </summary>
        public void GroupHeaderBand4__BeginRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text90_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text90).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text91_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text91).TextValue = "";
        }

        /// <summary>
        /// Resets the eight aggregates that DataBand3__Rendering feeds per pass: Text98/Text99, the
        /// _Sum1 aggregates of Text103, Text104, Text93 and Text94, and the _Sum2 aggregates of
        /// Text16 and Text17. Text140_Sum2 and Text141_Sum2 are also fed by DataBand3, but they are
        /// reset only in GroupHeaderBand8__BeginRender, so they outlive each DataBand3 pass.
        /// </summary>
        public void DataBand3__BeginRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text98_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text98).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text99_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text99).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text103_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text103).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text104_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text104).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text16_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text16).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text17_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text17).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text94_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text94).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text93_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text93).TextValue = "";
        }

        /// <summary>
        /// Resets Text115_Sum and Text116_Sum. GroupHeaderBand7__Rendering also feeds Text120_Sum
        /// and Text121_Sum, which are reset in GroupHeaderBand6__BeginRender. This is the same
        /// split as the GroupHeaderBand5/GroupHeaderBand4 pair.
        /// </summary>
        public void GroupHeaderBand7__BeginRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text115_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text115).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text116_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text116).TextValue = "";
        }

        /// <summary>
        /// Starts the scope of Text120_Sum and Text121_Sum, whose items arrive from
        /// GroupHeaderBand7__Rendering. Every item added between this call and the next one lands
        /// in the same two aggregates.
        /// </summary>
        public void GroupHeaderBand6__BeginRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text120_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text120).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text121_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text121).TextValue = "";
        }

        /// <summary>
        /// Does for DataBand4 what DataBand3__BeginRender does for DataBand3. It resets
        /// Text123/Text124, the _Sum2 aggregates of Text103, Text104, Text93 and Text94, and the
        /// _Sum3 aggregates of Text16 and Text17. The boxes Text103, Text104, Text16, Text17,
        /// Text93 and Text94 are also blanked and bound by DataBand3's handlers, so each band's
        /// handlers overwrite what the other left there.
        /// </summary>
        public void DataBand4__BeginRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text123_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text123).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text124_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text124).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text103_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text103).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text104_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text104).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text16_Sum3).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text16).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text17_Sum3).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text17).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text94_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text94).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text93_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text93).TextValue = "";
        }

        /// <summary>
        /// Resets Text150/Text151 and the _Sum1 aggregates of Text16 and Text17, the four
        /// aggregates that GroupHeaderBand11__Rendering feeds. Text16 and Text17 thus draw on three
        /// separate aggregates, each reset by its own band: _Sum1 here, _Sum2 in DataBand3 and
        /// _Sum3 in DataBand4.
        /// </summary>
        public void GroupHeaderBand11__BeginRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text150_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text150).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text151_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text151).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text16_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text16).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text17_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text17).TextValue = "";
        }

        /// <summary>
        /// Resets only Text135_Sum and Text136_Sum. GroupHeaderBand9__Rendering also adds items to
        /// Text140_Sum1 and Text141_Sum1, but those are reset by GroupHeaderBand8__BeginRender
        /// instead.
        /// </summary>
        public void GroupHeaderBand9__BeginRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text135_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text135).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text136_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text136).TextValue = "";
        }

        /// <summary>
        /// Resets all three aggregates behind Text140 and all three behind Text141 at once,
        /// although different bands feed them: _Sum1 by GroupHeaderBand9, _Sum2 by DataBand3 and
        /// _Sum3 by DataBand4. One GroupHeaderBand8 scope therefore covers all six. For example, a
        /// GroupHeaderBand9 row with saldoMes 40 lands in Text140_Sum1, and a DataBand3 row with
        /// saldoMes 60 lands in Text140_Sum2. Both are cleared when GroupHeaderBand8 next begins.
        /// Blanking each box three times has the same effect as blanking it once.
        /// </summary>
        public void GroupHeaderBand8__BeginRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text140_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text140).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text140_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text140).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text140_Sum3).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text140).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text141_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text141).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text141_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text141).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text141_Sum3).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text141).TextValue = "";
        }

        /// <summary>
        /// Runs when GroupHeaderBand1 finishes and binds Text10 and Text12 to StiGetValue delegates
        /// over Text10_GetValue_End and Text12_GetValue_End. The boxes were blanked at BeginRender,
        /// so their text comes only from these methods.
        /// </summary>
        public void GroupHeaderBand1__EndRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text10).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text10_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text12).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text12_GetValue_End));
        }

        /// <summary>
        /// Binds all four DataBand1 total boxes to their GetValue_End methods. The calls come in a
        /// different order than the resets in DataBand1__BeginRender, but each call sets only its
        /// own box.
        /// </summary>
        public void DataBand1__EndRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text13).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text13_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text52).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text52_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text51).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text51_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text14).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text14_GetValue_End));
        }

        /// <summary>
        /// Closes the GroupHeaderBand2 scope by binding Text46, Text47, Text56 and Text57, the same
        /// four boxes that GroupHeaderBand2__BeginRender blanked.
        /// </summary>
        public void GroupHeaderBand2__EndRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text46).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text46_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text57).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text57_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text56).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text56_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text47).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text47_GetValue_End));
        }

        /// <summary>
        /// Binds only Text85 and Text86. Text90 and Text91 are fed by GroupHeaderBand5 rows, but
        /// they are bound in GroupHeaderBand4__EndRender so that they cover the wider scope.
        /// </summary>
        public void GroupHeaderBand5__EndRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text85).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text85_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text86).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text86_GetValue_End));
        }

        /// <summary>
        /// Binds Text90 and Text91 when GroupHeaderBand4 ends. By then, every
        /// GroupHeaderBand5__Rendering call since GroupHeaderBand4__BeginRender has added its
        /// saldoMes and saldoAcumulado.
        /// </summary>
        public void GroupHeaderBand4__EndRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text90).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text90_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text91).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text91_GetValue_End));
        }

        /// <summary>
        /// Binds Text98 and Text99 plus the six shared boxes Text93, Text94, Text16, Text17,
        /// Text103 and Text104. DataBand4__EndRender binds the shared boxes to the same
        /// GetValue_End methods, and GroupHeaderBand11__EndRender does so for Text16/Text17, so
        /// each of those handlers reinstalls the same delegates.
        /// </summary>
        public void DataBand3__EndRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text98).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text98_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text93).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text93_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text94).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text94_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text17).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text17_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text16).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text16_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text104).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text104_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text103).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text103_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text99).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text99_GetValue_End));
        }

        /// <summary>
        /// Binds Text115 and Text116 when GroupHeaderBand7 ends. Text120 and Text121 are bound
        /// later, in GroupHeaderBand6__EndRender.
        /// </summary>
        public void GroupHeaderBand7__EndRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text115).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text115_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text116).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text116_GetValue_End));
        }

        /// <summary>
        /// Binds Text120 and Text121 once the GroupHeaderBand6 scope closes, after the
        /// GroupHeaderBand7__Rendering calls that fed them.
        /// </summary>
        public void GroupHeaderBand6__EndRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text120).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text120_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text121).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text121_GetValue_End));
        }

        /// <summary>
        /// Binds Text123 and Text124 plus the same six shared boxes as DataBand3__EndRender, using
        /// the same methods such as Text93_GetValue_End. This holds even though DataBand4 fed the
        /// _Sum2/_Sum3 aggregates rather than those fed by DataBand3.
        /// </summary>
        public void DataBand4__EndRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text123).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text123_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text93).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text93_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text94).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text94_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text17).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text17_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text16).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text16_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text104).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text104_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text103).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text103_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text124).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text124_GetValue_End));
        }

        /// <summary>
        /// Binds Text150 and Text151 and the shared Text16/Text17 boxes at the end of each
        /// GroupHeaderBand11 scope.
        /// </summary>
        public void GroupHeaderBand11__EndRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text150).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text150_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text17).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text17_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text16).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text16_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text151).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text151_GetValue_End));
        }

        /// <summary>
        /// Binds Text135 and Text136. The Text140_Sum1/Text141_Sum1 items added by GroupHeaderBand9
        /// reach the page through GroupHeaderBand8__EndRender, not here.
        /// </summary>
        public void GroupHeaderBand9__EndRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text135).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text135_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text136).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text136_GetValue_End));
        }

        /// <summary>
        /// Binds Text140 and Text141 when GroupHeaderBand8 ends, after all three of their
        /// aggregates have been fed. This is the only place in this class where these two boxes get
        /// their delegates.
        /// </summary>
        public void GroupHeaderBand8__EndRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text140).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text140_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text141).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text141_GetValue_End));
        }

        /// <summary>
        /// Adds the current row's saldoMes to Text10_Sum and its saldoAcumulado to Text12_Sum. For
        /// example, two GroupHeaderBand1 rows with saldoMes 100 and 250 give Text10_Sum the items
        /// 100 and 250 before the next Init.
        /// </summary>
        public void GroupHeaderBand1__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text10_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text12_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
        }

        /// <summary>
        /// Feeds each column twice: saldoMes into Text13_Sum and Text51_Sum, and saldoAcumulado
        /// into Text14_Sum and Text52_Sum. Each pair therefore receives the same items row after
        /// row.
        /// </summary>
        public void DataBand1__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text13_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text14_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text51_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text52_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
        }

        /// <summary>
        /// Uses the same twin feeding as DataBand1: saldoMes goes to Text46_Sum and Text56_Sum, and
        /// saldoAcumulado to Text47_Sum and Text57_Sum.
        /// </summary>
        public void GroupHeaderBand2__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text46_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text47_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text56_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text57_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
        }

        /// <summary>
        /// Each row adds to two scopes at once: Text85/Text86, reset per GroupHeaderBand5, and
        /// Text90/Text91, reset per GroupHeaderBand4. Take rows with saldoAcumulado 5 and 7 in
        /// separate GroupHeaderBand5 scopes inside one GroupHeaderBand4: Text86_Sum holds 5, then
        /// only 7, while Text91_Sum holds both.
        /// </summary>
        public void GroupHeaderBand5__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text85_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text86_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text90_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text91_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
        }

        /// <summary>
        /// Adds the row to five column pairs. The Text98/Text99, Text103/Text104, Text16/Text17 and
        /// Text93/Text94 aggregates fed here are reset per DataBand3, while
        /// Text140_Sum2/Text141_Sum2 survive until GroupHeaderBand8 begins again. The last two
        /// calls come in reverse order, but the mapping still gives the lower-numbered box
        /// saldoMes: Text93 gets saldoMes and Text94 gets saldoAcumulado.
        /// </summary>
        public void DataBand3__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text98_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text99_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text103_Sum1).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text104_Sum1).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text16_Sum2).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text17_Sum2).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text140_Sum2).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text141_Sum2).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text94_Sum1).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text93_Sum1).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
        }

        /// <summary>
        /// Works like GroupHeaderBand5__Rendering: each row enters Text115/Text116, scoped to
        /// GroupHeaderBand7, and Text120/Text121, scoped to GroupHeaderBand6.
        /// </summary>
        public void GroupHeaderBand7__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text115_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text116_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text120_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text121_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
        }

        /// <summary>
        /// Follows the layout of DataBand3__Rendering but uses the next set of aggregates: _Sum2
        /// for Text103, Text104, Text93 and Text94, and _Sum3 for Text16, Text17, Text140 and
        /// Text141. DataBand4 rows never touch the aggregates that DataBand3 rows feed, although
        /// both sets belong to the same boxes.
        /// </summary>
        public void DataBand4__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text123_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text124_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text103_Sum2).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text104_Sum2).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text16_Sum3).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text17_Sum3).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text140_Sum3).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text141_Sum3).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text94_Sum2).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text93_Sum2).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
        }

        /// <summary>
        /// Adds saldoMes to Text150_Sum and Text16_Sum1, and saldoAcumulado to Text151_Sum and
        /// Text17_Sum1. The _Sum1 pair is the third source behind Text16 and Text17, besides the
        /// aggregates fed by DataBand3 and DataBand4.
        /// </summary>
        public void GroupHeaderBand11__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text150_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text151_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text16_Sum1).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text17_Sum1).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
        }

        /// <summary>
        /// Adds to Text135/Text136, scoped per GroupHeaderBand9, and to Text140_Sum1/Text141_Sum1,
        /// scoped per GroupHeaderBand8. A value added here therefore stays in the Text140 aggregate
        /// after this GroupHeaderBand9 scope ends.
        /// </summary>
        public void GroupHeaderBand9__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text135_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text136_Sum).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text140_Sum1).CalcItem(this.sp_conEstadoResultadoDetallado.saldoMes);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text141_Sum1).CalcItem(this.sp_conEstadoResultadoDetallado.saldoAcumulado);
        }

        /// <summary>
        /// Binds Text1, Text34 and Text63 to their GetValue_End methods. None of the aggregates
        /// reset or fed in this class belongs to these three boxes.
        /// </summary>
        public void ReportWordsToEnd__EndRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text1).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text1_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text34).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text34_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text63).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text63_GetValue_End));
        }
    }
}
