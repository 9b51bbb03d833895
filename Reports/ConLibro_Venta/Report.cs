/*
 * Computes per-group and per-band totals of the sales rows from sp_conLibro_Venta: Total, Iva,
 * Neto and Exento, plus row counts. Each band's BeginRender handler resets its aggregates and
 * blanks their text boxes. Its Rendering handler then adds the current row's values to them. Its
 * EndRender handler gives each total's text box a delegate that supplies its final text. That
 * order lets totals collect every row of a group before they are printed.
 */
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Chart;
using Stimulsoft.Report.Dialogs;
using System;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.Windows.Forms;
namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Runs when a GroupHeaderBand2 group starts, so its sums and count begin at zero and
        /// totals don't carry over from the previous group.
        /// </summary>
        public void GroupHeaderBand2__BeginRender(System.Object sender, System.EventArgs e)
        {
            this.Text35_Sum.Init();
            // Blanking the text keeps an earlier group's figure from showing until EndRender
            // supplies the new one.
            this.Text35.TextValue = "";
            this.Text39_Sum.Init();
            this.Text39.TextValue = "";
            this.Text45_Sum.Init();
            this.Text45.TextValue = "";
            this.Text31_Count.Init();
            this.Text31.TextValue = "";
            this.Text33_Sum.Init();
            this.Text33.TextValue = "";
        }
        /// <summary>
        /// Resets DataBand1's own set of aggregates, which are separate from the group ones, at the
        /// start of that band.
        /// </summary>
        public void DataBand1__BeginRender(System.Object sender, System.EventArgs e)
        {
            this.Text49_Sum.Init();
            this.Text49.TextValue = "";
            this.Text53_Sum.Init();
            this.Text53.TextValue = "";
            this.Text43_Sum.Init();
            this.Text43.TextValue = "";
            this.Text47_Sum.Init();
            this.Text47.TextValue = "";
            this.Text85_Count.Init();
            this.Text85.TextValue = "";
        }
        /// <summary>
        /// Gives Text78, Text72, Text71 and Text34 each a delegate, named with _GetValue_End, that
        /// supplies their text once the band's rendering has finished.
        /// </summary>
        public void GroupHeaderBand1__EndRender(System.Object sender, System.EventArgs e)
        {
            this.Text78.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text78_GetValue_End));
            this.Text72.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text72_GetValue_End));
            this.Text71.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text71_GetValue_End));
            this.Text34.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text34_GetValue_End));
        }
        /// <summary>
        /// Pairs with GroupHeaderBand2__BeginRender; the five aggregate texts are provided here
        /// after the group's rows have been added.
        /// </summary>
        public void GroupHeaderBand2__EndRender(System.Object sender, System.EventArgs e)
        {
            this.Text35.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text35_GetValue_End));
            this.Text33.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text33_GetValue_End));
            this.Text31.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text31_GetValue_End));
            this.Text45.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text45_GetValue_End));
            this.Text39.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text39_GetValue_End));
        }
        public void DataBand1__EndRender(System.Object sender, System.EventArgs e)
        {
            this.Text49.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text49_GetValue_End));
            this.Text85.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text85_GetValue_End));
            this.Text47.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text47_GetValue_End));
            this.Text43.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text43_GetValue_End));
            this.Text53.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text53_GetValue_End));
        }
        /// <summary>
        /// sp_conLibro_Venta holds the current row, so each call adds that row's Total, Iva, Neto
        /// and Exento to running sums.
        /// </summary>
        public void GroupHeaderBand1__Rendering(System.Object sender, System.EventArgs e)
        {
            this.Text78_Sum.CalcItem(this.sp_conLibro_Venta.Total);
            this.Text34_Sum.CalcItem(this.sp_conLibro_Venta.Iva);
            this.Text71_Sum.CalcItem(this.sp_conLibro_Venta.Neto);
            this.Text72_Sum.CalcItem(this.sp_conLibro_Venta.Exento);
        }
        /// <summary>
        /// For a group of three rows with Neto 100, 200 and 50, Text35_Sum reaches 350 and
        /// Text31_Count reaches 3.
        /// </summary>
        public void GroupHeaderBand2__Rendering(System.Object sender, System.EventArgs e)
        {
            this.Text35_Sum.CalcItem(this.sp_conLibro_Venta.Neto);
            this.Text39_Sum.CalcItem(this.sp_conLibro_Venta.Iva);
            this.Text45_Sum.CalcItem(this.sp_conLibro_Venta.Total);
            // A count needs no field value, so null is passed in and only the number of calls
            // matters.
            this.Text31_Count.CalcItem((object)null);
            this.Text33_Sum.CalcItem(this.sp_conLibro_Venta.Exento);
        }
        public void DataBand1__Rendering(System.Object sender, System.EventArgs e)
        {
            this.Text49_Sum.CalcItem(this.sp_conLibro_Venta.Total);
            this.Text53_Sum.CalcItem(this.sp_conLibro_Venta.Iva);
            this.Text43_Sum.CalcItem(this.sp_conLibro_Venta.Exento);
            this.Text47_Sum.CalcItem(this.sp_conLibro_Venta.Neto);
            // Same counting pattern as Text31_Count, but for DataBand1's tally.
            this.Text85_Count.CalcItem((object)null);
        }
        /// <summary>
        /// Hands Text26 and Text12 their delegates after ReportWordsToEnd finishes rendering.
        /// </summary>
        public void ReportWordsToEnd__EndRender(System.Object sender, System.EventArgs e)
        {
            this.Text26.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text26_GetValue_End));
            this.Text12.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text12_GetValue_End));
        }
    }
}
