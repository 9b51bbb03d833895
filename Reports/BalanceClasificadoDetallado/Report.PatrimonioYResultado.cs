/*
 * Supplies the event handlers that the Stimulsoft report engine calls for the liabilities and
 * result sections of the report: cell values, aggregate values, a row filter and conditional
 * styling. Rows come from sp_conBalanceClasDetPasivos and sp_conBalanceClasDetResultado, and each
 * row's saldoMes and saldoAcumulado feed the printed cells, the group and band totals, and the
 * zero checks that hide rows and footers. Total cells are filled in two steps: a _GetValue handler
 * sets a placeholder expression with StoreToPrinted, and the matching _GetValue_End formats the
 * finished aggregate. In every text-cell _Conditions handler, the shared value acumulado decides
 * whether the cell prints, and only the value 1 keeps it.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Data;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;

namespace Reports
{
    /// <summary>
    /// Класс отчета.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        
        /// <summary>
        /// Fixed caption for a total line. It ignores the current row, so it prints the same text
        /// in every group.
        /// </summary>
        public void Text87__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = "TOTAL";
        }

        
        /// <summary>
        /// Caption for the GroupHeaderBand4 group total. It takes descripcionEERR from whichever
        /// sp_conBalanceClasDetPasivos row is current when the engine asks for the value.
        /// </summary>
        public void Text88__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = ToString(sender, sp_conBalanceClasDetPasivos.descripcionEERR, true);
        }

        
        /// <summary>
        /// First step of the monthly group total. The value is an expression string prefixed with
        /// "#%#" rather than a number, because the sum over GroupHeaderBand4 is not finished when
        /// this runs.
        /// </summary>
        public void Text89__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = "#%#{(Sum(GroupHeaderBand4,sp_conBalanceClasDetPasivos.saldoMes))}";
                // StoreToPrinted keeps the printed component, so the expression can later be
                // replaced with the text that Text89_GetValue_End returns.
                e.StoreToPrinted = true;
        }

        /// <summary>
        /// Second step of the total. It reads the finished sum from Text89_Sum, converts it to
        /// decimal with ChangeType, passes it through CheckExcelValue and formats it with the
        /// cell's own TextFormat. For example, a group whose rows have saldoMes 1200.50 and -200.50
        /// yields 1000, printed in Text89's format.
        /// </summary>
        public string Text89_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text89.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text89_Sum.GetValue(), typeof(decimal), true)));
        }

        
        /// <summary>
        /// Conditional style for Text90, which shows the cumulative group total. When acumulado is
        /// anything but 1, the cell gets red text, a transparent fill, Arial 8 and no border, and
        /// is then disabled so it does not print. The border is cloned before Side is set, so the
        /// change lands on a copy and not on the Border object the component held before.
        /// </summary>
        private void Text90_Conditions(object sender, EventArgs e)
        {
            // The test is "!= 1", so 0, 2 or any other value hides the cell. Only acumulado == 1
            // lets it print with its designed style.
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender,new Font("Arial", 8F),Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        
        /// <summary>
        /// Cumulative counterpart of Text89__GetValue. It uses the same placeholder-then-finish
        /// scheme, summing saldoAcumulado over the GroupHeaderBand4 group.
        /// </summary>
        public void Text90__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = "#%#{(Sum(GroupHeaderBand4,sp_conBalanceClasDetPasivos.saldoAcumulado))}";
                e.StoreToPrinted = true;
        }

        /// <summary>
        /// Formats the finished Text90_Sum. When Text90_Conditions has disabled the cell because
        /// acumulado is not 1, this text is never printed.
        /// </summary>
        public string Text90_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text90.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text90_Sum.GetValue(), typeof(decimal), true)));
        }

        
        /// <summary>
        /// Applies the same rule as Text90_Conditions to Text92: any acumulado other than 1
        /// restyles the cell red and then disables it.
        /// </summary>
        private void Text92_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender,new Font("Arial", 8F),Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        
        /// <summary>
        /// Supplies each row's saldoAcumulado as the value summed by Totals.Sum(DataBand4, this,
        /// "GetTotal29") in FooterBand4_Conditions. The method is referred to by that string, so
        /// renaming it means changing the string too.
        /// </summary>
        public void GetTotal29(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        
        /// <summary>
        /// Monthly counterpart of GetTotal29. FooterBand4_Conditions sums it over DataBand4 under
        /// the name "GetTotal30".
        /// </summary>
        public void GetTotal30(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        
        /// <summary>
        /// Hides FooterBand4 when both the cumulative and the monthly totals over DataBand4 are
        /// zero. Only the sums are tested, so offsetting rows also hide it. For example,
        /// saldoAcumulado values of 500 and -500 sum to 0, and with saldoMes 0 on both rows the
        /// footer is disabled.
        /// </summary>
        private void FooterBand4_Conditions(object sender, EventArgs e)
        {
            // Both sums must be zero. A nonzero monthly sum on its own keeps the footer visible,
            // and so does a nonzero cumulative sum on its own.
            if ((Totals.Sum(DataBand4, this, "GetTotal29") == 0) && (Totals.Sum(DataBand4, this, "GetTotal30") == 0))
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        
        /// <summary>
        /// Yields the row's saldoAcumulado, the same value as GetTotal29, for any total that names
        /// "GetTotal31".
        /// </summary>
        public void GetTotal31(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        
        /// <summary>
        /// Yields the row's saldoMes, the same value as GetTotal30, for any total that names
        /// "GetTotal32".
        /// </summary>
        public void GetTotal32(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        
        /// <summary>
        /// Fixed caption text. It does not depend on the current row.
        /// </summary>
        public void Text93__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = "TOTAL PASIVOS LARGO PLAZO";
        }

        /// <summary>
        /// Applies the acumulado rule to Text95: any value but 1 turns the text red, clears fill
        /// and border, and disables the cell.
        /// </summary>
        private void Text95_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender,new Font("Arial", 8F),Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        
        /// <summary>
        /// Monthly total over all of DataBand4, not per group as in Text89__GetValue, so it covers
        /// every row the band prints. Text96_GetValue_End finishes it from Text96_Sum.
        /// </summary>
        public void Text96__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = "#%#{(Sum(DataBand4,sp_conBalanceClasDetPasivos.saldoMes))}";
                e.StoreToPrinted = true;
        }

        /// <summary>
        /// Converts, checks and formats Text96_Sum in the same steps as Text89_GetValue_End.
        /// </summary>
        public string Text96_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text96.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text96_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Text97 holds the cumulative DataBand4 total (see Text97__GetValue), so this hides it for
        /// any acumulado other than 1.
        /// </summary>
        private void Text97_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender,new Font("Arial", 8F),Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        
        /// <summary>
        /// Cumulative total over the whole of DataBand4. The placeholder is replaced by the text
        /// that Text97_GetValue_End returns.
        /// </summary>
        public void Text97__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = "#%#{(Sum(DataBand4,sp_conBalanceClasDetPasivos.saldoAcumulado))}";
                e.StoreToPrinted = true;
        }

        /// <summary>
        /// Formats Text97_Sum after converting it to decimal and passing it through
        /// CheckExcelValue.
        /// </summary>
        public string Text97_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text97.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text97_Sum.GetValue(), typeof(decimal), true)));
        }

        
        /// <summary>
        /// GetTotal33 and GetTotal34 return the same field. They are kept apart because
        /// FooterBand5_Conditions sums one over DataBand2 and the other over DataBand4.
        /// </summary>
        public void GetTotal33(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        
        /// <summary>
        /// Supplies saldoAcumulado for the DataBand4 half of the first test in
        /// FooterBand5_Conditions.
        /// </summary>
        public void GetTotal34(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        
        /// <summary>
        /// Supplies saldoMes for the DataBand2 half of the second test in FooterBand5_Conditions.
        /// </summary>
        public void GetTotal35(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        
        /// <summary>
        /// Supplies saldoMes for the DataBand4 half of the second test in FooterBand5_Conditions.
        /// </summary>
        public void GetTotal36(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        
        /// <summary>
        /// Hides FooterBand5 when the combined cumulative total and the combined monthly total
        /// across DataBand2 and DataBand4 are both zero. Each side adds two band totals, so the
        /// bands can offset each other. For example, a DataBand2 saldoAcumulado total of 300 and a
        /// DataBand4 total of -300 give 0, and with both monthly totals at 0 the footer is
        /// disabled.
        /// </summary>
        private void FooterBand5_Conditions(object sender, EventArgs e)
        {
            // The + operator binds tighter than ==, so each parenthesised test is (sum + sum) ==
            // 0. The two results are then combined with &&.
            if ((Totals.Sum(DataBand2, this, "GetTotal33") + Totals.Sum(DataBand4, this, "GetTotal34") == 0) && (Totals.Sum(DataBand2, this, "GetTotal35") + Totals.Sum(DataBand4, this, "GetTotal36") == 0))
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        
        /// <summary>
        /// GetTotal37 to GetTotal40 supply the same per-row values as GetTotal33 to GetTotal36: two
        /// cumulative, then two monthly.
        /// </summary>
        public void GetTotal37(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        
        public void GetTotal38(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        
        public void GetTotal39(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        
        public void GetTotal40(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        
        /// <summary>
        /// Fixed caption text. It does not depend on the current row.
        /// </summary>
        public void Text98__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = "TOTAL PASIVOS";
        }

        /// <summary>
        /// Applies the acumulado rule to Text100: any value but 1 disables the cell after restyling
        /// it.
        /// </summary>
        private void Text100_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender,new Font("Arial", 8F),Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        
        /// <summary>
        /// Monthly total combining two bands. The placeholder adds the sum over DataBand2 to the
        /// sum over DataBand4, and it is backed by two separate aggregates, Text101_Sum1 and
        /// Text101_Sum2.
        /// </summary>
        public void Text101__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = "#%#{(Sum(DataBand2,sp_conBalanceClasDetPasivos.saldoMes)) + (Sum(DataBand4,sp_conBalanceClasDetPasivos.saldoMes))}";
                e.StoreToPrinted = true;
        }

        /// <summary>
        /// Adds the two finished sums as decimals before the single CheckExcelValue and format
        /// call. For example, 1500 from DataBand2 and 250 from DataBand4 print as 1750. Each sum is
        /// converted on its own, so both must convert to decimal.
        /// </summary>
        public string Text101_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text101.TextFormat.Format(CheckExcelValue(sender, ((decimal)ChangeType(Text101_Sum1.GetValue(), typeof(decimal), true)+(decimal)ChangeType(Text101_Sum2.GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Text102 shows the two-band cumulative total, so it is hidden for any acumulado other
        /// than 1.
        /// </summary>
        private void Text102_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender,new Font("Arial", 8F),Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        
        /// <summary>
        /// Cumulative two-band total. It uses the same two-step scheme as Text101__GetValue but
        /// over saldoAcumulado.
        /// </summary>
        public void Text102__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = "#%#{(Sum(DataBand2,sp_conBalanceClasDetPasivos.saldoAcumulado)) + (Sum(DataBand4,sp_conBalanceClasDetPasivos.saldoAcumulado))}";
                e.StoreToPrinted = true;
        }

        /// <summary>
        /// Adds Text102_Sum1 and Text102_Sum2 as decimals, then checks and formats the result like
        /// Text101_GetValue_End.
        /// </summary>
        public string Text102_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text102.TextFormat.Format(CheckExcelValue(sender, ((decimal)ChangeType(Text102_Sum1.GetValue(), typeof(decimal), true)+(decimal)ChangeType(Text102_Sum2.GetValue(), typeof(decimal), true))));
        }

        
        /// <summary>
        /// Grouping key for GroupHeaderBand5. A new group starts whenever EERR changes from one row
        /// to the next.
        /// </summary>
        public void GroupHeaderBand5__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.EERR;
        }

        
        /// <summary>
        /// Hides a DataBand5 row in two cases, checked in order. The first is when both balances
        /// are zero. The second is when descripcion, lower-cased, equals ToString("") lower-cased.
        /// A row with saldoMes 0 but saldoAcumulado 10 fails the first test and is hidden only if
        /// the second one matches.
        /// </summary>
        private void DataBand5_Conditions(object sender, EventArgs e)
        {
            // Both balances must be zero here. One nonzero balance sends the row on to the
            // descripcion test in the else branch.
            if ((sp_conBalanceClasDetPasivos.saldoAcumulado == 0) && (sp_conBalanceClasDetPasivos.saldoMes == 0))
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            else if (sp_conBalanceClasDetPasivos.descripcion.ToString().ToLower() == ToString("").ToLower())
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        
        /// <summary>
        /// Row filter for DataBand5. EERR is converted to decimal, and the row is kept only when
        /// the value lies in 230000..239999 with both ends included. For example, 230000 and 239999
        /// pass, while 229999 and 240000 are dropped. Rows removed here never reach
        /// DataBand5_Conditions or the totals over this band.
        /// </summary>
        public void DataBand5__GetFilter(object sender, Stimulsoft.Report.Events.StiFilterEventArgs e)
        {
                // The && short-circuits, so a value below 230000 skips the second conversion.
                e.Value = (((decimal)ChangeType(sp_conBalanceClasDetPasivos.EERR, typeof(decimal), true) >= 230000) 
                            && ((decimal)ChangeType(sp_conBalanceClasDetPasivos.EERR, typeof(decimal), true) <= 239999));
        }

        
        /// <summary>
        /// Description column for the current DataBand5 row.
        /// </summary>
        public void Text103__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = ToString(sender, sp_conBalanceClasDetPasivos.descripcion, true);
        }

        
        /// <summary>
        /// Monthly balance of the current row, passed through CheckExcelValue and formatted with
        /// Text104's own TextFormat. Unlike the totals, it needs no second step because the value
        /// is known when the row prints.
        /// </summary>
        public void Text104__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = Text104.TextFormat.Format(CheckExcelValue(sender, sp_conBalanceClasDetPasivos.saldoMes));
        }

        /// <summary>
        /// Text105 shows the row's cumulative balance, so any acumulado other than 1 disables it.
        /// </summary>
        private void Text105_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender,new Font("Arial", 8F),Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        
        /// <summary>
        /// Per-row cumulative balance, formatted the same way as Text104__GetValue. It prints only
        /// when acumulado is 1 because of Text105_Conditions.
        /// </summary>
        public void Text105__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = Text105.TextFormat.Format(CheckExcelValue(sender, sp_conBalanceClasDetPasivos.saldoAcumulado));
        }

        
        /// <summary>
        /// Account column for the current DataBand5 row.
        /// </summary>
        public void Text106__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = ToString(sender, sp_conBalanceClasDetPasivos.cuenta, true);
        }

        
        /// <summary>
        /// Supplies saldoAcumulado for the group-level zero test in GroupFooterBand5_Conditions,
        /// referred to there as "GetTotal41".
        /// </summary>
        public void GetTotal41(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        
        /// <summary>
        /// Supplies saldoMes for the same test, referred to as "GetTotal42".
        /// </summary>
        public void GetTotal42(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        
        /// <summary>
        /// Hides the footer of the GroupHeaderBand5 group when both group sums are zero. Otherwise
        /// it hides the footer when descripcionEERR of the current row, lower-cased, equals
        /// ToString("") lower-cased. The sums run over the current group only, not over a whole
        /// band as in FooterBand4_Conditions.
        /// </summary>
        private void GroupFooterBand5_Conditions(object sender, EventArgs e)
        {
            // A group whose saldoMes values are 100 and -100 and whose cumulative values sum to 0
            // passes this test and loses its footer.
            if ((Totals.Sum(GroupHeaderBand5, this, "GetTotal41") == 0) && (Totals.Sum(GroupHeaderBand5, this, "GetTotal42") == 0))
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            else if (sp_conBalanceClasDetPasivos.descripcionEERR.ToString().ToLower() == ToString("").ToLower())
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        
        /// <summary>
        /// GetTotal43 and GetTotal44 supply the same per-row values as GetTotal41 and GetTotal42
        /// for any total that names them.
        /// </summary>
        public void GetTotal43(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        
        public void GetTotal44(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        
        /// <summary>
        /// Fixed caption for the GroupHeaderBand5 total line.
        /// </summary>
        public void Text107__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = "TOTAL";
        }

        
        /// <summary>
        /// Shows descripcionEERR of the current row, the field that GroupFooterBand5_Conditions
        /// also tests.
        /// </summary>
        public void Text108__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = ToString(sender, sp_conBalanceClasDetPasivos.descripcionEERR, true);
        }

        
        /// <summary>
        /// Monthly group total over GroupHeaderBand5. The placeholder is replaced by the text that
        /// Text109_GetValue_End returns.
        /// </summary>
        public void Text109__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = "#%#{(Sum(GroupHeaderBand5,sp_conBalanceClasDetPasivos.saldoMes))}";
                e.StoreToPrinted = true;
        }

        /// <summary>
        /// Converts, checks and formats Text109_Sum.
        /// </summary>
        public string Text109_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text109.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text109_Sum.GetValue(), typeof(decimal), true)));
        }

        
        /// <summary>
        /// Text110 shows the cumulative group total, so any acumulado other than 1 restyles and
        /// disables it.
        /// </summary>
        private void Text110_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender,new Font("Arial", 8F),Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        
        /// <summary>
        /// Cumulative group total over GroupHeaderBand5, completed by Text110_GetValue_End.
        /// </summary>
        public void Text110__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = "#%#{(Sum(GroupHeaderBand5,sp_conBalanceClasDetPasivos.saldoAcumulado))}";
                e.StoreToPrinted = true;
        }

        /// <summary>
        /// Converts, checks and formats Text110_Sum.
        /// </summary>
        public string Text110_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text110.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text110_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Applies the acumulado rule to Text112: any value but 1 disables the cell after restyling
        /// it.
        /// </summary>
        private void Text112_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender,new Font("Arial", 8F),Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        
        /// <summary>
        /// Hides a row of the sp_conBalanceClasDetResultado band when both of its balances are
        /// zero. Unlike DataBand5_Conditions, there is no description test.
        /// </summary>
        private void DataBand6_Conditions(object sender, EventArgs e)
        {
            if ((sp_conBalanceClasDetResultado.saldoAcumulado == 0) && (sp_conBalanceClasDetResultado.saldoMes == 0))
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        
        /// <summary>
        /// Fixed caption text for the result section.
        /// </summary>
        public void Text126__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = "RESULTADO";
        }

        /// <summary>
        /// Text127 shows saldoAcumulado from sp_conBalanceClasDetResultado, so it is hidden for any
        /// acumulado other than 1.
        /// </summary>
        private void Text127_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender,new Font("Arial", 8F),Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = ((Stimulsoft.Base.Drawing.StiBorderSides)(Stimulsoft.Base.Drawing.StiBorderSides.None));
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        
        /// <summary>
        /// Current row's cumulative balance from the result data source, passed through
        /// CheckExcelValue and formatted with Text127's TextFormat.
        /// </summary>
        public void Text127__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                e.Value = Text127.TextFormat.Format(CheckExcelValue(sender, sp_conBalanceClasDetResultado.saldoAcumulado));
        }
    }
}
