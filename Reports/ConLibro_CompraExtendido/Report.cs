/*
 * Keeps running sums and counts over sp_conLibro_Venta rows for three bands of a Stimulsoft
 * report, and writes them into text components once each band has finished. Each band's
 * BeginRender handler resets its aggregates and blanks their texts. Its Rendering handler feeds
 * fields of the current row into those aggregates. Its EndRender handler installs the matching
 * _GetValue_End delegate, which reads the aggregate, converts it to decimal or long, passes it
 * through CheckExcelValue and applies the component's TextFormat. For a band, the handlers must
 * run in the order Begin, Rendering, End, or totals mix across groups.
 */
namespace Reports
{
    using System;
    using System.Drawing.Printing;
    using System.Data;
    using System.Windows.Forms;
    using Stimulsoft.Controls;
    using Stimulsoft.Base.Drawing;    
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Components.Table;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Graphics;
    using Stimulsoft.Report.Export;
    using Stimulsoft.Report.Print;

    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Supplies the aggregate expression for the row count of GroupHeaderBand2, with
        /// StoreToPrinted set on the printed component; the final number is written by
        /// Text31_GetValue_End once GroupHeaderBand2__EndRender installs it.
        /// </summary>
        public void Text31__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Count(GroupHeaderBand2)}";
            e.StoreToPrinted = true;
        }
        public string Text31_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Reads the count gathered by Text31_Count, converts it to long so the unboxing cast
            // matches, runs it through CheckExcelValue and formats it with Text31's TextFormat;
            // four rows fed since the last GroupHeaderBand2 BeginRender give 4.
            return Text31.TextFormat.Format(CheckExcelValue(sender, (long)ChangeType(Text31_Count.GetValue(), typeof(long), true)));
        }
        /// <summary>
        /// Group total of Exento: Text33_Sum is reset in GroupHeaderBand2__BeginRender and fed in
        /// GroupHeaderBand2__Rendering, so the figure covers one group only.
        /// </summary>
        public void Text33__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conLibro_Venta.Exento)}";
            e.StoreToPrinted = true;
        }
        public string Text33_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // The (decimal) cast needs ChangeType to have produced a decimal, because an unboxing
            // cast from another numeric type throws InvalidCastException; Exento values 10.50 and
            // 4.50 in one group give 15.00 before formatting.
            return Text33.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text33_Sum.GetValue(), typeof(decimal), true)));
        }
        /// <summary>
        /// Group total of monto_adicional, built the same way as Text33: the expression is given
        /// here, and the value comes from Text60_Sum via Text60_GetValue_End.
        /// </summary>
        public void Text60__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conLibro_Venta.monto_adicional)}";
            e.StoreToPrinted = true;
        }
        public string Text60_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text60.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text60_Sum.GetValue(), typeof(decimal), true)));
        }
        /// <summary>
        /// Group total of iva_ret, read back from Text62_Sum.
        /// </summary>
        public void Text62__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conLibro_Venta.iva_ret)}";
            e.StoreToPrinted = true;
        }
        public string Text62_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text62.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text62_Sum.GetValue(), typeof(decimal), true)));
        }
        /// <summary>
        /// Group total of imp_especifico, read back from Text63_Sum.
        /// </summary>
        public void Text63__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conLibro_Venta.imp_especifico)}";
            e.StoreToPrinted = true;
        }
        public string Text63_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text63.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text63_Sum.GetValue(), typeof(decimal), true)));
        }
        public void Text64__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Unlike the other group totals, this expression names GroupHeaderBand2 as its scope;
            // the displayed value still comes from Text64_Sum, which the GroupHeaderBand2 handlers
            // reset and feed.
            e.Value = "#%#{Sum(GroupHeaderBand2,sp_conLibro_Venta.iva_rec)}";
            e.StoreToPrinted = true;
        }
        public string Text64_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text64.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text64_Sum.GetValue(), typeof(decimal), true)));
        }
        /// <summary>
        /// The DataBand1 totals (Text75 to Text83 and Text85) are reset only in
        /// DataBand1__BeginRender. Each therefore covers every row fed since that band began, not a
        /// single group.
        /// </summary>
        public void Text75__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand1,sp_conLibro_Venta.Total)}";
            e.StoreToPrinted = true;
        }
        public string Text75_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Rows with Total 100, 250 and 50 in one DataBand1 render leave Text75_Sum at 400,
            // which this method converts and formats.
            return Text75.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text75_Sum.GetValue(), typeof(decimal), true)));
        }
        public void Text76__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand1,sp_conLibro_Venta.Iva)}";
            e.StoreToPrinted = true;
        }
        public string Text76_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text76.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text76_Sum.GetValue(), typeof(decimal), true)));
        }
        /// <summary>
        /// Sums the same Exento field as Text33, but over DataBand1 instead of one GroupHeaderBand2
        /// group.
        /// </summary>
        public void Text77__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand1,sp_conLibro_Venta.Exento)}";
            e.StoreToPrinted = true;
        }
        public string Text77_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text77.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text77_Sum.GetValue(), typeof(decimal), true)));
        }
        /// <summary>
        /// Neto over DataBand1; the group-level Neto sum, Text35_Sum, is reset and fed in the
        /// GroupHeaderBand2 handlers instead.
        /// </summary>
        public void Text78__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand1,sp_conLibro_Venta.Neto)}";
            e.StoreToPrinted = true;
        }
        public string Text78_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text78.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text78_Sum.GetValue(), typeof(decimal), true)));
        }
        public void Text80__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand1,sp_conLibro_Venta.monto_adicional)}";
            e.StoreToPrinted = true;
        }
        public string Text80_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text80.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text80_Sum.GetValue(), typeof(decimal), true)));
        }
        public void Text81__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand1,sp_conLibro_Venta.imp_especifico)}";
            e.StoreToPrinted = true;
        }
        public string Text81_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text81.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text81_Sum.GetValue(), typeof(decimal), true)));
        }
        public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand1,sp_conLibro_Venta.iva_ret)}";
            e.StoreToPrinted = true;
        }
        public string Text82_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text82.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text82_Sum.GetValue(), typeof(decimal), true)));
        }
        public void Text83__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand1,sp_conLibro_Venta.iva_rec)}";
            e.StoreToPrinted = true;
        }
        public string Text83_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text83.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text83_Sum.GetValue(), typeof(decimal), true)));
        }
        public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Fixed caption text with a trailing line break. No aggregate backs it, so
            // StoreToPrinted is not set and none of the band handlers below reset or update
            // Text84.
            e.Value = "TOTAL COMPRAS\r\n";
        }
        public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Row count over DataBand1, kept by Text85_Count.
            e.Value = "#%#{Count(DataBand1)}";
            e.StoreToPrinted = true;
        }
        public string Text85_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converted to long because Text85_Count is a count aggregate, matching the path in
            // Text31_GetValue_End.
            return Text85.TextFormat.Format(CheckExcelValue(sender, (long)ChangeType(Text85_Count.GetValue(), typeof(long), true)));
        }

        #region Events Handlers
        /// <summary>
        /// Resets the eight GroupHeaderBand1 aggregates and blanks their texts when the band
        /// starts, so each group begins from zero; without Init, sums from the previous group would
        /// carry into the next.
        /// </summary>
        public void GroupHeaderBand1__BeginRender(object sender, System.EventArgs e)
        {
            Text34_Sum.Init();
            Text34.TextValue = "";
            Text65_Sum.Init();
            Text65.TextValue = "";
            Text66_Sum.Init();
            Text66.TextValue = "";
            Text68_Sum.Init();
            Text68.TextValue = "";
            Text69_Sum.Init();
            Text69.TextValue = "";
            Text70_Sum.Init();
            Text70.TextValue = "";
            Text71_Sum.Init();
            Text71.TextValue = "";
            Text72_Sum.Init();
            Text72.TextValue = "";
        }
        public void GroupHeaderBand2__BeginRender(object sender, System.EventArgs e)
        {
            // Resets the GroupHeaderBand2 aggregates, including the row counter Text31_Count.
            // Text35, Text39 and Text45 are reset here too and are fed in
            // GroupHeaderBand2__Rendering.
            Text35_Sum.Init();
            Text35.TextValue = "";
            Text39_Sum.Init();
            Text39.TextValue = "";
            Text45_Sum.Init();
            Text45.TextValue = "";
            Text31_Count.Init();
            Text31.TextValue = "";
            Text33_Sum.Init();
            Text33.TextValue = "";
            Text60_Sum.Init();
            Text60.TextValue = "";
            Text62_Sum.Init();
            Text62.TextValue = "";
            Text63_Sum.Init();
            Text63.TextValue = "";
            Text64_Sum.Init();
            Text64.TextValue = "";
        }
        public void DataBand1__BeginRender(object sender, System.EventArgs e)
        {
            // Resets the DataBand1 totals and the Text85 row count, which then accumulate over
            // every row fed until the next DataBand1 BeginRender.
            Text75_Sum.Init();
            Text75.TextValue = "";
            Text76_Sum.Init();
            Text76.TextValue = "";
            Text77_Sum.Init();
            Text77.TextValue = "";
            Text78_Sum.Init();
            Text78.TextValue = "";
            Text80_Sum.Init();
            Text80.TextValue = "";
            Text81_Sum.Init();
            Text81.TextValue = "";
            Text82_Sum.Init();
            Text82.TextValue = "";
            Text83_Sum.Init();
            Text83.TextValue = "";
            Text85_Count.Init();
            Text85.TextValue = "";
        }
        public void GroupHeaderBand1__EndRender(object sender, System.EventArgs e)
        {
            // Once GroupHeaderBand1 has finished, supplies each total's final text through its
            // _End delegate. The delegates read the aggregates as they stand at that point, so
            // this handler must follow every Rendering call for the group.
            Text34.SetText(new Stimulsoft.Report.Components.StiGetValue(Text34_GetValue_End));
            Text72.SetText(new Stimulsoft.Report.Components.StiGetValue(Text72_GetValue_End));
            Text71.SetText(new Stimulsoft.Report.Components.StiGetValue(Text71_GetValue_End));
            Text70.SetText(new Stimulsoft.Report.Components.StiGetValue(Text70_GetValue_End));
            Text69.SetText(new Stimulsoft.Report.Components.StiGetValue(Text69_GetValue_End));
            Text68.SetText(new Stimulsoft.Report.Components.StiGetValue(Text68_GetValue_End));
            Text66.SetText(new Stimulsoft.Report.Components.StiGetValue(Text66_GetValue_End));
            Text65.SetText(new Stimulsoft.Report.Components.StiGetValue(Text65_GetValue_End));
        }
        public void GroupHeaderBand2__EndRender(object sender, System.EventArgs e)
        {
            // Finishing step for GroupHeaderBand2: the group sums and the Text31 count take their
            // formatted values from the aggregates filled since the band's BeginRender.
            Text35.SetText(new Stimulsoft.Report.Components.StiGetValue(Text35_GetValue_End));
            Text64.SetText(new Stimulsoft.Report.Components.StiGetValue(Text64_GetValue_End));
            Text63.SetText(new Stimulsoft.Report.Components.StiGetValue(Text63_GetValue_End));
            Text62.SetText(new Stimulsoft.Report.Components.StiGetValue(Text62_GetValue_End));
            Text60.SetText(new Stimulsoft.Report.Components.StiGetValue(Text60_GetValue_End));
            Text33.SetText(new Stimulsoft.Report.Components.StiGetValue(Text33_GetValue_End));
            Text31.SetText(new Stimulsoft.Report.Components.StiGetValue(Text31_GetValue_End));
            Text45.SetText(new Stimulsoft.Report.Components.StiGetValue(Text45_GetValue_End));
            Text39.SetText(new Stimulsoft.Report.Components.StiGetValue(Text39_GetValue_End));
        }
        public void DataBand1__EndRender(object sender, System.EventArgs e)
        {
            // Writes the DataBand1 totals and the Text85 row count once the band ends.
            Text75.SetText(new Stimulsoft.Report.Components.StiGetValue(Text75_GetValue_End));
            Text85.SetText(new Stimulsoft.Report.Components.StiGetValue(Text85_GetValue_End));
            Text83.SetText(new Stimulsoft.Report.Components.StiGetValue(Text83_GetValue_End));
            Text82.SetText(new Stimulsoft.Report.Components.StiGetValue(Text82_GetValue_End));
            Text81.SetText(new Stimulsoft.Report.Components.StiGetValue(Text81_GetValue_End));
            Text80.SetText(new Stimulsoft.Report.Components.StiGetValue(Text80_GetValue_End));
            Text78.SetText(new Stimulsoft.Report.Components.StiGetValue(Text78_GetValue_End));
            Text77.SetText(new Stimulsoft.Report.Components.StiGetValue(Text77_GetValue_End));
            Text76.SetText(new Stimulsoft.Report.Components.StiGetValue(Text76_GetValue_End));
        }
        public void GroupHeaderBand1__Rendering(object sender, System.EventArgs e)
        {
            // Feeds one field of the current sp_conLibro_Venta row into each GroupHeaderBand1
            // aggregate. Each aggregate always takes the same field, so swapping a pair would show
            // one column's total under another.
            Text34_Sum.CalcItem(sp_conLibro_Venta.Neto);
            Text65_Sum.CalcItem(sp_conLibro_Venta.Iva);
            Text66_Sum.CalcItem(sp_conLibro_Venta.Total);
            Text68_Sum.CalcItem(sp_conLibro_Venta.Exento);
            Text69_Sum.CalcItem(sp_conLibro_Venta.monto_adicional);
            Text70_Sum.CalcItem(sp_conLibro_Venta.iva_ret);
            Text71_Sum.CalcItem(sp_conLibro_Venta.imp_especifico);
            Text72_Sum.CalcItem(sp_conLibro_Venta.iva_rec);
        }
        public void GroupHeaderBand2__Rendering(object sender, System.EventArgs e)
        {
            // Feeds the current row into the GroupHeaderBand2 aggregates, one field per sum.
            Text35_Sum.CalcItem(sp_conLibro_Venta.Neto);
            Text39_Sum.CalcItem(sp_conLibro_Venta.Iva);
            Text45_Sum.CalcItem(sp_conLibro_Venta.Total);
            // A count ignores the value passed, so null is enough; each call adds one.
            Text31_Count.CalcItem(null);
            Text33_Sum.CalcItem(sp_conLibro_Venta.Exento);
            Text60_Sum.CalcItem(sp_conLibro_Venta.monto_adicional);
            Text62_Sum.CalcItem(sp_conLibro_Venta.iva_ret);
            Text63_Sum.CalcItem(sp_conLibro_Venta.imp_especifico);
            Text64_Sum.CalcItem(sp_conLibro_Venta.iva_rec);
        }
        public void DataBand1__Rendering(object sender, System.EventArgs e)
        {
            // The field each aggregate takes here must agree with the field in its __GetValue
            // expression above; for example, Text78 shows Sum(DataBand1,sp_conLibro_Venta.Neto),
            // and Text78_Sum is fed Neto.
            Text75_Sum.CalcItem(sp_conLibro_Venta.Total);
            Text76_Sum.CalcItem(sp_conLibro_Venta.Iva);
            Text77_Sum.CalcItem(sp_conLibro_Venta.Exento);
            Text78_Sum.CalcItem(sp_conLibro_Venta.Neto);
            Text80_Sum.CalcItem(sp_conLibro_Venta.monto_adicional);
            Text81_Sum.CalcItem(sp_conLibro_Venta.imp_especifico);
            Text82_Sum.CalcItem(sp_conLibro_Venta.iva_ret);
            Text83_Sum.CalcItem(sp_conLibro_Venta.iva_rec);
            // After 12 rows in DataBand1, Text85_Count holds 12, which Text85_GetValue_End
            // converts to long and formats.
            Text85_Count.CalcItem(null);
        }
        public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e)
        {
            // When ReportWordsToEnd finishes, sets the final text of Text26 and Text12 through
            // their _End delegates, using the same deferred pattern as the band totals.
            Text26.SetText(new Stimulsoft.Report.Components.StiGetValue(Text26_GetValue_End));
            Text12.SetText(new Stimulsoft.Report.Components.StiGetValue(Text12_GetValue_End));
        }
        #endregion Events Handlers
    }
}
