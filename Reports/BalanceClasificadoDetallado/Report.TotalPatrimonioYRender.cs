/*
 * Supplies the values, totals and conditional styling for a Stimulsoft report that adds up monthly
 * (saldoMes) and accumulated (saldoAcumulado) balances from the sp_conBalanceClasDet data sources.
 * Subtotal text boxes are filled in three phases driven by band events. A BeginRender handler
 * resets each aggregator with Init and blanks the box, and Rendering handlers feed rows in with
 * CalcItem. EndRender handlers then call SetText with a GetValue_End method that reads the
 * finished aggregators. Condition handlers hide components when acumulado is not 1, or when the
 * combined DataBand5 and DataBand6 totals are all zero.
 */
namespace Reports
{
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Events;
    using System;
    using System.Data;
    using System.Drawing;
    using System.Drawing.Drawing2D;

    public partial class Report : StiReport
    {
        /// <summary>
        /// Formats the current row's monthly Resultado balance using this box's own TextFormat,
        /// after the value has passed through the base CheckExcelValue for this sender.
        /// </summary>
        public void Text120__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = Text120.TextFormat.Format(base.CheckExcelValue(sender, sp_conBalanceClasDetResultado.saldoMes));
        }

        /// <summary>
        /// GetTotal45 to GetTotal48 are per-row value callbacks that FooterBand6_Conditions names
        /// by string in Totals.Sum. Each one must return the field of the source bound to the band
        /// it is summed over: Pasivos fields for DataBand5 and Resultado fields for DataBand6.
        /// </summary>
        public void GetTotal45(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        public void GetTotal46(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetResultado.saldoAcumulado;
        }

        public void GetTotal47(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        public void GetTotal48(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetResultado.saldoMes;
        }

        /// <summary>
        /// Hides the footer only when both the accumulated pair and the monthly pair net to zero.
        /// For example, accumulated Pasivos 500 plus Resultado -500 gives 0, and monthly 0 plus 0
        /// gives 0, so the footer is hidden. If the monthly pair were 10 plus 0, the footer would
        /// still show.
        /// </summary>
        private void FooterBand6_Conditions(object sender, EventArgs e)
        {
            // Each Totals.Sum walks its band's rows and calls the named GetTotal method per row,
            // so the four sums are recomputed on every evaluation of this condition.
            if (Stimulsoft.Report.Totals.Sum(DataBand5, this, "GetTotal45") + Stimulsoft.Report.Totals.Sum(DataBand6, this, "GetTotal46") == 0 && Stimulsoft.Report.Totals.Sum(DataBand5, this, "GetTotal47") + Stimulsoft.Report.Totals.Sum(DataBand6, this, "GetTotal48") == 0)
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// GetTotal49 to GetTotal52 return the same fields as GetTotal45 to GetTotal48, one for
        /// one, so any total built on them yields the same numbers.
        /// </summary>
        public void GetTotal49(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        public void GetTotal50(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetResultado.saldoAcumulado;
        }

        public void GetTotal51(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        public void GetTotal52(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetResultado.saldoMes;
        }

        public void Text113__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "TOTAL PATRIMONIO";
        }

        private void Text115_Conditions(object sender, EventArgs e)
        {
            // Any acumulado value other than 1, such as 0, takes this branch. The styling is
            // applied first, but the component ends up disabled, so it does not appear.
            if (acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                // ApplyFont with StiConditionPermissions.All replaces the whole font with Arial 8.
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text116__GetValue(object sender, StiGetValueEventArgs e)
        {
            // The expression text is only a placeholder. StoreToPrinted keeps this printed
            // component reachable, so the SetText calls in the DataBand5 and DataBand6 EndRender
            // handlers can later replace it with Text116_GetValue_End's result.
            e.Value = "#%#{(Sum(DataBand5,sp_conBalanceClasDetPasivos.saldoMes)) + (Sum(DataBand6,sp_conBalanceClasDetResultado.saldoMes))}";
            e.StoreToPrinted = true;
        }

        public string Text116_GetValue_End(StiComponent sender)
        {
            // Adds the DataBand5 part (Sum1) and the DataBand6 part (Sum2) as decimals. For
            // example, 1500.00 plus -250.00 gives 1250.00, which goes through CheckExcelValue and
            // then TextFormat.
            return Text116.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)StiReport.ChangeType(Text116_Sum1.GetValue(), typeof(decimal), true)) + ((decimal)StiReport.ChangeType(Text116_Sum2.GetValue(), typeof(decimal), true))));
        }

        private void Text117_Conditions(object sender, EventArgs e)
        {
            // Uses the same acumulado rule as Text115_Conditions: a value other than 1 disables
            // this total.
            if (acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text117__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Placeholder for the accumulated counterpart of Text116. It is resolved by
            // Text117_GetValue_End after DataBand5 and DataBand6 finish rendering.
            e.Value = "#%#{(Sum(DataBand5,sp_conBalanceClasDetPasivos.saldoAcumulado)) + (Sum(DataBand6,sp_conBalanceClasDetResultado.saldoAcumulado))}";
            e.StoreToPrinted = true;
        }

        public string Text117_GetValue_End(StiComponent sender)
        {
            // Adds the accumulated aggregators Text117_Sum1 (DataBand5) and Text117_Sum2
            // (DataBand6), after converting each one to decimal.
            return Text117.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)StiReport.ChangeType(Text117_Sum1.GetValue(), typeof(decimal), true)) + ((decimal)StiReport.ChangeType(Text117_Sum2.GetValue(), typeof(decimal), true))));
        }

        private void Text44_Conditions(object sender, EventArgs e)
        {
            // Uses the same acumulado rule as the other Conditions handlers: a value other than 1
            // disables the component.
            if (acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text118__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "TOTAL PASIVOS MÁS PATRIMONIO";
        }

        public void Text121__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Placeholder for the monthly grand total across four bands. Each of DataBand2,
            // DataBand4, DataBand5 and DataBand6 re-resolves it at its EndRender.
            e.Value = "#%#{(Sum(DataBand2,sp_conBalanceClasDetPasivos.saldoMes)) + (Sum(DataBand4,sp_conBalanceClasDetPasivos.saldoMes))+ (Sum(DataBand5,sp_conBalanceClasDetPasivos.saldoMes)) + (Sum(DataBand6,sp_conBalanceClasDetResultado.saldoMes))}";
            e.StoreToPrinted = true;
        }

        public string Text121_GetValue_End(StiComponent sender)
        {
            // Adds the four per-band aggregators in order Sum1 to Sum4, matching DataBand2,
            // DataBand4, DataBand5 and DataBand6. For example, 100 + 200 + 50 + (-30) gives 320.
            // Until a later band has finished, its part is whatever its aggregator holds.
            return Text121.TextFormat.Format(base.CheckExcelValue(sender, ((((decimal)StiReport.ChangeType(Text121_Sum1.GetValue(), typeof(decimal), true)) + ((decimal)StiReport.ChangeType(Text121_Sum2.GetValue(), typeof(decimal), true))) + ((decimal)StiReport.ChangeType(Text121_Sum3.GetValue(), typeof(decimal), true))) + ((decimal)StiReport.ChangeType(Text121_Sum4.GetValue(), typeof(decimal), true))));
        }

        private void Text122_Conditions(object sender, EventArgs e)
        {
            // Applies the same acumulado rule as the other Conditions handlers; any value other
            // than 1 disables this accumulated grand total.
            if (acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text122__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Accumulated counterpart of Text121's placeholder, with the same four bands and the
            // same resolution at each band's EndRender.
            e.Value = "#%#{(Sum(DataBand2,sp_conBalanceClasDetPasivos.saldoAcumulado)) + (Sum(DataBand4,sp_conBalanceClasDetPasivos.saldoAcumulado)) + (Sum(DataBand5,sp_conBalanceClasDetPasivos.saldoAcumulado)) + (Sum(DataBand6,sp_conBalanceClasDetResultado.saldoAcumulado))}";
            e.StoreToPrinted = true;
        }

        public string Text122_GetValue_End(StiComponent sender)
        {
            // Same four-part addition as Text121_GetValue_End, but over the accumulated
            // aggregators Text122_Sum1 to Text122_Sum4.
            return Text122.TextFormat.Format(base.CheckExcelValue(sender, ((((decimal)StiReport.ChangeType(Text122_Sum1.GetValue(), typeof(decimal), true)) + ((decimal)StiReport.ChangeType(Text122_Sum2.GetValue(), typeof(decimal), true))) + ((decimal)StiReport.ChangeType(Text122_Sum3.GetValue(), typeof(decimal), true))) + ((decimal)StiReport.ChangeType(Text122_Sum4.GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Reset before the group header renders, so this group's subtotals do not carry values
        /// over from the previous group.
        /// </summary>
        public void GroupHeaderBand1__BeginRender(object sender, EventArgs e)
        {
            Text10_Sum.Init();
            Text10.TextValue = "";
            Text12_Sum.Init();
            Text12.TextValue = "";
        }

        /// <summary>
        /// Besides its own totals, DataBand1 resets the Sum1 halves of Text13 and Text14. DataBand3
        /// owns their Sum2 halves, so one band's reset leaves the other band's part intact.
        /// </summary>
        public void DataBand1__BeginRender(object sender, EventArgs e)
        {
            Text74_Sum.Init();
            Text74.TextValue = "";
            Text75_Sum.Init();
            Text75.TextValue = "";
            Text13_Sum1.Init();
            Text13.TextValue = "";
            Text14_Sum1.Init();
            Text14.TextValue = "";
        }

        public void GroupHeaderBand3__BeginRender(object sender, EventArgs e)
        {
            Text66_Sum.Init();
            Text66.TextValue = "";
            Text67_Sum.Init();
            Text67.TextValue = "";
        }

        /// <summary>
        /// Resets DataBand3's own totals and the Sum2 halves of the shared Text13 and Text14.
        /// </summary>
        public void DataBand3__BeginRender(object sender, EventArgs e)
        {
            Text76_Sum.Init();
            Text76.TextValue = "";
            Text77_Sum.Init();
            Text77.TextValue = "";
            Text13_Sum2.Init();
            Text13.TextValue = "";
            Text14_Sum2.Init();
            Text14.TextValue = "";
        }

        public void GroupHeaderBand2__BeginRender(object sender, EventArgs e)
        {
            Text40_Sum.Init();
            Text40.TextValue = "";
            Text42_Sum.Init();
            Text42.TextValue = "";
        }

        /// <summary>
        /// DataBand2 owns the first part of three shared totals: Text101/Text102 (with DataBand4)
        /// and the grand totals Text121/Text122.
        /// </summary>
        public void DataBand2__BeginRender(object sender, EventArgs e)
        {
            Text81_Sum.Init();
            Text81.TextValue = "";
            Text82_Sum.Init();
            Text82.TextValue = "";
            Text101_Sum1.Init();
            Text101.TextValue = "";
            Text102_Sum1.Init();
            Text102.TextValue = "";
            Text121_Sum1.Init();
            Text121.TextValue = "";
            Text122_Sum1.Init();
            Text122.TextValue = "";
        }

        public void GroupHeaderBand4__BeginRender(object sender, EventArgs e)
        {
            Text89_Sum.Init();
            Text89.TextValue = "";
            Text90_Sum.Init();
            Text90.TextValue = "";
        }

        /// <summary>
        /// DataBand4 resets the second part of Text101/Text102 and of the grand totals
        /// Text121/Text122.
        /// </summary>
        public void DataBand4__BeginRender(object sender, EventArgs e)
        {
            Text96_Sum.Init();
            Text96.TextValue = "";
            Text97_Sum.Init();
            Text97.TextValue = "";
            Text101_Sum2.Init();
            Text101.TextValue = "";
            Text102_Sum2.Init();
            Text102.TextValue = "";
            Text121_Sum2.Init();
            Text121.TextValue = "";
            Text122_Sum2.Init();
            Text122.TextValue = "";
        }

        public void GroupHeaderBand5__BeginRender(object sender, EventArgs e)
        {
            Text109_Sum.Init();
            Text109.TextValue = "";
            Text110_Sum.Init();
            Text110.TextValue = "";
        }

        /// <summary>
        /// DataBand5 owns Sum1 of Text116/Text117 and Sum3 of the grand totals.
        /// </summary>
        public void DataBand5__BeginRender(object sender, EventArgs e)
        {
            Text116_Sum1.Init();
            Text116.TextValue = "";
            Text117_Sum1.Init();
            Text117.TextValue = "";
            Text121_Sum3.Init();
            Text121.TextValue = "";
            Text122_Sum3.Init();
            Text122.TextValue = "";
        }

        /// <summary>
        /// DataBand6 owns Sum2 of Text116/Text117 and Sum4 of the grand totals.
        /// </summary>
        public void DataBand6__BeginRender(object sender, EventArgs e)
        {
            Text116_Sum2.Init();
            Text116.TextValue = "";
            Text117_Sum2.Init();
            Text117.TextValue = "";
            Text121_Sum4.Init();
            Text121.TextValue = "";
            Text122_Sum4.Init();
            Text122.TextValue = "";
        }

        /// <summary>
        /// SetText hands the box a method that computes its final text from the finished
        /// aggregators, instead of the value seen while rendering.
        /// </summary>
        public void GroupHeaderBand1__EndRender(object sender, EventArgs e)
        {
            Text10.SetText(Text10_GetValue_End);
            Text12.SetText(Text12_GetValue_End);
        }

        /// <summary>
        /// Text13 and Text14 are also set after DataBand3. Whichever band finishes last writes text
        /// that reflects both halves as they stand then.
        /// </summary>
        public void DataBand1__EndRender(object sender, EventArgs e)
        {
            Text74.SetText(Text74_GetValue_End);
            Text14.SetText(Text14_GetValue_End);
            Text13.SetText(Text13_GetValue_End);
            Text75.SetText(Text75_GetValue_End);
        }

        public void GroupHeaderBand3__EndRender(object sender, EventArgs e)
        {
            Text66.SetText(Text66_GetValue_End);
            Text67.SetText(Text67_GetValue_End);
        }

        public void DataBand3__EndRender(object sender, EventArgs e)
        {
            Text76.SetText(Text76_GetValue_End);
            Text14.SetText(Text14_GetValue_End);
            Text13.SetText(Text13_GetValue_End);
            Text77.SetText(Text77_GetValue_End);
        }

        public void GroupHeaderBand2__EndRender(object sender, EventArgs e)
        {
            Text40.SetText(Text40_GetValue_End);
            Text42.SetText(Text42_GetValue_End);
        }

        /// <summary>
        /// Text121 and Text122 are set here and again after DataBand4, DataBand5 and DataBand6.
        /// Each later call recomputes them with more parts finished.
        /// </summary>
        public void DataBand2__EndRender(object sender, EventArgs e)
        {
            Text81.SetText(Text81_GetValue_End);
            Text122.SetText(Text122_GetValue_End);
            Text121.SetText(Text121_GetValue_End);
            Text102.SetText(Text102_GetValue_End);
            Text101.SetText(Text101_GetValue_End);
            Text82.SetText(Text82_GetValue_End);
        }

        public void GroupHeaderBand4__EndRender(object sender, EventArgs e)
        {
            Text89.SetText(Text89_GetValue_End);
            Text90.SetText(Text90_GetValue_End);
        }

        public void DataBand4__EndRender(object sender, EventArgs e)
        {
            Text96.SetText(Text96_GetValue_End);
            Text122.SetText(Text122_GetValue_End);
            Text121.SetText(Text121_GetValue_End);
            Text102.SetText(Text102_GetValue_End);
            Text101.SetText(Text101_GetValue_End);
            Text97.SetText(Text97_GetValue_End);
        }

        public void GroupHeaderBand5__EndRender(object sender, EventArgs e)
        {
            Text109.SetText(Text109_GetValue_End);
            Text110.SetText(Text110_GetValue_End);
        }

        /// <summary>
        /// Text116 and Text117 are set after this band and again after DataBand6. The second call
        /// sees both Sum1 and Sum2 complete.
        /// </summary>
        public void DataBand5__EndRender(object sender, EventArgs e)
        {
            Text116.SetText(Text116_GetValue_End);
            Text122.SetText(Text122_GetValue_End);
            Text121.SetText(Text121_GetValue_End);
            Text117.SetText(Text117_GetValue_End);
        }

        public void DataBand6__EndRender(object sender, EventArgs e)
        {
            Text116.SetText(Text116_GetValue_End);
            Text122.SetText(Text122_GetValue_End);
            Text121.SetText(Text121_GetValue_End);
            Text117.SetText(Text117_GetValue_End);
        }

        /// <summary>
        /// Adds the current row's monthly and accumulated Activos balances to the group's running
        /// subtotals, which EndRender later turns into text.
        /// </summary>
        public void GroupHeaderBand1__Rendering(object sender, EventArgs e)
        {
            Text10_Sum.CalcItem(sp_conBalanceClasDetActivos.saldoMes);
            Text12_Sum.CalcItem(sp_conBalanceClasDetActivos.saldoAcumulado);
        }

        /// <summary>
        /// The same row value feeds both DataBand1's own totals and its Sum1 share of the totals
        /// shared with DataBand3.
        /// </summary>
        public void DataBand1__Rendering(object sender, EventArgs e)
        {
            Text74_Sum.CalcItem(sp_conBalanceClasDetActivos.saldoMes);
            Text75_Sum.CalcItem(sp_conBalanceClasDetActivos.saldoAcumulado);
            Text13_Sum1.CalcItem(sp_conBalanceClasDetActivos.saldoMes);
            Text14_Sum1.CalcItem(sp_conBalanceClasDetActivos.saldoAcumulado);
        }

        public void GroupHeaderBand3__Rendering(object sender, EventArgs e)
        {
            Text66_Sum.CalcItem(sp_conBalanceClasDetActivos.saldoMes);
            Text67_Sum.CalcItem(sp_conBalanceClasDetActivos.saldoAcumulado);
        }

        /// <summary>
        /// Mirrors DataBand1__Rendering for DataBand3, but feeds the Sum2 parts of Text13 and
        /// Text14.
        /// </summary>
        public void DataBand3__Rendering(object sender, EventArgs e)
        {
            Text76_Sum.CalcItem(sp_conBalanceClasDetActivos.saldoMes);
            Text77_Sum.CalcItem(sp_conBalanceClasDetActivos.saldoAcumulado);
            Text13_Sum2.CalcItem(sp_conBalanceClasDetActivos.saldoMes);
            Text14_Sum2.CalcItem(sp_conBalanceClasDetActivos.saldoAcumulado);
        }
    }
}
