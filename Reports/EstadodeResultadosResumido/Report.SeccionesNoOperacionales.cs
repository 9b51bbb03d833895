/*
 * Supplies the Stimulsoft event handlers for the non-operating sections of the summarized income
 * statement: row filters, group keys, row texts and fixed captions, and the group, section and
 * pre-tax totals. Each total works in two phases. Its _GetValue handler prints a "#%#{...}" marker
 * with StoreToPrinted set, and the band's EndRender handler then attaches the matching
 * _GetValue_End through SetText. That method reads accumulators that the Rendering handlers feed
 * row by row and the BeginRender handlers reset, converts each one to decimal, and formats the
 * result.
 */
using System;
using Stimulsoft.Report;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Events;

namespace Reports
{
    /// <summary>
    /// The handlers of the non-operating sections (DataBand3, DataBand2) that no piece holds, written from their
    /// DataBand1 siblings, and the group and section totals whose accumulators, resets and SetText calls Report.TipoTotal5YRender.cs
    /// holds: each total prints a
    /// placeholder that its _GetValue_End replaces once the band has ended, like Text98 and Text54.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Group subtotal of saldoMes for GroupHeaderBand2. GroupHeaderBand2__BeginRender resets
        /// Text28_Sum for each group, and GroupHeaderBand2__Rendering feeds it one row at a time.
        /// </summary>
        public void Text28__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand2,sp_conEstadoResultadoResumido.saldoMes)}";
            e.StoreToPrinted = true;
        }

        public string Text28_GetValue_End(StiComponent sender)
        {
            // The accumulator value is converted to decimal before it goes through CheckExcelValue
            // and Text28's format. For example, rows of 120 and -20 in one group leave Text28_Sum
            // at 100, and 100 is what gets formatted.
            return Text28.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text28_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text29__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand2,sp_conEstadoResultadoResumido.saldoAcumulado)}";
            e.StoreToPrinted = true;
        }

        public string Text29_GetValue_End(StiComponent sender)
        {
            return Text29.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text29_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Same pattern as Text28, but for GroupHeaderBand3, using Text38_Sum and Text39_Sum.
        /// </summary>
        public void Text38__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conEstadoResultadoResumido.saldoMes)}";
            e.StoreToPrinted = true;
        }

        public string Text38_GetValue_End(StiComponent sender)
        {
            return Text38.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text38_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text39__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conEstadoResultadoResumido.saldoAcumulado)}";
            e.StoreToPrinted = true;
        }

        public string Text39_GetValue_End(StiComponent sender)
        {
            return Text39.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text39_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// The non-operating subtotal spans two bands. DataBand2 feeds Sum1 and DataBand3 feeds
        /// Sum2, and each band resets only its own partial in its BeginRender.
        /// </summary>
        public void Text123__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand2,sp_conEstadoResultadoResumido.saldoMes) + Sum(DataBand3,sp_conEstadoResultadoResumido.saldoMes)}";
            e.StoreToPrinted = true;
        }

        public string Text123_GetValue_End(StiComponent sender)
        {
            // Partials of 40 from DataBand2 and -15 from DataBand3 give 25. Each partial is
            // converted to decimal before the addition.
            return Text123.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text123_Sum1.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text123_Sum2.GetValue(), typeof(decimal), true)));
        }

        public void Text124__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand2,sp_conEstadoResultadoResumido.saldoAcumulado) + Sum(DataBand3,sp_conEstadoResultadoResumido.saldoAcumulado)}";
            e.StoreToPrinted = true;
        }

        public string Text124_GetValue_End(StiComponent sender)
        {
            return Text124.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text124_Sum1.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text124_Sum2.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// The pre-tax result adds DataBand1, DataBand2 and DataBand3 only. DataBand4, which holds
        /// total type 5, has no partial here.
        /// </summary>
        public void Text103__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand1,sp_conEstadoResultadoResumido.saldoMes) + Sum(DataBand2,sp_conEstadoResultadoResumido.saldoMes) + Sum(DataBand3,sp_conEstadoResultadoResumido.saldoMes)}";
            e.StoreToPrinted = true;
        }

        public string Text103_GetValue_End(StiComponent sender)
        {
            // Partials of 500, 40 and -15 give 525. Text103_Sum1, Text103_Sum2 and Text103_Sum3
            // are reset by the BeginRender handlers of DataBand1, DataBand2 and DataBand3
            // respectively.
            return Text103.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text103_Sum1.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text103_Sum2.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text103_Sum3.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Accumulated-balance counterpart of Text103. It is resolved by Text104_GetValue_End,
        /// which DataBand1__EndRender, DataBand2__EndRender and DataBand3__EndRender attach.
        /// </summary>
        public void Text104__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand1,sp_conEstadoResultadoResumido.saldoAcumulado) + Sum(DataBand2,sp_conEstadoResultadoResumido.saldoAcumulado) + Sum(DataBand3,sp_conEstadoResultadoResumido.saldoAcumulado)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// The group key is codTipoTotal, so a new group starts each time the total type changes
        /// between consecutive rows.
        /// </summary>
        public void GroupHeaderBand2__GetValue(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conEstadoResultadoResumido.codTipoTotal;
        }

        public void DataBand3__GetFilter(object sender, StiFilterEventArgs e)
        {
            // Non-operating income: total type 3 (DataBand1 takes 1 and 2, DataBand4 takes 5).
            e.Value = (decimal)ChangeType(sp_conEstadoResultadoResumido.codTipoTotal, typeof(decimal), true) == 3;
        }

        public void DataBand2__GetFilter(object sender, StiFilterEventArgs e)
        {
            // Non-operating expenses: total type 4.
            e.Value = (decimal)ChangeType(sp_conEstadoResultadoResumido.codTipoTotal, typeof(decimal), true) == 4;
        }

        public void Text33__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "TOTAL";
        }

        public void Text34__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Per-row description. It is passed through the report's ToString with the sender, the
            // same way as the description in the DataBand4 rows.
            e.Value = ToString(sender, sp_conEstadoResultadoResumido.descripcionER, true);
        }

        public void Text35__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Row amounts are formatted directly from the current record. Nothing is accumulated
            // here; the totals come from the _Sum accumulators.
            e.Value = Text35.TextFormat.Format(CheckExcelValue(sender, sp_conEstadoResultadoResumido.saldoMes));
        }

        public void Text36__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = Text36.TextFormat.Format(CheckExcelValue(sender, sp_conEstadoResultadoResumido.saldoAcumulado));
        }

        public void Text37__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conEstadoResultadoResumido.descTipoTotal, true);
        }

        public void Text16__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "TOTAL";
        }

        public void Text17__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conEstadoResultadoResumido.descripcionER, true);
        }

        public void Text18__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Counterpart of Text35 for the other non-operating band. It uses Text18's own format.
            e.Value = Text18.TextFormat.Format(CheckExcelValue(sender, sp_conEstadoResultadoResumido.saldoMes));
        }

        public void Text19__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = Text19.TextFormat.Format(CheckExcelValue(sender, sp_conEstadoResultadoResumido.saldoAcumulado));
        }

        public void Text26__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conEstadoResultadoResumido.descTipoTotal, true);
        }

        public void Text122__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Fixed caption placed beside the Text123 and Text124 combined subtotals.
            e.Value = "TOTAL RESULTADO NO OPERACIONAL O FUERA DE EXP.";
        }

        public void Text102__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Fixed caption placed beside the Text103 and Text104 pre-tax totals.
            e.Value = "RESULTADO ANTES DE IMPUESTO A LA RENTA";
        }
    }
}
