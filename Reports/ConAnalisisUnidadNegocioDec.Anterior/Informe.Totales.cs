/*
 * Keeps the debe and haber totals of a Stimulsoft report built on the sp_conAnalisisUnidad data
 * source. For each band, a BeginRender handler calls Init on that band's sum services and blanks
 * their text cells. A Rendering handler then feeds the current row's haber and debe into those
 * services. Finally, an EndRender handler gives each cell a delegate that formats the finished
 * total. The steps must run in that order, or one group's totals would carry into the next. Cells
 * with a Sum1/Sum2 pair print haber minus debe, and cells with a single Sum print one column.
 */
namespace Reports
{
    using System;
    using System.Drawing.Printing;
    using System.Windows.Forms;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;

    public partial class Informe : StiReport
    {
        #region Fields
        /// <summary>
        /// Text fields with no sum service beside them, such as this one, Text50, Text48 and
        /// Text87, are not fed by any Rendering handler here.
        /// </summary>
        public StiText Text111;
        public StiText Text117;
        /// <summary>
        /// A cell with _Sum1 and _Sum2 prints a balance: every Sum1 collects haber and every Sum2
        /// collects debe, and the end delegates shown subtract Sum2 from Sum1. A cell with a single
        /// _Sum collects one column only.
        /// </summary>
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text117_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text117_Sum2;
        public StiText Text119;
        /// <summary>
        /// Text119 and Text120 are reset in GroupHeaderBand6__BeginRender but accumulated in
        /// GroupHeaderBand5__Rendering, so they hold every row the latter adds between two resets
        /// by the former.
        /// </summary>
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text119_Sum;
        public StiText Text120;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text120_Sum;
        public StiText Text131;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text131_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text131_Sum2;
        public StiText Text132;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text132_Sum;
        public StiText Text133;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text133_Sum;
        public StiText Text137;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text137_Sum;
        public StiText Text138;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text138_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text138_Sum2;
        public StiText Text139;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text139_Sum;
        public StiText Text50;
        public StiText Text74;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text74_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text74_Sum2;
        public StiText Text71;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text71_Sum;
        public StiText Text72;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text72_Sum;
        public StiText Text33;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text33_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text33_Sum2;
        public StiText Text31;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text31_Sum;
        public StiText Text32;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text32_Sum;
        public StiText Text77;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text77_Sum;
        public StiText Text78;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text78_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text78_Sum2;
        public StiText Text76;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text76_Sum;
        public StiText Text48;
        /// <summary>
        /// GroupHeaderBand2 and DataBand1 are the only bands held as fields among these; each has
        /// its own begin, rendering and end handlers below.
        /// </summary>
        public StiGroupHeaderBand GroupHeaderBand2;
        public StiText Text11;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text11_Sum;
        public StiText Text12;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text12_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text12_Sum2;
        public StiText Text10;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text10_Sum;
        public StiDataBand DataBand1;
        public StiText Text67;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text67_Sum;
        public StiText Text68;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text68_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text68_Sum2;
        public StiText Text66;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text66_Sum;
        public StiText Text87;
        public StiText Text85;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text85_Sum;
        public StiText Text86;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text86_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text86_Sum2;
        public StiText Text84;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text84_Sum;

        /// <summary>
        /// Source of the current row. Every Rendering handler reads its debe and haber at the
        /// moment it runs, so each total reflects the row the source is positioned on when the
        /// handler fires.
        /// </summary>
        public sp_conAnalisisUnidadDataSource sp_conAnalisisUnidad;
        #endregion
        #region Cells Expressions

        /// <summary>
        /// Builds the GroupHeaderBand2 balance by converting both accumulators to decimal and
        /// subtracting debe from haber. For example, haber 500 and debe 320 give 180, and haber 100
        /// and debe 250 give -150. The result passes through CheckExcelValue and then the cell's
        /// TextFormat.
        /// </summary>
        public string Text68_GetValue_End(StiComponent sender)
        {
            return (string)Text68.TextFormat.Format(base.CheckExcelValue(sender, (((decimal)(StiReport.ChangeType((Text68_Sum1).GetValue(), typeof(decimal), true))) - ((decimal)(StiReport.ChangeType((Text68_Sum2).GetValue(), typeof(decimal), true))))));
        }

        public void Text66__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The Sum expression is a placeholder. StoreToPrinted keeps it on the printed copy, so
            // the delegate set in GroupHeaderBand2__EndRender can supply the real figure later.
            e.Value = "#%#{Sum(GroupHeaderBand2,sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }


        /// <summary>
        /// Returns the debe total that Text66_Sum has gathered since the last
        /// GroupHeaderBand2__BeginRender, converted to decimal and formatted.
        /// </summary>
        public string Text66_GetValue_End(StiComponent sender)
        {
            return (string)Text66.TextFormat.Format(base.CheckExcelValue(sender, (decimal)StiReport.ChangeType((Text66_Sum).GetValue(), typeof(decimal), true)));
        }

        public void Text87__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // A fixed caption rather than a total, yet it goes through CheckExcelValue and the
            // cell format just like the numeric cells.
            e.Value = Text87.TextFormat.Format(base.CheckExcelValue(sender, "Total General"));
        }

        public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Placeholder for the DataBand1 haber total. Text85_GetValue_End produces the printed
            // value once DataBand1__EndRender has set it as the cell's delegate.
            e.Value = "#%#{Sum(DataBand1,sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted = true;
        }


        public string Text85_GetValue_End(StiComponent sender)
        {
            // Reads Text85_Sum, which DataBand1__Rendering feeds with haber on each call, and
            // formats it as a decimal.
            return (string)Text85.TextFormat.Format(base.CheckExcelValue(sender, (decimal)StiReport.ChangeType((Text85_Sum).GetValue(), typeof(decimal), true)));
        }

        public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Unlike its neighbours, this expression names no band. The printed figure still comes
            // from Text86_Sum1 and Text86_Sum2, and DataBand1__BeginRender resets both of them.
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }


        public string Text86_GetValue_End(StiComponent sender)
        {
            // The same haber-minus-debe balance as Text68, but over the DataBand1 accumulators.
            // For example, haber 1200 and debe 1200 print 0, and haber 900 and debe 1000 print
            // -100.
            return (string)Text86.TextFormat.Format(base.CheckExcelValue(sender, (((decimal)(StiReport.ChangeType((Text86_Sum1).GetValue(), typeof(decimal), true))) - ((decimal)(StiReport.ChangeType((Text86_Sum2).GetValue(), typeof(decimal), true))))));
        }

        public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Placeholder for the DataBand1 debe total, replaced through Text84_GetValue_End.
            e.Value = "#%#{Sum(DataBand1,sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }


        public string Text84_GetValue_End(StiComponent sender)
        {
            // Formats the debe total that DataBand1__Rendering adds to Text84_Sum.
            return (string)Text84.TextFormat.Format(base.CheckExcelValue(sender, (decimal)StiReport.ChangeType((Text84_Sum).GetValue(), typeof(decimal), true)));
        }
        #endregion
        #region Handlers
        /// <summary>
        /// Resets six cells and their eight services, including Text119 and Text120, which
        /// GroupHeaderBand5__Rendering feeds. Without this reset, each new group would add onto the
        /// previous group's totals.
        /// </summary>
        public void GroupHeaderBand6__BeginRender(object sender, EventArgs e)
        {
            Text117_Sum1.Init();
            Text117.TextValue = "";
            Text117_Sum2.Init();
            Text117.TextValue = "";
            Text119_Sum.Init();
            Text119.TextValue = "";
            Text120_Sum.Init();
            Text120.TextValue = "";
            Text131_Sum1.Init();
            Text131.TextValue = "";
            Text131_Sum2.Init();
            Text131.TextValue = "";
            Text132_Sum.Init();
            Text132.TextValue = "";
            Text133_Sum.Init();
            Text133.TextValue = "";
        }

        /// <summary>
        /// Resets the services that DataBand2__Rendering fills, so DataBand2's totals start fresh
        /// each time this handler runs.
        /// </summary>
        public void DataBand2__BeginRender(object sender, EventArgs e)
        {
            Text138_Sum1.Init();
            Text138.TextValue = "";
            Text138_Sum2.Init();
            Text138.TextValue = "";
            Text139_Sum.Init();
            Text139.TextValue = "";
            Text137_Sum.Init();
            Text137.TextValue = "";
        }

        /// <summary>
        /// Resets Text74's balance pair and the single-column Text71 and Text72 before
        /// GroupHeaderBand3__Rendering adds rows.
        /// </summary>
        public void GroupHeaderBand3__BeginRender(object sender, EventArgs e)
        {
            Text74_Sum1.Init();
            Text74.TextValue = "";
            Text74_Sum2.Init();
            Text74.TextValue = "";
            Text71_Sum.Init();
            Text71.TextValue = "";
            Text72_Sum.Init();
            Text72.TextValue = "";
        }

        /// <summary>
        /// Resets the GroupHeaderBand1 totals: Text33 as a balance, and Text31 and Text32 as single
        /// columns.
        /// </summary>
        public void GroupHeaderBand1__BeginRender(object sender, EventArgs e)
        {
            Text33_Sum1.Init();
            Text33.TextValue = "";
            Text33_Sum2.Init();
            Text33.TextValue = "";
            Text31_Sum.Init();
            Text31.TextValue = "";
            Text32_Sum.Init();
            Text32.TextValue = "";
        }

        /// <summary>
        /// Follows the same reset pattern: Text78 uses two services for a balance, while Text77 and
        /// Text76 use one each.
        /// </summary>
        public void Datasp_conAnalisisCtaCte__BeginRender(object sender, EventArgs e)
        {
            Text77_Sum.Init();
            Text77.TextValue = "";
            Text78_Sum1.Init();
            Text78.TextValue = "";
            Text78_Sum2.Init();
            Text78.TextValue = "";
            Text76_Sum.Init();
            Text76.TextValue = "";
        }

        /// <summary>
        /// Resets Text12's balance pair together with Text11 and Text10, which
        /// GroupHeaderBand4__Rendering feeds with haber and debe respectively.
        /// </summary>
        public void GroupHeaderBand4__BeginRender(object sender, EventArgs e)
        {
            Text11_Sum.Init();
            Text11.TextValue = "";
            Text12_Sum1.Init();
            Text12.TextValue = "";
            Text12_Sum2.Init();
            Text12.TextValue = "";
            Text10_Sum.Init();
            Text10.TextValue = "";
        }

        /// <summary>
        /// Resets the three GroupHeaderBand2 cells whose values Text66_GetValue_End and
        /// Text68_GetValue_End later compute.
        /// </summary>
        public void GroupHeaderBand2__BeginRender(object sender, EventArgs e)
        {
            Text67_Sum.Init();
            Text67.TextValue = "";
            Text68_Sum1.Init();
            Text68.TextValue = "";
            Text68_Sum2.Init();
            Text68.TextValue = "";
            Text66_Sum.Init();
            Text66.TextValue = "";
        }

        /// <summary>
        /// Resets the DataBand1 services read by Text84, Text85 and Text86 when they print.
        /// </summary>
        public void DataBand1__BeginRender(object sender, EventArgs e)
        {
            Text85_Sum.Init();
            Text85.TextValue = "";
            Text86_Sum1.Init();
            Text86.TextValue = "";
            Text86_Sum2.Init();
            Text86.TextValue = "";
            Text84_Sum.Init();
            Text84.TextValue = "";
        }

        /// <summary>
        /// Each SetText hands the cell a delegate instead of a string. The text is therefore
        /// computed from the sums when the engine calls the delegate, not when this handler runs.
        /// </summary>
        public void GroupHeaderBand6__EndRender(object sender, EventArgs e)
        {
            // Text119 and Text120 receive their delegates here, although their services are fed by
            // GroupHeaderBand5__Rendering.
            Text117.SetText(new StiGetValue(Text117_GetValue_End));
            Text133.SetText(new StiGetValue(Text133_GetValue_End));
            Text132.SetText(new StiGetValue(Text132_GetValue_End));
            Text131.SetText(new StiGetValue(Text131_GetValue_End));
            Text120.SetText(new StiGetValue(Text120_GetValue_End));
            Text119.SetText(new StiGetValue(Text119_GetValue_End));
        }

        public void DataBand2__EndRender(object sender, EventArgs e)
        {
            // Gives the DataBand2 cells their delegates once that band's rows have been added.
            Text138.SetText(new StiGetValue(Text138_GetValue_End));
            Text139.SetText(new StiGetValue(Text139_GetValue_End));
            Text137.SetText(new StiGetValue(Text137_GetValue_End));
        }

        public void GroupHeaderBand3__EndRender(object sender, EventArgs e)
        {
            // The order of these SetText calls does not affect the values, because each delegate
            // reads only its own services.
            Text74.SetText(new StiGetValue(Text74_GetValue_End));
            Text72.SetText(new StiGetValue(Text72_GetValue_End));
            Text71.SetText(new StiGetValue(Text71_GetValue_End));
        }

        public void GroupHeaderBand1__EndRender(object sender, EventArgs e)
        {
            // Hands the GroupHeaderBand1 cells their end delegates, which read Text31_Sum,
            // Text32_Sum and the Text33 pair.
            Text33.SetText(new StiGetValue(Text33_GetValue_End));
            Text32.SetText(new StiGetValue(Text32_GetValue_End));
            Text31.SetText(new StiGetValue(Text31_GetValue_End));
        }

        public void Datasp_conAnalisisCtaCte__EndRender(object sender, EventArgs e)
        {
            // Hands the Datasp_conAnalisisCtaCte cells their end delegates, which read the
            // services reset in the matching BeginRender.
            Text77.SetText(new StiGetValue(Text77_GetValue_End));
            Text76.SetText(new StiGetValue(Text76_GetValue_End));
            Text78.SetText(new StiGetValue(Text78_GetValue_End));
        }

        public void GroupHeaderBand4__EndRender(object sender, EventArgs e)
        {
            // Hands the GroupHeaderBand4 cells their end delegates.
            Text11.SetText(new StiGetValue(Text11_GetValue_End));
            Text10.SetText(new StiGetValue(Text10_GetValue_End));
            Text12.SetText(new StiGetValue(Text12_GetValue_End));
        }

        public void GroupHeaderBand2__EndRender(object sender, EventArgs e)
        {
            // Text66 and Text68 get the delegates shown above; Text68's delegate prints haber
            // minus debe.
            Text67.SetText(new StiGetValue(Text67_GetValue_End));
            Text66.SetText(new StiGetValue(Text66_GetValue_End));
            Text68.SetText(new StiGetValue(Text68_GetValue_End));
        }

        public void DataBand1__EndRender(object sender, EventArgs e)
        {
            // Text85 prints haber, Text84 prints debe, and Text86 prints their difference.
            Text85.SetText(new StiGetValue(Text85_GetValue_End));
            Text84.SetText(new StiGetValue(Text84_GetValue_End));
            Text86.SetText(new StiGetValue(Text86_GetValue_End));
        }

        /// <summary>
        /// Text117 and Text131 take both columns and print a balance; Text132 and Text133 take a
        /// single column each.
        /// </summary>
        public void GroupHeaderBand6__Rendering(object sender, EventArgs e)
        {
            Text117_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
            Text117_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
            Text131_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
            Text131_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
            Text132_Sum.CalcItem(sp_conAnalisisUnidad.debe);
            Text133_Sum.CalcItem(sp_conAnalisisUnidad.haber);
        }

        public void GroupHeaderBand5__Rendering(object sender, EventArgs e)
        {
            // Only debe goes to Text119 and only haber goes to Text120. Both services are reset in
            // GroupHeaderBand6__BeginRender.
            Text119_Sum.CalcItem(sp_conAnalisisUnidad.debe);
            Text120_Sum.CalcItem(sp_conAnalisisUnidad.haber);
        }

        /// <summary>
        /// Text138 takes both columns for a balance. Text139 sums only debe and Text137 only haber.
        /// </summary>
        public void DataBand2__Rendering(object sender, EventArgs e)
        {
            Text138_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
            Text138_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
            Text139_Sum.CalcItem(sp_conAnalisisUnidad.debe);
            Text137_Sum.CalcItem(sp_conAnalisisUnidad.haber);
        }

        public void GroupHeaderBand3__Rendering(object sender, EventArgs e)
        {
            // Each CalcItem adds one row's value per call, so a row reaches these totals only if
            // this handler runs while that row is current.
            Text74_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
            Text74_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
            Text71_Sum.CalcItem(sp_conAnalisisUnidad.debe);
            Text72_Sum.CalcItem(sp_conAnalisisUnidad.haber);
        }

        public void GroupHeaderBand1__Rendering(object sender, EventArgs e)
        {
            // The same split as the other bands: haber goes into Sum1, debe into Sum2, then Text31
            // takes debe alone and Text32 takes haber alone.
            Text33_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
            Text33_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
            Text31_Sum.CalcItem(sp_conAnalisisUnidad.debe);
            Text32_Sum.CalcItem(sp_conAnalisisUnidad.haber);
        }

        public void Datasp_conAnalisisCtaCte__Rendering(object sender, EventArgs e)
        {
            // Text77 sums haber and Text76 sums debe, while Text78's pair keeps both for the
            // balance.
            Text77_Sum.CalcItem(sp_conAnalisisUnidad.haber);
            Text78_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
            Text78_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
            Text76_Sum.CalcItem(sp_conAnalisisUnidad.debe);
        }

        public void GroupHeaderBand4__Rendering(object sender, EventArgs e)
        {
            // Text11 sums haber and Text10 sums debe, while Text12 keeps both columns for its
            // balance.
            Text11_Sum.CalcItem(sp_conAnalisisUnidad.haber);
            Text12_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
            Text12_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
            Text10_Sum.CalcItem(sp_conAnalisisUnidad.debe);
        }

        public void GroupHeaderBand2__Rendering(object sender, EventArgs e)
        {
            // These feed Text67 with haber, Text66 with debe and Text68's pair with both, so
            // Text68 prints 180 after rows with haber 300 and 200 and debe 320.
            Text67_Sum.CalcItem(sp_conAnalisisUnidad.haber);
            Text68_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
            Text68_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
            Text66_Sum.CalcItem(sp_conAnalisisUnidad.debe);
        }

        public void DataBand1__Rendering(object sender, EventArgs e)
        {
            // For two rows with haber 50 and 70 and debe 40 and 100, Text85 ends at 120, Text84 at
            // 140, and Text86 at -20.
            Text85_Sum.CalcItem(sp_conAnalisisUnidad.haber);
            Text86_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
            Text86_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
            Text84_Sum.CalcItem(sp_conAnalisisUnidad.debe);
        }

        public void InformeWordsToEnd__EndRender(object sender, EventArgs e)
        {
            // Text111, Text50 and Text48 have no sum services among these fields; only their end
            // delegates are set here.
            Text111.SetText(new StiGetValue(Text111_GetValue_End));
            Text50.SetText(new StiGetValue(Text50_GetValue_End));
            Text48.SetText(new StiGetValue(Text48_GetValue_End));
        }
        #endregion
    }
}
