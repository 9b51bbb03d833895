/*
 * Runtime handlers for one section of a Stimulsoft balance report over sp_conBalanceClasDetActivos
 * rows. The rows in DataBand3 are filtered to EERR codes 120000–129999 and grouped by EERR. The
 * section adds up saldoMes and saldoAcumulado per group, per band and for the two bands together.
 * Most total cells work in two steps: a _GetValue handler stores a "#%#" expression on the printed
 * component, and the matching _GetValue_End method turns the paired _Sum total component into
 * formatted text. Conditions handlers hide components by clearing Enabled, either for zero totals
 * or whenever the acumulado field is not 1. GetTotalN methods each return one row field so that
 * Totals.Sum can accumulate it by name.
 */
#region Using directives

using System;

using Stimulsoft.Controls;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Viewer;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Components.Table;
using Stimulsoft.Report.Chart;
using Stimulsoft.Report.Events;
using Stimulsoft.Report.Maps;
using Stimulsoft.Report.Components.ShapeBrushes;
using Stimulsoft.Report.Components.TextFormats;
using Stimulsoft.Report.Components.Table.Helpers;
using System.Data;
using System.Drawing;
using System.Drawing.Design;
using System.Linq;
using System.Windows.Forms;

#endregion

namespace Reports
{
    /// <summary>
    /// Summary for Report
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region Event handlers
        /// <summary>
        /// Text12 shows saldoAcumulado summed over GroupHeaderBand1. The "#%#" expression text is
        /// kept on the printed component through StoreToPrinted, and the number that finally
        /// appears comes from Text12_GetValue_End.
        /// </summary>
        public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{(Sum(GroupHeaderBand1,sp_conBalanceClasDetActivos.saldoAcumulado))}";
            e.StoreToPrinted = true;
        }

        public string Text12_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Reads the running total from Text12_Sum and coerces it to decimal with
            // StiReport.ChangeType. It then passes the value through CheckExcelValue and formats
            // it with Text12's own TextFormat, so the number style is the component's.
            return this.Text12.TextFormat.Format((object)this.CheckExcelValue((object)sender, (object)(decimal)StiReport.ChangeType((object)this.Text12_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Hides its component unless acumulado equals 1, and the same block appears in every other
        /// _Conditions handler here that tests acumulado. Example: acumulado = 0 gives red text, a
        /// transparent fill, 8pt Arial, no border sides and Enabled = false, while acumulado = 1
        /// leaves the component as designed.
        /// </summary>
        void Text21_Conditions(object sender, System.EventArgs e)
        {
            // Any value other than exactly 1 (0, 2, -1) takes this branch.
            if (this.acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                // StiConditionPermissions.All lets the condition replace the whole font. The
                // border that follows is cloned before Side is cleared, so the change lands on a
                // new StiBorder object and not on the instance the component held before.
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Value provider named in FooterBand1_Conditions. Totals.Sum calls it once per DataBand1
        /// row and adds up the returned saldoAcumulado.
        /// </summary>
        public void GetTotal5(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoAcumulado;
        }

        /// <summary>
        /// saldoMes partner of GetTotal5; the footer test needs both sums, because it hides only
        /// when both are zero.
        /// </summary>
        public void GetTotal6(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoMes;
        }

        /// <summary>
        /// Hides the DataBand1 footer when the DataBand1 sums of saldoAcumulado and saldoMes are
        /// both zero. Example: sums of 0 and 250 keep it, and 0 and 0 hide it. Rows of 100 and -100
        /// also sum to 0, so a footer over non-zero rows can be hidden too.
        /// </summary>
        private void FooterBand1_Conditions(object sender, System.EventArgs e)
        {
            // The && means that one non-zero sum is enough to keep the footer visible.
            if (Stimulsoft.Report.Totals.Sum(DataBand1, this, "GetTotal5") == 0M && Stimulsoft.Report.Totals.Sum(DataBand1, this, "GetTotal6") == 0M)
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        /// <summary>
        /// Returns the current row's saldoAcumulado, the same value as GetTotal5.
        /// </summary>
        public void GetTotal7(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoAcumulado;
        }

        /// <summary>
        /// Returns the current row's saldoMes, the same value as GetTotal6.
        /// </summary>
        public void GetTotal8(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoMes;
        }

        /// <summary>
        /// Fixed caption with no data dependency.
        /// </summary>
        public void Text54__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "TOTAL ACTIVOS CIRCULANTES";
        }

        /// <summary>
        /// Same acumulado rule as Text21_Conditions.
        /// </summary>
        void Text56_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Text74 adds up saldoMes over the DataBand1 rows. The displayed figure comes from
        /// Text74_GetValue_End, which reads Text74_Sum.
        /// </summary>
        public void Text74__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{(Sum(DataBand1,sp_conBalanceClasDetActivos.saldoMes))}";
            e.StoreToPrinted = true;
        }

        public string Text74_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Same conversion chain as Text12_GetValue_End, but it reads Text74_Sum and formats
            // with Text74's format.
            return this.Text74.TextFormat.Format((object)this.CheckExcelValue((object)sender, (object)(decimal)StiReport.ChangeType((object)this.Text74_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Same acumulado rule. Text75 carries the DataBand1 saldoAcumulado total, so this total
        /// disappears when acumulado is not 1.
        /// </summary>
        void Text75_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// DataBand1 saldoAcumulado total, the counterpart of Text74's saldoMes total.
        /// </summary>
        public void Text75__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{(Sum(DataBand1,sp_conBalanceClasDetActivos.saldoAcumulado))}";
            e.StoreToPrinted = true;
        }

        public string Text75_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts Text75_Sum to decimal and formats it with Text75's TextFormat.
            return this.Text75.TextFormat.Format((object)this.CheckExcelValue((object)sender, (object)(decimal)StiReport.ChangeType((object)this.Text75_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Group condition for GroupHeaderBand3: rows share a group while EERR keeps the same
        /// value. Text66, Text67 and GroupFooterBand3_Conditions add up over that group.
        /// </summary>
        public void GroupHeaderBand3__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.EERR;
        }

        /// <summary>
        /// Row suppression for DataBand3, tested in order. Rows with both balances at zero are
        /// hidden first. Any other row is hidden if its descripcion matches the comparison string
        /// in the else branch.
        /// </summary>
        void DataBand3_Conditions(object sender, System.EventArgs e)
        {
            // Both balances must be exactly 0M, so saldoAcumulado 0 with saldoMes 15 still prints.
            if (this.sp_conBalanceClasDetActivos.saldoAcumulado == 0M && this.sp_conBalanceClasDetActivos.saldoMes == 0M)
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            else
            {
                // Both sides are lowercased, so the match ignores case. The right side is the
                // report's ToString conversion of an empty literal.
                if (this.sp_conBalanceClasDetActivos.descripcion.ToString().ToLower() == this.ToString(((object)"")).ToLower())
                {
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
            }
        }

        /// <summary>
        /// Filter for DataBand3: a row is kept only when its EERR, as a decimal, lies between
        /// 120000 and 129999 inclusive. Example: 125000 and 129999 pass, while 119999 and 130000
        /// are dropped.
        /// </summary>
        public void DataBand3__GetFilter(object sender, Stimulsoft.Report.Events.StiFilterEventArgs e)
        {
            // EERR is converted with StiReport.ChangeType separately for each bound. If EERR is
            // text, the comparison is numeric, so "125000" counts as 125000 and is not compared
            // character by character.
            e.Value = (decimal)StiReport.ChangeType((object)this.sp_conBalanceClasDetActivos.EERR, typeof(decimal), true) >= 120000M && (decimal)StiReport.ChangeType((object)this.sp_conBalanceClasDetActivos.EERR, typeof(decimal), true) <= 129999M;
        }

        /// <summary>
        /// Account description cell, passed through the report's ToString together with the sender.
        /// </summary>
        public void Text60__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, ((object)this.sp_conBalanceClasDetActivos.descripcion), true);
        }

        /// <summary>
        /// The current row's monthly balance. It is formatted at once with Text61's TextFormat
        /// because no deferred total is involved.
        /// </summary>
        public void Text61__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text61.TextFormat.Format((object)this.CheckExcelValue(sender, ((object)this.sp_conBalanceClasDetActivos.saldoMes)));
        }

        /// <summary>
        /// Same acumulado rule, here on the per-row saldoAcumulado cell filled by Text62__GetValue.
        /// </summary>
        void Text62_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// The row's saldoAcumulado, formatted the same way as Text61.
        /// </summary>
        public void Text62__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text62.TextFormat.Format((object)this.CheckExcelValue(sender, ((object)this.sp_conBalanceClasDetActivos.saldoAcumulado)));
        }

        /// <summary>
        /// Account code cell, converted like the description in Text60.
        /// </summary>
        public void Text63__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, ((object)this.sp_conBalanceClasDetActivos.cuenta), true);
        }


        /// <summary>
        /// Value provider named in GroupFooterBand3_Conditions; it is summed over the rows of the
        /// current GroupHeaderBand3 group.
        /// </summary>
        public void GetTotal9(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoAcumulado;
        }

        /// <summary>
        /// saldoMes partner of GetTotal9 for the same group test.
        /// </summary>
        public void GetTotal10(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoMes;
        }

        /// <summary>
        /// Hides the group footer when both group sums are zero. Otherwise it hides the footer when
        /// descripcionEERR matches the comparison string. This mirrors DataBand3_Conditions at
        /// group level.
        /// </summary>
        private void GroupFooterBand3_Conditions(object sender, System.EventArgs e)
        {
            // The sums cover only the current EERR group. Example: a group whose rows add up to 0
            // and 0 loses its footer, while the next group with a non-zero total keeps its own.
            if (Stimulsoft.Report.Totals.Sum(GroupHeaderBand3, this, "GetTotal9") == 0M && Stimulsoft.Report.Totals.Sum(GroupHeaderBand3, this, "GetTotal10") == 0M)
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            else
            {
                // descripcionEERR is read from the current data row. The comparison ignores case
                // and uses the same comparison string as DataBand3_Conditions.
                if (this.sp_conBalanceClasDetActivos.descripcionEERR.ToString().ToLower() == this.ToString(((object)"")).ToLower())
                {
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
            }
        }

        /// <summary>
        /// Returns the current row's saldoAcumulado, the same value as GetTotal9.
        /// </summary>
        public void GetTotal11(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoAcumulado;
        }

        /// <summary>
        /// Returns the current row's saldoMes, the same value as GetTotal10.
        /// </summary>
        public void GetTotal12(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoMes;
        }

        /// <summary>
        /// Fixed caption text.
        /// </summary>
        public void Text64__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "TOTAL";
        }

        /// <summary>
        /// Group description text, taken from the current row's descripcionEERR.
        /// </summary>
        public void Text65__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, ((object)this.sp_conBalanceClasDetActivos.descripcionEERR), true);
        }

        /// <summary>
        /// saldoMes summed over the current GroupHeaderBand3 group. The final figure comes from
        /// Text66_GetValue_End through Text66_Sum.
        /// </summary>
        public void Text66__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{(Sum(GroupHeaderBand3,sp_conBalanceClasDetActivos.saldoMes))}";
            e.StoreToPrinted = true;
        }

        public string Text66_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts Text66_Sum to decimal, passes it through CheckExcelValue and formats it
            // with Text66's TextFormat.
            return this.Text66.TextFormat.Format((object)this.CheckExcelValue((object)sender, (object)(decimal)StiReport.ChangeType((object)this.Text66_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Same acumulado rule. Text67 holds the group saldoAcumulado total.
        /// </summary>
        private void Text67_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// saldoAcumulado summed over the current GroupHeaderBand3 group, resolved through
        /// Text67_Sum.
        /// </summary>
        public void Text67__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{(Sum(GroupHeaderBand3,sp_conBalanceClasDetActivos.saldoAcumulado))}";
            e.StoreToPrinted = true;
        }

        public string Text67_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Same conversion and formatting chain as Text66, applied to Text67_Sum.
            return this.Text67.TextFormat.Format((object)this.CheckExcelValue((object)sender, (object)(decimal)StiReport.ChangeType((object)this.Text67_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Same acumulado rule as the other _Conditions handlers.
        /// </summary>
        void Text69_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Value provider named in FooterBand2_Conditions; it is summed over the DataBand3 rows.
        /// </summary>
        public void GetTotal13(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoAcumulado;
        }

        /// <summary>
        /// saldoMes partner of GetTotal13.
        /// </summary>
        public void GetTotal14(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoMes;
        }

        /// <summary>
        /// Hides the DataBand3 footer when both DataBand3 sums are zero, with the same &amp;&amp;
        /// rule as FooterBand1_Conditions.
        /// </summary>
        private void FooterBand2_Conditions(object sender, System.EventArgs e)
        {
            if (Stimulsoft.Report.Totals.Sum(DataBand3, this, "GetTotal13") == 0M && Stimulsoft.Report.Totals.Sum(DataBand3, this, "GetTotal14") == 0M)
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        /// <summary>
        /// Returns the current row's saldoAcumulado, the same value as GetTotal13.
        /// </summary>
        public void GetTotal15(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoAcumulado;
        }

        /// <summary>
        /// Returns the current row's saldoMes, the same value as GetTotal14.
        /// </summary>
        public void GetTotal16(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoMes;
        }

        /// <summary>
        /// Fixed caption text.
        /// </summary>
        public void Text70__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "TOTAL ACTIVOS FIJOS";
        }

        /// <summary>
        /// Same acumulado rule as the other _Conditions handlers.
        /// </summary>
        void Text72_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// saldoMes summed over the DataBand3 rows, resolved by Text76_GetValue_End from
        /// Text76_Sum.
        /// </summary>
        public void Text76__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{(Sum(DataBand3,sp_conBalanceClasDetActivos.saldoMes))}";
            e.StoreToPrinted = true;
        }

        public string Text76_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts Text76_Sum to decimal, passes it through CheckExcelValue and formats it
            // with Text76's TextFormat.
            return this.Text76.TextFormat.Format((object)this.CheckExcelValue((object)sender, (object)(decimal)StiReport.ChangeType((object)this.Text76_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Same acumulado rule. Text77 holds the DataBand3 saldoAcumulado total.
        /// </summary>
        private void Text77_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// saldoAcumulado summed over the DataBand3 rows, resolved through Text77_Sum.
        /// </summary>
        public void Text77__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{(Sum(DataBand3,sp_conBalanceClasDetActivos.saldoAcumulado))}";
            e.StoreToPrinted = true;
        }

        public string Text77_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Same conversion chain as Text76, applied to Text77_Sum.
            return this.Text77.TextFormat.Format((object)this.CheckExcelValue((object)sender, (object)(decimal)StiReport.ChangeType((object)this.Text77_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Fixed caption text.
        /// </summary>
        public void Text11__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "TOTAL ACTIVOS";
        }

        /// <summary>
        /// Combined monthly total: the DataBand1 and DataBand3 saldoMes sums added together. Each
        /// sum is held in its own component, Text13_Sum1 and Text13_Sum2.
        /// </summary>
        public void Text13__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand1,sp_conBalanceClasDetActivos.saldoMes) + Sum(DataBand3,sp_conBalanceClasDetActivos.saldoMes)}";
            e.StoreToPrinted = true;
        }

        public string Text13_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Each partial total is converted to decimal separately before adding. Example:
            // 1500.50 from DataBand1 plus 2000 from DataBand3 gives 3500.50, which is then
            // formatted with Text13's TextFormat.
            return this.Text13.TextFormat.Format((object)this.CheckExcelValue((object)sender, (object)
                            (((decimal)StiReport.ChangeType((object)this.Text13_Sum1.GetValue(), typeof(decimal), true) + (decimal)StiReport.ChangeType((object)this.Text13_Sum2.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Same acumulado rule. Text14 carries the combined saldoAcumulado total.
        /// </summary>
        void Text14_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Combined saldoAcumulado total over DataBand1 and DataBand3, built the same way as
        /// Text13.
        /// </summary>
        public void Text14__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand1,sp_conBalanceClasDetActivos.saldoAcumulado) + Sum(DataBand3,sp_conBalanceClasDetActivos.saldoAcumulado)}";
            e.StoreToPrinted = true;
        }

        public string Text14_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Adds Text14_Sum1 and Text14_Sum2 as decimals, then formats the result with Text14's
            // TextFormat.
            return this.Text14.TextFormat.Format((object)this.CheckExcelValue((object)sender, (object)
                            (((decimal)StiReport.ChangeType((object)this.Text14_Sum1.GetValue(), typeof(decimal), true) + (decimal)StiReport.ChangeType((object)this.Text14_Sum2.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Same acumulado rule as the other _Conditions handlers.
        /// </summary>
        void Text36_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = (Stimulsoft.Base.Drawing.StiBrush)new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        public void Text46__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Today is passed through CheckExcelValue and formatted with Text46's TextFormat, so
            // the date style comes from the component.
            e.Value = this.Text46.TextFormat.Format((object)this.CheckExcelValue(sender, ((object)this.Today)));
        }

        public void Text51__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The page counter is deferred like the totals, because TotalPageCount is known only
            // once every page has been produced.
            e.Value = "#%#Pág.{PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;
        }

        public string Text51_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Builds the same text in code before formatting. Example: page 3 of 10 gives "Pág.3
            // de 10".
            return this.Text51.TextFormat.Format((object)this.CheckExcelValue((object)sender, (object)("Pág." + this.PageNumber + " de " + this.TotalPageCount)));
        }


        #endregion
    }
}
