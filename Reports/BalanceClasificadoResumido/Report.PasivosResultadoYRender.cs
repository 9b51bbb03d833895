/*
 * Supplies the runtime event handlers of a Stimulsoft balance report that lists Activos, Pasivos
 * and Resultado rows: fixed captions, conditional formatting, and running totals of saldoMes and
 * saldoAcumulado. Each total follows a three-step cycle tied to one band: its BeginRender handler
 * calls Init on the sum object and blanks the text, its Rendering handler passes the current row's
 * balance to CalcItem, and its EndRender handler registers a *_GetValue_End delegate that
 * converts, checks and formats the accumulated sum. The matching __GetValue handlers only store an
 * expression marked with #%# and set StoreToPrinted, leaving the final text to that delegate. The
 * condition handlers disable components when the field acumulado is not 1 or when balances are
 * both zero.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Stimulsoft.Controls;
using Stimulsoft.Base;
using Stimulsoft.Base.Localization;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
using System.Collections.Generic;
using Stimulsoft.Report.Chart;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Gauge;
using Stimulsoft.Report.Maps;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region StiReportResource
        /// <summary>
        /// Runs as the conditional-formatting handler of the Text28 caption; the sender is the
        /// component being rendered, cast to each styling interface it implements in turn.
        /// </summary>
        private void Text28_Conditions(object sender, System.EventArgs e)
        {
            
            
            
            #region Conditions

            #region Condition1
            // Only the value 1 of acumulado keeps the component as designed; any other value
            // restyles it and then sets Enabled to false, so the red text, transparent fill and
            // plain Arial 8 font are applied to a component that ends up disabled.
            if (acumulado != 1)
            {
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                // The permissions mask lists every font, colour and border aspect, so all of them
                // are taken from this condition rather than merged with the component's own style.
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular), (Stimulsoft.Report.Components.StiConditionPermissions.Font | Stimulsoft.Report.Components.StiConditionPermissions.FontSize | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleBold | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleItalic | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleUnderline | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleStrikeout | Stimulsoft.Report.Components.StiConditionPermissions.TextColor | Stimulsoft.Report.Components.StiConditionPermissions.BackColor | Stimulsoft.Report.Components.StiConditionPermissions.Borders));
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            #endregion

            #endregion

        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Fixed caption text for Text28; the same acumulado check in Text28_Conditions decides
        /// whether it is shown.
        /// </summary>
        public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"Acumulado";
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Fixed caption text for the Pasivos section heading.
        /// </summary>
        public void Text31__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"Pasivos";
        }
        #endregion

        /// <summary>
        /// Same acumulado rule as Text28_Conditions, applied to Text18: any value other than 1
        /// restyles the component and disables it.
        /// </summary>
        private void Text18_Conditions(object sender, System.EventArgs e)
        {
            
            
            
            #region Conditions

            #region Condition1
            if (acumulado != 1)
            {
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular), (Stimulsoft.Report.Components.StiConditionPermissions.Font | Stimulsoft.Report.Components.StiConditionPermissions.FontSize | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleBold | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleItalic | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleUnderline | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleStrikeout | Stimulsoft.Report.Components.StiConditionPermissions.TextColor | Stimulsoft.Report.Components.StiConditionPermissions.BackColor | Stimulsoft.Report.Components.StiConditionPermissions.Borders));
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            #endregion

            #endregion

        }
        #region StiReportResource
        /// <summary>
        /// Supplies the grouping value for GroupHeaderBand2, so Pasivos rows are grouped by the
        /// EERR column of the current row.
        /// </summary>
        public void GroupHeaderBand2__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasResPasivos.EERR;
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Value provider named by the string "GetTotal9" in DataBand2_Conditions; Totals.Sum calls
        /// it per row of the GroupHeaderBand2 group to add up saldoAcumulado.
        /// </summary>
        public void GetTotal9(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasResPasivos.saldoAcumulado;
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Value provider named by the string "GetTotal10" in DataBand2_Conditions; it feeds
        /// saldoMes to the same group sum.
        /// </summary>
        public void GetTotal10(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasResPasivos.saldoMes;
        }
        #endregion

        /// <summary>
        /// Hides a Pasivos row by group totals first, then by its description; the two checks are
        /// kept in this order because the first one returns early.
        /// </summary>
        private void DataBand2_Conditions(object sender, System.EventArgs e)
        {
            
            
            
            #region Conditions

            #region Condition1
            // Both sums cover the current GroupHeaderBand2 group, not just this row: with
            // saldoAcumulado rows 100 and -100 and saldoMes rows 0 and 0, both sums are 0 and
            // every row of that group is disabled, even though no single row is zero.
            if ((Stimulsoft.Report.Totals.Sum((object)GroupHeaderBand2, (StiReport)this, @"GetTotal9") == 0) && (Stimulsoft.Report.Totals.Sum((object)GroupHeaderBand2, (StiReport)this, @"GetTotal10") == 0))
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                // Returning here skips Condition2, so a row hidden for zero totals is not
                // evaluated again.
                return;
            }
            #endregion

            #region Condition2
            // Compares the row's descripcionEERR with the report's ToString("") result after
            // lowering both, so the match ignores letter case; on a match the row is made
            // transparent, borderless and disabled.
            if (this.sp_conBalanceClasResPasivos.descripcionEERR.ToString().ToLower() == ToString("").ToLower())
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            #endregion

            #endregion

        }
        #region StiReportResource
        /// <summary>
        /// Returns saldoAcumulado of the current Pasivos row, the same value GetTotal9 supplies.
        /// </summary>
        public void GetTotal11(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasResPasivos.saldoAcumulado;
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Returns saldoMes of the current Pasivos row, the same value GetTotal10 supplies.
        /// </summary>
        public void GetTotal12(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasResPasivos.saldoMes;
        }
        #endregion

        /// <summary>
        /// Same acumulado rule as the other caption conditions, applied to Text42, the group total
        /// of saldoAcumulado.
        /// </summary>
        private void Text42_Conditions(object sender, System.EventArgs e)
        {
            
            
            
            #region Conditions

            #region Condition1
            if (acumulado != 1)
            {
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular), (Stimulsoft.Report.Components.StiConditionPermissions.Font | Stimulsoft.Report.Components.StiConditionPermissions.FontSize | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleBold | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleItalic | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleUnderline | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleStrikeout | Stimulsoft.Report.Components.StiConditionPermissions.TextColor | Stimulsoft.Report.Components.StiConditionPermissions.BackColor | Stimulsoft.Report.Components.StiConditionPermissions.Borders));
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            #endregion

            #endregion

        }
        #region StiReportResource
        /// <summary>
        /// Gives Text42 a placeholder instead of a computed number; the real text comes from
        /// Text42_GetValue_End, which GroupHeaderBand2__EndRender registers once the group has been
        /// fully rendered.
        /// </summary>
        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The expression documents the total being built, Sum over GroupHeaderBand2 of
            // saldoAcumulado; the number itself is accumulated in Text42_Sum by
            // GroupHeaderBand2__Rendering.
            e.Value = @"#%#{(Sum(GroupHeaderBand2,sp_conBalanceClasResPasivos.saldoAcumulado))}";
            // StoreToPrinted keeps this value with the printed component so its text can be set
            // after the group ends rather than at the moment it is placed.
            e.StoreToPrinted = true;
        }
        #endregion

        #region StiReportResource
        /// <summary>
        /// Produces the final Text42 text from Text42_Sum: the sum is converted to decimal through
        /// StiReport.ChangeType, passed through CheckExcelValue and formatted with Text42's
        /// TextFormat. For group rows of 100, 250 and -50 the sum is 300, shown in that format.
        /// </summary>
        public string Text42_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text42.TextFormat.Format(CheckExcelValue(sender, (System.Decimal)(System.Decimal)StiReport.ChangeType(Text42_Sum.GetValue(), typeof(System.Decimal), true)));
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Placeholder for the group total of saldoMes; the number is gathered in Text40_Sum and
        /// written by Text40_GetValue_End.
        /// </summary>
        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{(Sum(GroupHeaderBand2,sp_conBalanceClasResPasivos.saldoMes))}";
            e.StoreToPrinted = true;
        }
        #endregion

        #region StiReportResource
        /// <summary>
        /// Same conversion and formatting chain as Text42_GetValue_End, but over Text40_Sum, which
        /// GroupHeaderBand2__Rendering feeds with saldoMes.
        /// </summary>
        public string Text40_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text40.TextFormat.Format(CheckExcelValue(sender, (System.Decimal)(System.Decimal)StiReport.ChangeType(Text40_Sum.GetValue(), typeof(System.Decimal), true)));
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Fixed caption beside the Pasivos group totals.
        /// </summary>
        public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"TOTAL";
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Shows the group's descripcionEERR through the report's ToString overload that receives
        /// the sender.
        /// </summary>
        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conBalanceClasResPasivos.descripcionEERR, true);
        }
        #endregion

        /// <summary>
        /// Unlike DataBand2_Conditions, this check looks only at the current Resultado row, not at
        /// a group sum.
        /// </summary>
        private void DataBand3_Conditions(object sender, System.EventArgs e)
        {
            
            
            
            #region Conditions

            #region Condition1
            // A row is hidden only when both balances are exactly zero; a row with saldoMes 0 and
            // saldoAcumulado 5 is still shown.
            if ((sp_conBalanceClasResResultado.saldoAcumulado == 0) && (sp_conBalanceClasResResultado.saldoMes == 0))
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            #endregion

            #endregion

        }

        /// <summary>
        /// Same acumulado rule applied to Text32, the saldoAcumulado cell of the Resultado rows.
        /// </summary>
        private void Text32_Conditions(object sender, System.EventArgs e)
        {
            
            
            
            #region Conditions

            #region Condition1
            if (acumulado != 1)
            {
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular), (Stimulsoft.Report.Components.StiConditionPermissions.Font | Stimulsoft.Report.Components.StiConditionPermissions.FontSize | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleBold | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleItalic | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleUnderline | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleStrikeout | Stimulsoft.Report.Components.StiConditionPermissions.TextColor | Stimulsoft.Report.Components.StiConditionPermissions.BackColor | Stimulsoft.Report.Components.StiConditionPermissions.Borders));
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            #endregion

            #endregion

        }
        #region StiReportResource
        /// <summary>
        /// Formats the current Resultado row's saldoAcumulado straight away; no deferred total is
        /// involved because the value is per row.
        /// </summary>
        public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text32.TextFormat.Format(CheckExcelValue(sender, sp_conBalanceClasResResultado.saldoAcumulado));
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Same immediate formatting as Text32, for saldoMes of the current Resultado row.
        /// </summary>
        public void Text33__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text33.TextFormat.Format(CheckExcelValue(sender, sp_conBalanceClasResResultado.saldoMes));
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Fixed captions for the Resultado section and the combined line below it follow; they
        /// carry no data.
        /// </summary>
        public void Text34__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"TOTAL";
        }
        #endregion
        #region StiReportResource
        public void Text37__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"RESULTADO";
        }
        #endregion
        #region StiReportResource
        public void Text57__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"RESULTADO PASIVOS";
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Placeholder for the combined monthly figure; the number is the sum of Text58_Sum1 over
        /// DataBand2 and Text58_Sum2 over DataBand3, written later by Text58_GetValue_End.
        /// </summary>
        public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{Sum(DataBand2,sp_conBalanceClasResPasivos.saldoMes)+ Sum(DataBand3,sp_conBalanceClasResResultado.saldoMes)}";
            // Kept with the printed component so the text can be replaced once both bands have
            // ended.
            e.StoreToPrinted = true;
        }
        #endregion

        #region StiReportResource
        /// <summary>
        /// Adds the two band sums after converting each to decimal separately, then applies
        /// CheckExcelValue and Text58's format. With Pasivos saldoMes totalling 1000 and Resultado
        /// saldoMes totalling -200, the text shows 800.
        /// </summary>
        public string Text58_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text58.TextFormat.Format(CheckExcelValue(sender, ((System.Decimal)(System.Decimal)StiReport.ChangeType(Text58_Sum1.GetValue(), typeof(System.Decimal), true) + (System.Decimal)(System.Decimal)StiReport.ChangeType(Text58_Sum2.GetValue(), typeof(System.Decimal), true))));
        }
        #endregion

        /// <summary>
        /// Same acumulado rule applied to Text59, the combined saldoAcumulado figure.
        /// </summary>
        private void Text59_Conditions(object sender, System.EventArgs e)
        {
            
            
            
            #region Conditions

            #region Condition1
            if (acumulado != 1)
            {
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular), (Stimulsoft.Report.Components.StiConditionPermissions.Font | Stimulsoft.Report.Components.StiConditionPermissions.FontSize | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleBold | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleItalic | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleUnderline | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleStrikeout | Stimulsoft.Report.Components.StiConditionPermissions.TextColor | Stimulsoft.Report.Components.StiConditionPermissions.BackColor | Stimulsoft.Report.Components.StiConditionPermissions.Borders));
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            #endregion

            #endregion

        }
        #region StiReportResource
        /// <summary>
        /// Placeholder for the combined saldoAcumulado of Pasivos and Resultado; the number comes
        /// from Text59_Sum1 plus Text59_Sum2.
        /// </summary>
        public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{Sum(DataBand2,sp_conBalanceClasResPasivos.saldoAcumulado)+ Sum(DataBand3,sp_conBalanceClasResResultado.saldoAcumulado)}";
            e.StoreToPrinted = true;
        }
        #endregion

        #region StiReportResource
        /// <summary>
        /// Mirrors Text58_GetValue_End for saldoAcumulado: for example, Text59_Sum1 of 5000 and
        /// Text59_Sum2 of 1200 give 6200 in Text59's format.
        /// </summary>
        public string Text59_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text59.TextFormat.Format(CheckExcelValue(sender, ((System.Decimal)(System.Decimal)StiReport.ChangeType(Text59_Sum1.GetValue(), typeof(System.Decimal), true) + (System.Decimal)(System.Decimal)StiReport.ChangeType(Text59_Sum2.GetValue(), typeof(System.Decimal), true))));
        }
        #endregion

        /// <summary>
        /// Same acumulado rule applied to Text36: any value other than 1 restyles the component and
        /// disables it.
        /// </summary>
        private void Text36_Conditions(object sender, System.EventArgs e)
        {
            
            
            
            #region Conditions

            #region Condition1
            if (acumulado != 1)
            {
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular), (Stimulsoft.Report.Components.StiConditionPermissions.Font | Stimulsoft.Report.Components.StiConditionPermissions.FontSize | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleBold | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleItalic | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleUnderline | Stimulsoft.Report.Components.StiConditionPermissions.FontStyleStrikeout | Stimulsoft.Report.Components.StiConditionPermissions.TextColor | Stimulsoft.Report.Components.StiConditionPermissions.BackColor | Stimulsoft.Report.Components.StiConditionPermissions.Borders));
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            #endregion

            #endregion

        }

        #region StiReportResource
        /// <summary>
        /// Starts a new Activos group total: both sums are reset and their texts blanked, so each
        /// GroupHeaderBand1 group starts again from zero.
        /// </summary>
        public void GroupHeaderBand1__BeginRender(object sender, System.EventArgs e)
        {
            Text10_Sum.Init();
            Text10.TextValue = "";
            Text12_Sum.Init();
            Text12.TextValue = "";
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Resets the Activos band totals Text13 and Text14 before DataBand1 renders its rows.
        /// </summary>
        public void DataBand1__BeginRender(object sender, System.EventArgs e)
        {
            Text13_Sum.Init();
            Text13.TextValue = "";
            Text14_Sum.Init();
            Text14.TextValue = "";
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Resets the Pasivos group totals at the start of each GroupHeaderBand2 group; without
        /// this, Text42 and Text40 would carry over amounts from the previous group.
        /// </summary>
        public void GroupHeaderBand2__BeginRender(object sender, System.EventArgs e)
        {
            Text42_Sum.Init();
            Text42.TextValue = "";
            Text40_Sum.Init();
            Text40.TextValue = "";
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Resets only the Pasivos half (Sum1) of the combined totals; the Resultado half is reset
        /// in DataBand3__BeginRender, so each half covers its own band.
        /// </summary>
        public void DataBand2__BeginRender(object sender, System.EventArgs e)
        {
            Text58_Sum1.Init();
            Text58.TextValue = "";
            Text59_Sum1.Init();
            Text59.TextValue = "";
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Both this handler and DataBand2__BeginRender blank Text58 and Text59; the text stays
        /// blank until an EndRender handler registers the formatting delegate.
        /// </summary>
        public void DataBand3__BeginRender(object sender, System.EventArgs e)
        {
            Text58_Sum2.Init();
            Text58.TextValue = "";
            Text59_Sum2.Init();
            Text59.TextValue = "";
        }
        #endregion

        #region StiReportResource
        /// <summary>
        /// Registers the delegates that write the Activos group totals once GroupHeaderBand1 has
        /// rendered all its rows.
        /// </summary>
        public void GroupHeaderBand1__EndRender(object sender, System.EventArgs e)
        {
            Text10.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text10_GetValue_End));
            Text12.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text12_GetValue_End));
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Registers the delegates that write the DataBand1 totals after the band ends.
        /// </summary>
        public void DataBand1__EndRender(object sender, System.EventArgs e)
        {
            Text13.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text13_GetValue_End));
            Text14.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text14_GetValue_End));
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Points Text42 and Text40 at their GetValue_End methods, which read Text42_Sum and
        /// Text40_Sum as accumulated over the finished group.
        /// </summary>
        public void GroupHeaderBand2__EndRender(object sender, System.EventArgs e)
        {
            Text42.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text42_GetValue_End));
            Text40.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text40_GetValue_End));
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Registers the combined-total delegates after the Pasivos band; DataBand3__EndRender
        /// registers the same delegates again after the Resultado band.
        /// </summary>
        public void DataBand2__EndRender(object sender, System.EventArgs e)
        {
            Text58.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text58_GetValue_End));
            Text59.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text59_GetValue_End));
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Registers the same delegates as DataBand2__EndRender; each delegate adds Sum1 and Sum2
        /// as they stand when it runs.
        /// </summary>
        public void DataBand3__EndRender(object sender, System.EventArgs e)
        {
            Text58.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text58_GetValue_End));
            Text59.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text59_GetValue_End));
        }
        #endregion

        #region StiReportResource
        /// <summary>
        /// Adds the current Activos row to the group sums: saldoMes goes to Text10_Sum and
        /// saldoAcumulado to Text12_Sum.
        /// </summary>
        public void GroupHeaderBand1__Rendering(object sender, System.EventArgs e)
        {
            Text10_Sum.CalcItem(sp_conBalanceClasResActivos.saldoMes);
            Text12_Sum.CalcItem(sp_conBalanceClasResActivos.saldoAcumulado);
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Adds the current Activos row to the band sums: saldoMes to Text13_Sum, saldoAcumulado to
        /// Text14_Sum.
        /// </summary>
        public void DataBand1__Rendering(object sender, System.EventArgs e)
        {
            Text13_Sum.CalcItem(sp_conBalanceClasResActivos.saldoMes);
            Text14_Sum.CalcItem(sp_conBalanceClasResActivos.saldoAcumulado);
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Feeds each Pasivos row to the group sums; the pairing must match the GetValue
        /// expressions, saldoAcumulado to Text42_Sum and saldoMes to Text40_Sum.
        /// </summary>
        public void GroupHeaderBand2__Rendering(object sender, System.EventArgs e)
        {
            Text42_Sum.CalcItem(sp_conBalanceClasResPasivos.saldoAcumulado);
            Text40_Sum.CalcItem(sp_conBalanceClasResPasivos.saldoMes);
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Feeds the Pasivos half of the combined totals: saldoMes to Text58_Sum1, saldoAcumulado
        /// to Text59_Sum1.
        /// </summary>
        public void DataBand2__Rendering(object sender, System.EventArgs e)
        {
            Text58_Sum1.CalcItem(sp_conBalanceClasResPasivos.saldoMes);
            Text59_Sum1.CalcItem(sp_conBalanceClasResPasivos.saldoAcumulado);
        }
        #endregion
        #region StiReportResource
        /// <summary>
        /// Feeds the Resultado half of the combined totals from sp_conBalanceClasResResultado;
        /// Text58_GetValue_End and Text59_GetValue_End add these to the Pasivos halves.
        /// </summary>
        public void DataBand3__Rendering(object sender, System.EventArgs e)
        {
            Text58_Sum2.CalcItem(sp_conBalanceClasResResultado.saldoMes);
            Text59_Sum2.CalcItem(sp_conBalanceClasResResultado.saldoAcumulado);
        }
        #endregion

        #region StiReportResource
        /// <summary>
        /// Registers the delegates that write Text1 and Text51 when ReportWordsToEnd finishes
        /// rendering.
        /// </summary>
        public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e)
        {
            Text1.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text1_GetValue_End));
            Text51.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text51_GetValue_End));
        }
        #endregion
    }
}
