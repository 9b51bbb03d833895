/*
 * Provides the Stimulsoft event handlers behind the equity and liabilities-plus-equity totals of a
 * balance report, and the running sums of its bands. When a band starts, its BeginRender handler
 * resets its sum accumulators with Init and blanks the text components that show them. While the
 * band renders, its Rendering handler feeds each row's saldoMes or saldoAcumulado into those
 * accumulators with CalcItem. When it ends, its EndRender handler hands each component a
 * *_GetValue_End method through SetText, so the text is built from the finished sums. Totals that
 * span several bands, such as Text121 and Text122, keep one accumulator per band and add them in
 * their end method. Conditions handlers disable some total components when the field acumulado is
 * not 1, and disable FooterBand6 when both of its balances net to zero.
 */
using System;
using System.Drawing;
using Stimulsoft.Base;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;

namespace Reports
{
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Shows the current row's saldoAcumulado from sp_conBalanceClasDetResultado. The value
        /// passes through base.CheckExcelValue and then through Text124's own TextFormat, so the
        /// display format is set on the component, not here.
        /// </summary>
        public void Text124__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text124.TextFormat.Format(base.CheckExcelValue(sender, this.sp_conBalanceClasDetResultado.saldoAcumulado));
        }

        /// <summary>
        /// Value callback used by FooterBand6_Conditions: Totals.Sum over DataBand5 calls it for
        /// each row to read the liabilities source's saldoAcumulado. Totals.Sum finds it by the
        /// string "GetTotal45", so renaming the method breaks that condition.
        /// </summary>
        public void GetTotal45(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoAcumulado;

        }

        /// <summary>
        /// Called by Totals.Sum over DataBand6 in FooterBand6_Conditions; returns the result
        /// source's saldoAcumulado for each row of that band.
        /// </summary>
        public void GetTotal46(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetResultado.saldoAcumulado;

        }

        /// <summary>
        /// Month-balance counterpart of GetTotal45: returns the liabilities source's saldoMes for
        /// each row, summed over DataBand5 for the footer test.
        /// </summary>
        public void GetTotal47(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoMes;

        }

        /// <summary>
        /// Returns the result source's saldoMes for each row; its sum over DataBand6 is the fourth
        /// term of the footer test.
        /// </summary>
        public void GetTotal48(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetResultado.saldoMes;

        }

        /// <summary>
        /// Disables FooterBand6 only when both balance columns net to zero. The accumulated sums of
        /// DataBand5 and DataBand6 must add to 0, and so must the month sums. For example,
        /// accumulated 500 + (-500) = 0 with month 0 + 0 = 0 disables it, while month 100 + 0
        /// leaves it enabled and styled as designed.
        /// </summary>
        private void FooterBand6_Conditions(object sender, System.EventArgs e)
        {
            // Each callback is passed by name, and each Sum walks its band calling that method for
            // every row. Because of the &&, the two month sums are computed only when the
            // accumulated sums already total 0.
            if (Stimulsoft.Report.Totals.Sum(this.DataBand5,this, "GetTotal45") + Stimulsoft.Report.Totals.Sum(this.DataBand6,this, "GetTotal46") == 0 && Stimulsoft.Report.Totals.Sum(this.DataBand5,this, "GetTotal47") + Stimulsoft.Report.Totals.Sum(this.DataBand6,this, "GetTotal48") == 0)
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        /// <summary>
        /// Returns the same liabilities saldoAcumulado as GetTotal45. GetTotal49 to GetTotal52
        /// mirror GetTotal45 to GetTotal48 one for one, under separate callback names.
        /// </summary>
        public void GetTotal49(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoAcumulado;

        }

        public void GetTotal50(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetResultado.saldoAcumulado;

        }

        public void GetTotal51(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoMes;

        }

        public void GetTotal52(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetResultado.saldoMes;

        }

        /// <summary>
        /// Fixed caption for the equity total row; no data is read.
        /// </summary>
        public void Text113__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "TOTAL PATRIMONIO";
        }

        /// <summary>
        /// When acumulado is anything but 1 (for example 0 or 2), Text115 is recoloured, given a
        /// transparent background, stripped of its border and then disabled. When acumulado is 1,
        /// nothing here changes its designed style.
        /// </summary>
        private void Text115_Conditions(object sender, System.EventArgs e)
        {
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                // The font becomes Arial 8 under every condition permission. The border that
                // follows is cloned before its Side is cleared, so only the new copy is changed
                // and the border object the component held before is left as it was.
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        /// <summary>
        /// Returns the Sum expression as text rather than a number. StoreToPrinted is set so the
        /// printed text can be filled in later by Text116_GetValue_End, which DataBand5__EndRender
        /// and DataBand6__EndRender register through SetText.
        /// </summary>
        public void Text116__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The expression adds the saldoMes sums of two bands; in code these sums are held by
            // Text116_Sum1, reset in DataBand5__BeginRender, and Text116_Sum2, reset in
            // DataBand6__BeginRender.
            e.Value = "#%#{(Sum(DataBand5,sp_conBalanceClasDetPasivos.saldoMes)) + (Sum(DataBand6,sp_conBalanceClasDetResultado.saldoMes))}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Converts each band accumulator to decimal with StiReport.ChangeType, adds them, then
        /// passes the total through CheckExcelValue and Text116's TextFormat. For example, Sum1 of
        /// 1500.00 and Sum2 of -200.00 give 1300.00 before formatting.
        /// </summary>
        public string Text116_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text116.TextFormat.Format(base.CheckExcelValue(sender, (decimal)(StiReport.ChangeType((this.Text116_Sum1).GetValue(), typeof(decimal), true)) + (decimal)(StiReport.ChangeType((this.Text116_Sum2).GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Applies the same rule as Text115_Conditions to Text117: any acumulado other than 1
        /// recolours the component, removes its border and disables it.
        /// </summary>
        private void Text117_Conditions(object sender, System.EventArgs e)
        {
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                // Arial 8 is applied with all permissions; the border is then cloned before Side
                // is set to None, so the previous border object is not modified.
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        /// <summary>
        /// Expression text for the accumulated equity total. StoreToPrinted defers the shown value
        /// to Text117_GetValue_End, which adds Text117_Sum1 (reset with DataBand5) and Text117_Sum2
        /// (reset with DataBand6).
        /// </summary>
        public void Text117__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{(Sum(DataBand5,sp_conBalanceClasDetPasivos.saldoAcumulado))+ (Sum(DataBand6,sp_conBalanceClasDetResultado.saldoAcumulado))}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Same pattern as Text116_GetValue_End, but over the saldoAcumulado accumulators. With
        /// Sum1 at 800 and Sum2 at 0, the result is 800, formatted by Text117's TextFormat.
        /// </summary>
        public string Text117_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text117.TextFormat.Format(base.CheckExcelValue(sender, (decimal)(StiReport.ChangeType((this.Text117_Sum1).GetValue(), typeof(decimal), true)) + (decimal)(StiReport.ChangeType((this.Text117_Sum2).GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Text44 follows the same acumulado != 1 rule as Text115 and Text117: it is restyled, its
        /// border is removed, and it is disabled.
        /// </summary>
        private void Text44_Conditions(object sender, System.EventArgs e)
        {
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        /// <summary>
        /// Fixed caption for the liabilities-plus-equity row.
        /// </summary>
        public void Text118__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "TOTAL PASIVOS MÁS PATRIMONIO";
        }

        /// <summary>
        /// Expression text for the month total across four bands: liability rows of DataBand2,
        /// DataBand4 and DataBand5, plus result rows of DataBand6. The number actually shown comes
        /// from Text121_GetValue_End.
        /// </summary>
        public void Text121__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{(Sum(DataBand2,sp_conBalanceClasDetPasivos.saldoMes)) + (Sum(DataBand4,sp_conBalanceClasDetPasivos.saldoMes)) + (Sum(DataBand5,sp_conBalanceClasDetPasivos.saldoMes)) + (Sum(DataBand6,sp_conBalanceClasDetResultado.saldoMes))}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Adds four per-band accumulators, Text121_Sum1 to Sum4. Each is reset only in the
        /// BeginRender of its own band (DataBand2, 4, 5 and 6), so the sums of bands already
        /// rendered are kept while a later band renders. For example, 100 + 250 + 0 + (-50) = 300.
        /// </summary>
        public string Text121_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text121.TextFormat.Format(base.CheckExcelValue(sender, (decimal)(StiReport.ChangeType((this.Text121_Sum1).GetValue(), typeof(decimal), true)) + (decimal)(StiReport.ChangeType((this.Text121_Sum2).GetValue(), typeof(decimal), true)) + (decimal)(StiReport.ChangeType((this.Text121_Sum3).GetValue(), typeof(decimal), true)) + (decimal)(StiReport.ChangeType((this.Text121_Sum4).GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Applies the same disabling rule as the other Conditions handlers to Text122 when
        /// acumulado is not 1.
        /// </summary>
        private void Text122_Conditions(object sender, System.EventArgs e)
        {
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        /// <summary>
        /// Accumulated counterpart of Text121: the same four bands, summed over saldoAcumulado. The
        /// shown value is produced by Text122_GetValue_End.
        /// </summary>
        public void Text122__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{(Sum(DataBand2,sp_conBalanceClasDetPasivos.saldoAcumulado)) + (Sum(DataBand4,sp_conBalanceClasDetPasivos.saldoAcumulado)) + (Sum(DataBand5,sp_conBalanceClasDetPasivos.saldoAcumulado))+ (Sum(DataBand6,sp_conBalanceClasDetResultado.saldoAcumulado))}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Performs the same four-term decimal addition as Text121_GetValue_End, over the
        /// saldoAcumulado accumulators of DataBand2, 4, 5 and 6, then applies Text122's TextFormat.
        /// </summary>
        public string Text122_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text122.TextFormat.Format(base.CheckExcelValue(sender, (decimal)(StiReport.ChangeType((this.Text122_Sum1).GetValue(), typeof(decimal), true)) + (decimal)(StiReport.ChangeType((this.Text122_Sum2).GetValue(), typeof(decimal), true)) + (decimal)(StiReport.ChangeType((this.Text122_Sum3).GetValue(), typeof(decimal), true)) + (decimal)(StiReport.ChangeType((this.Text122_Sum4).GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Starts a pass of GroupHeaderBand1: both accumulators are reset and both texts blanked,
        /// so a value from an earlier pass cannot show before GroupHeaderBand1__EndRender sets
        /// their end delegates.
        /// </summary>
        public void GroupHeaderBand1__BeginRender(object sender, System.EventArgs e)
        {
            (this.Text10_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text10).TextValue = "";
            (this.Text12_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text12).TextValue = "";
        }

        /// <summary>
        /// Resets DataBand1's own totals and the first slots, Text13_Sum1 and Text14_Sum1, of the
        /// totals it shares with DataBand3. Text13_Sum2 and Text14_Sum2 are not touched here;
        /// DataBand3__BeginRender resets them.
        /// </summary>
        public void DataBand1__BeginRender(object sender, System.EventArgs e)
        {
            (this.Text74_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text74).TextValue = "";
            (this.Text75_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text75).TextValue = "";
            (this.Text13_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text13).TextValue = "";
            (this.Text14_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text14).TextValue = "";
        }

        /// <summary>
        /// Performs the same reset as GroupHeaderBand1, for the Text66 and Text67 accumulators and
        /// texts.
        /// </summary>
        public void GroupHeaderBand3__BeginRender(object sender, System.EventArgs e)
        {
            (this.Text66_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text66).TextValue = "";
            (this.Text67_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text67).TextValue = "";
        }

        /// <summary>
        /// Resets DataBand3's own totals and the second slots of Text13 and Text14. Text13 and
        /// Text14 are blanked here too, and DataBand3__EndRender registers their end delegates
        /// again.
        /// </summary>
        public void DataBand3__BeginRender(object sender, System.EventArgs e)
        {
            (this.Text76_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text76).TextValue = "";
            (this.Text77_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text77).TextValue = "";
            (this.Text13_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text13).TextValue = "";
            (this.Text14_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text14).TextValue = "";
        }

        /// <summary>
        /// Resets the Text40 and Text42 accumulators for GroupHeaderBand2 and blanks their texts.
        /// </summary>
        public void GroupHeaderBand2__BeginRender(object sender, System.EventArgs e)
        {
            (this.Text40_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text40).TextValue = "";
            (this.Text42_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text42).TextValue = "";
        }

        /// <summary>
        /// DataBand2 owns slot 1 of four shared totals: Text101 and Text102, shared with DataBand4,
        /// and Text121 and Text122, shared with DataBand4, 5 and 6. Only slot 1 is reset, so the
        /// slots of the other bands keep their own values.
        /// </summary>
        public void DataBand2__BeginRender(object sender, System.EventArgs e)
        {
            (this.Text81_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text81).TextValue = "";
            (this.Text82_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text82).TextValue = "";
            (this.Text101_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text101).TextValue = "";
            (this.Text102_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text102).TextValue = "";
            (this.Text121_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text121).TextValue = "";
            (this.Text122_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text122).TextValue = "";
        }

        /// <summary>
        /// Resets Text89 and Text90 for GroupHeaderBand4.
        /// </summary>
        public void GroupHeaderBand4__BeginRender(object sender, System.EventArgs e)
        {
            (this.Text89_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text89).TextValue = "";
            (this.Text90_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text90).TextValue = "";
        }

        /// <summary>
        /// Resets slot 2 of Text101, Text102, Text121 and Text122, plus DataBand4's own Text96 and
        /// Text97. Slot 1, filled by DataBand2, is not touched, so the combined totals keep
        /// DataBand2's part.
        /// </summary>
        public void DataBand4__BeginRender(object sender, System.EventArgs e)
        {
            (this.Text96_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text96).TextValue = "";
            (this.Text97_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text97).TextValue = "";
            (this.Text101_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text101).TextValue = "";
            (this.Text102_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text102).TextValue = "";
            (this.Text121_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text121).TextValue = "";
            (this.Text122_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text122).TextValue = "";
        }

        /// <summary>
        /// Resets Text109 and Text110 for GroupHeaderBand5.
        /// </summary>
        public void GroupHeaderBand5__BeginRender(object sender, System.EventArgs e)
        {
            (this.Text109_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text109).TextValue = "";
            (this.Text110_Sum).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text110).TextValue = "";
        }

        /// <summary>
        /// DataBand5 resets slot 1 of the equity totals Text116 and Text117 and slot 3 of Text121
        /// and Text122, then blanks those four texts.
        /// </summary>
        public void DataBand5__BeginRender(object sender, System.EventArgs e)
        {
            (this.Text116_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text116).TextValue = "";
            (this.Text117_Sum1).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text117).TextValue = "";
            (this.Text121_Sum3).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text121).TextValue = "";
            (this.Text122_Sum3).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text122).TextValue = "";
        }

        /// <summary>
        /// DataBand6 resets slot 2 of Text116 and Text117 and slot 4 of Text121 and Text122, the
        /// highest-numbered slot of each of those totals.
        /// </summary>
        public void DataBand6__BeginRender(object sender, System.EventArgs e)
        {
            (this.Text116_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text116).TextValue = "";
            (this.Text117_Sum2).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text117).TextValue = "";
            (this.Text121_Sum4).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text121).TextValue = "";
            (this.Text122_Sum4).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text122).TextValue = "";
        }

        /// <summary>
        /// Once GroupHeaderBand1 has rendered, Text10 and Text12 get delegates to their
        /// GetValue_End methods, so their text is computed from the completed accumulators.
        /// </summary>
        public void GroupHeaderBand1__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text10).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text10_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text12).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text12_GetValue_End));
        }

        /// <summary>
        /// Registers end delegates for DataBand1's own totals and for Text13 and Text14, whose
        /// second slots are filled by DataBand3.
        /// </summary>
        public void DataBand1__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text74).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text74_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text14).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text14_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text13).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text13_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text75).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text75_GetValue_End));
        }

        /// <summary>
        /// Registers the end delegates of Text66 and Text67 after GroupHeaderBand3 renders.
        /// </summary>
        public void GroupHeaderBand3__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text66).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text66_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text67).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text67_GetValue_End));
        }

        /// <summary>
        /// Registers the end delegates for DataBand3's own totals and sets Text13 and Text14 again,
        /// now that their DataBand3 slots are filled.
        /// </summary>
        public void DataBand3__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text76).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text76_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text14).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text14_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text13).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text13_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text77).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text77_GetValue_End));
        }

        /// <summary>
        /// Registers the end delegates of Text40 and Text42 after GroupHeaderBand2 renders.
        /// </summary>
        public void GroupHeaderBand2__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text40).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text40_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text42).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text42_GetValue_End));
        }

        /// <summary>
        /// DataBand2 registers end delegates for every total it contributes to, including the
        /// cross-band Text121 and Text122. DataBand4, 5 and 6 register the same delegates again, so
        /// each later call replaces the delegate with an identical one.
        /// </summary>
        public void DataBand2__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text81).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text81_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text122).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text122_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text121).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text121_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text102).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text102_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text101).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text101_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text82).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text82_GetValue_End));
        }

        /// <summary>
        /// Registers the end delegates of Text89 and Text90 after GroupHeaderBand4 renders.
        /// </summary>
        public void GroupHeaderBand4__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text89).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text89_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text90).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text90_GetValue_End));
        }

        /// <summary>
        /// Performs the same registration as DataBand2__EndRender for the shared totals, plus
        /// DataBand4's own Text96 and Text97.
        /// </summary>
        public void DataBand4__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text96).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text96_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text122).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text122_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text121).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text121_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text102).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text102_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text101).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text101_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text97).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text97_GetValue_End));
        }

        /// <summary>
        /// Registers the end delegates of Text109 and Text110 after GroupHeaderBand5 renders.
        /// </summary>
        public void GroupHeaderBand5__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text109).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text109_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text110).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text110_GetValue_End));
        }

        /// <summary>
        /// Registers the end delegates of the equity totals Text116 and Text117 and of the
        /// cross-band Text121 and Text122 once DataBand5 has rendered.
        /// </summary>
        public void DataBand5__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text116).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text116_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text122).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text122_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text121).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text121_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text117).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text117_GetValue_End));
        }

        /// <summary>
        /// Makes the same four registrations after DataBand6, whose slot is the last one read by
        /// Text116, Text117, Text121 and Text122.
        /// </summary>
        public void DataBand6__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text116).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text116_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text122).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text122_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text121).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text121_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text117).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text117_GetValue_End));
        }

        /// <summary>
        /// Each render of GroupHeaderBand1 adds the current activos row's saldoMes to Text10_Sum
        /// and its saldoAcumulado to Text12_Sum, one value per render. For example, two renders
        /// with saldoMes 40 and 60 leave Text10_Sum at 100.
        /// </summary>
        public void GroupHeaderBand1__Rendering(object sender, System.EventArgs e)
        {
            (this.Text10_Sum).CalcItem(this.sp_conBalanceClasDetActivos.saldoMes);
            (this.Text12_Sum).CalcItem(this.sp_conBalanceClasDetActivos.saldoAcumulado);

        }

        /// <summary>
        /// For each DataBand1 row, the same two activos values feed two pairs: the band's own
        /// Text74 and Text75 sums, and slot 1 of the shared Text13 and Text14 sums.
        /// </summary>
        public void DataBand1__Rendering(object sender, System.EventArgs e)
        {
            (this.Text74_Sum).CalcItem(this.sp_conBalanceClasDetActivos.saldoMes);
            (this.Text75_Sum).CalcItem(this.sp_conBalanceClasDetActivos.saldoAcumulado);
            (this.Text13_Sum1).CalcItem(this.sp_conBalanceClasDetActivos.saldoMes);
            (this.Text14_Sum1).CalcItem(this.sp_conBalanceClasDetActivos.saldoAcumulado);

        }

        /// <summary>
        /// Accumulates GroupHeaderBand3 in the same way, one value per render, into Text66_Sum and
        /// Text67_Sum.
        /// </summary>
        public void GroupHeaderBand3__Rendering(object sender, System.EventArgs e)
        {
            (this.Text66_Sum).CalcItem(this.sp_conBalanceClasDetActivos.saldoMes);
            (this.Text67_Sum).CalcItem(this.sp_conBalanceClasDetActivos.saldoAcumulado);

        }

        /// <summary>
        /// For each DataBand3 row, feeds Text76 and Text77 and slot 2 of Text13 and Text14.
        /// Text13's two slots then hold the activos saldoMes sums of DataBand1 and DataBand3
        /// respectively.
        /// </summary>
        public void DataBand3__Rendering(object sender, System.EventArgs e)
        {
            (this.Text76_Sum).CalcItem(this.sp_conBalanceClasDetActivos.saldoMes);
            (this.Text77_Sum).CalcItem(this.sp_conBalanceClasDetActivos.saldoAcumulado);
            (this.Text13_Sum2).CalcItem(this.sp_conBalanceClasDetActivos.saldoMes);
            (this.Text14_Sum2).CalcItem(this.sp_conBalanceClasDetActivos.saldoAcumulado);

        }
    }
}
