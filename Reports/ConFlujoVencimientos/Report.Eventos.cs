/*
 * Resets and fills running totals in a Stimulsoft report as its bands render. Each band's
 * BeginRender handler clears a set of sum accumulators and blanks their text boxes. The matching
 * EndRender handler binds each of those boxes to a method that formats the accumulated sum. So
 * BeginRender has to run before the rows it totals, and EndRender after them. The GetValue
 * handlers for Text186 to Text190 and Text198 give the engine a SumRunning expression over
 * DataBand2 and ask for it to be kept in the printed output. Text74 is filled from the report's
 * PageNofM value.
 */
using Stimulsoft.Report;

namespace Reports
{
    /// <summary>
    /// Flujo de Vencimientos de Documentos: los eventos de render que las piezas suponen. Cada total "#%#{Sum(...)}" empieza
    /// con su grupo o banda (BeginRender) y toma su valor al terminar (EndRender); Report.Rendering.cs los acumula fila a fila. Text74,
    /// que ReportWordsToEnd__EndRender completa, es el "Pagina N de M" de un diseño anterior, como Text12 y Text139. Los totales
    /// del informe por cuenta de tramo2 a tramo6 y vencido (Text186 a Text190, Text198) faltan en Report.PorCuenta.cs: se escriben
    /// como sus pares Text184 y Text185.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Starts each group of GroupHeaderBand4 by resetting its eleven accumulators. Without the
        /// Init calls, a group's totals would keep counting the rows of the group before it.
        /// Blanking TextValue stops a box from showing text left over from the last group before
        /// its new value is bound.
        /// </summary>
        public void GroupHeaderBand4__BeginRender(object sender, System.EventArgs e)
        {
            // Each pair resets one accumulator and then its box. A box added to this group needs
            // both lines here and a matching SetText line in GroupHeaderBand4__EndRender.
            this.Text80_Sum.Init();
            this.Text80.TextValue = "";
            this.Text67_Sum.Init();
            this.Text67.TextValue = "";
            this.Text102_Sum.Init();
            this.Text102.TextValue = "";
            this.Text103_Sum.Init();
            this.Text103.TextValue = "";
            this.Text104_Sum.Init();
            this.Text104.TextValue = "";
            this.Text109_Sum.Init();
            this.Text109.TextValue = "";
            this.Text110_Sum.Init();
            this.Text110.TextValue = "";
            this.Text111_Sum.Init();
            this.Text111.TextValue = "";
            this.Text112_Sum.Init();
            this.Text112.TextValue = "";
            this.Text137_Sum.Init();
            this.Text137.TextValue = "";
            this.Text160_Sum.Init();
            this.Text160.TextValue = "";
        }

        /// <summary>
        /// Runs once the group's rows are done and its accumulators hold the group's totals. It
        /// binds each box to its _GetValue_End method, so the box text comes from calling that
        /// method rather than from a string fixed at this point. This list must name the same boxes
        /// as the BeginRender handler, or a box that was reset but never bound stays blank.
        /// </summary>
        public void GroupHeaderBand4__EndRender(object sender, System.EventArgs e)
        {
            this.Text80.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text80_GetValue_End));
            this.Text67.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text67_GetValue_End));
            this.Text102.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text102_GetValue_End));
            this.Text103.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text103_GetValue_End));
            this.Text104.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text104_GetValue_End));
            this.Text109.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text109_GetValue_End));
            this.Text110.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text110_GetValue_End));
            this.Text111.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text111_GetValue_End));
            this.Text112.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text112_GetValue_End));
            this.Text137.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text137_GetValue_End));
            this.Text160.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text160_GetValue_End));
        }

        /// <summary>
        /// Same reset as for GroupHeaderBand4, here for the eight totals of GroupHeaderBand3, so
        /// each of its groups starts again from an empty sum.
        /// </summary>
        public void GroupHeaderBand3__BeginRender(object sender, System.EventArgs e)
        {
            this.Text114_Sum.Init();
            this.Text114.TextValue = "";
            this.Text115_Sum.Init();
            this.Text115.TextValue = "";
            this.Text116_Sum.Init();
            this.Text116.TextValue = "";
            this.Text117_Sum.Init();
            this.Text117.TextValue = "";
            this.Text118_Sum.Init();
            this.Text118.TextValue = "";
            this.Text119_Sum.Init();
            this.Text119.TextValue = "";
            this.Text120_Sum.Init();
            this.Text120.TextValue = "";
            this.Text138_Sum.Init();
            this.Text138.TextValue = "";
        }

        /// <summary>
        /// Binds the eight GroupHeaderBand3 boxes to their end-of-band formatters, in step with the
        /// boxes reset in GroupHeaderBand3__BeginRender.
        /// </summary>
        public void GroupHeaderBand3__EndRender(object sender, System.EventArgs e)
        {
            this.Text114.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text114_GetValue_End));
            this.Text115.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text115_GetValue_End));
            this.Text116.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text116_GetValue_End));
            this.Text117.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text117_GetValue_End));
            this.Text118.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text118_GetValue_End));
            this.Text119.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text119_GetValue_End));
            this.Text120.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text120_GetValue_End));
            this.Text138.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text138_GetValue_End));
        }

        /// <summary>
        /// Clears the eight DataBand1 totals when the band begins rendering. The sums therefore
        /// cover only the rows of this rendering of the band, not earlier ones.
        /// </summary>
        public void DataBand1__BeginRender(object sender, System.EventArgs e)
        {
            this.Text122_Sum.Init();
            this.Text122.TextValue = "";
            this.Text123_Sum.Init();
            this.Text123.TextValue = "";
            this.Text124_Sum.Init();
            this.Text124.TextValue = "";
            this.Text125_Sum.Init();
            this.Text125.TextValue = "";
            this.Text126_Sum.Init();
            this.Text126.TextValue = "";
            this.Text127_Sum.Init();
            this.Text127.TextValue = "";
            this.Text128_Sum.Init();
            this.Text128.TextValue = "";
            this.Text142_Sum.Init();
            this.Text142.TextValue = "";
        }

        /// <summary>
        /// Binds the DataBand1 total boxes to their formatters after the band's last row, once each
        /// sum is complete.
        /// </summary>
        public void DataBand1__EndRender(object sender, System.EventArgs e)
        {
            this.Text122.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text122_GetValue_End));
            this.Text123.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text123_GetValue_End));
            this.Text124.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text124_GetValue_End));
            this.Text125.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text125_GetValue_End));
            this.Text126.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text126_GetValue_End));
            this.Text127.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text127_GetValue_End));
            this.Text128.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text128_GetValue_End));
            this.Text142.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text142_GetValue_End));
        }

        /// <summary>
        /// Resets the eight GroupHeaderBand6 totals at the start of each group, with the same
        /// reset-then-blank pairing as the other groups.
        /// </summary>
        public void GroupHeaderBand6__BeginRender(object sender, System.EventArgs e)
        {
            this.Text166_Sum.Init();
            this.Text166.TextValue = "";
            this.Text167_Sum.Init();
            this.Text167.TextValue = "";
            this.Text168_Sum.Init();
            this.Text168.TextValue = "";
            this.Text169_Sum.Init();
            this.Text169.TextValue = "";
            this.Text170_Sum.Init();
            this.Text170.TextValue = "";
            this.Text171_Sum.Init();
            this.Text171.TextValue = "";
            this.Text172_Sum.Init();
            this.Text172.TextValue = "";
            this.Text196_Sum.Init();
            this.Text196.TextValue = "";
        }

        /// <summary>
        /// Binds each GroupHeaderBand6 box to its _GetValue_End method. Text196 is the eighth box,
        /// next to the seven boxes Text166 to Text172.
        /// </summary>
        public void GroupHeaderBand6__EndRender(object sender, System.EventArgs e)
        {
            this.Text166.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text166_GetValue_End));
            this.Text167.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text167_GetValue_End));
            this.Text168.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text168_GetValue_End));
            this.Text169.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text169_GetValue_End));
            this.Text170.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text170_GetValue_End));
            this.Text171.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text171_GetValue_End));
            this.Text172.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text172_GetValue_End));
            this.Text196.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text196_GetValue_End));
        }

        /// <summary>
        /// Resets the eight GroupHeaderBand5 totals at the start of each group. Text197 is reset
        /// along with Text176 to Text182.
        /// </summary>
        public void GroupHeaderBand5__BeginRender(object sender, System.EventArgs e)
        {
            this.Text176_Sum.Init();
            this.Text176.TextValue = "";
            this.Text177_Sum.Init();
            this.Text177.TextValue = "";
            this.Text178_Sum.Init();
            this.Text178.TextValue = "";
            this.Text179_Sum.Init();
            this.Text179.TextValue = "";
            this.Text180_Sum.Init();
            this.Text180.TextValue = "";
            this.Text181_Sum.Init();
            this.Text181.TextValue = "";
            this.Text182_Sum.Init();
            this.Text182.TextValue = "";
            this.Text197_Sum.Init();
            this.Text197.TextValue = "";
        }

        /// <summary>
        /// Binds the GroupHeaderBand5 boxes to their formatters after each group's rows, matching
        /// the reset list above.
        /// </summary>
        public void GroupHeaderBand5__EndRender(object sender, System.EventArgs e)
        {
            this.Text176.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text176_GetValue_End));
            this.Text177.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text177_GetValue_End));
            this.Text178.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text178_GetValue_End));
            this.Text179.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text179_GetValue_End));
            this.Text180.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text180_GetValue_End));
            this.Text181.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text181_GetValue_End));
            this.Text182.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text182_GetValue_End));
            this.Text197.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text197_GetValue_End));
        }

        /// <summary>
        /// Resets the eight DataBand2 totals. Text186 to Text190 and Text198 are the boxes whose
        /// GetValue handlers and formatters follow below. A box reset here but missing from
        /// DataBand2__EndRender would show an empty string.
        /// </summary>
        public void DataBand2__BeginRender(object sender, System.EventArgs e)
        {
            this.Text184_Sum.Init();
            this.Text184.TextValue = "";
            this.Text185_Sum.Init();
            this.Text185.TextValue = "";
            this.Text186_Sum.Init();
            this.Text186.TextValue = "";
            this.Text187_Sum.Init();
            this.Text187.TextValue = "";
            this.Text188_Sum.Init();
            this.Text188.TextValue = "";
            this.Text189_Sum.Init();
            this.Text189.TextValue = "";
            this.Text190_Sum.Init();
            this.Text190.TextValue = "";
            this.Text198_Sum.Init();
            this.Text198.TextValue = "";
        }

        /// <summary>
        /// Binds the DataBand2 totals after the band's rows. Each box's text then comes from its
        /// _GetValue_End method, which reads the accumulator reset in DataBand2__BeginRender.
        /// </summary>
        public void DataBand2__EndRender(object sender, System.EventArgs e)
        {
            this.Text184.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text184_GetValue_End));
            this.Text185.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text185_GetValue_End));
            this.Text186.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text186_GetValue_End));
            this.Text187.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text187_GetValue_End));
            this.Text188.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text188_GetValue_End));
            this.Text189.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text189_GetValue_End));
            this.Text190.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text190_GetValue_End));
            this.Text198.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text198_GetValue_End));
        }

        /// <summary>
        /// Supplies the expression for Text186, a running sum of the tramo2 column over the rows of
        /// DataBand2.
        /// </summary>
        public void Text186__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The expression starts with the "#%#" marker that the other totals carry. Only the
            // band name and the column name change between the six handlers below.
            e.Value = "#%#{SumRunning(DataBand2,sp_conAnalisisCtaCte.tramo2)}";
            // Keeps the value in the printed output, so the box keeps its total instead of being
            // evaluated again.
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Produces the text of Text186 at the end of DataBand2. It reads the accumulator, converts
        /// it to decimal with StiReport.ChangeType, passes the result through CheckExcelValue
        /// together with the sender, and formats it with the box's own TextFormat. For example, an
        /// accumulated 1500.5 becomes 1500.5m before CheckExcelValue and formatting. The cast to
        /// decimal relies on ChangeType returning a decimal.
        /// </summary>
        public string Text186_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text186.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text186_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Same as Text186__GetValue, but the running sum is over the tramo3 column.
        /// </summary>
        public void Text187__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(DataBand2,sp_conAnalisisCtaCte.tramo3)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Formats the Text187 accumulator through the same decimal conversion, CheckExcelValue and
        /// TextFormat chain as Text186_GetValue_End.
        /// </summary>
        public string Text187_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text187.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text187_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Running sum of tramo4 over DataBand2, stored to the printed output like the others.
        /// </summary>
        public void Text188__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(DataBand2,sp_conAnalisisCtaCte.tramo4)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Formats the Text188 accumulator the same way. Each formatter uses the TextFormat of its
        /// own box, so two boxes can show the same number in different formats.
        /// </summary>
        public string Text188_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text188.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text188_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Running sum of tramo5 over DataBand2.
        /// </summary>
        public void Text189__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(DataBand2,sp_conAnalisisCtaCte.tramo5)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Formats the Text189 accumulator with Text189's TextFormat after the decimal conversion
        /// and CheckExcelValue.
        /// </summary>
        public string Text189_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text189.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text189_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Running sum of tramo6 over DataBand2, the last of the tramo columns here.
        /// </summary>
        public void Text190__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(DataBand2,sp_conAnalisisCtaCte.tramo6)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Formats the Text190 accumulator the same way as the other DataBand2 totals.
        /// </summary>
        public string Text190_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text190.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text190_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Running sum of the vencido column over DataBand2. Apart from the column, it works
        /// exactly like the tramo handlers.
        /// </summary>
        public void Text198__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(DataBand2,sp_conAnalisisCtaCte.vencido)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Formats the Text198 accumulator, read from Text198_Sum and shown with Text198's
        /// TextFormat.
        /// </summary>
        public string Text198_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text198.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text198_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Gives Text74 its text by passing the sender and the report's PageNofM value to
        /// this.ToString with the flag set to true. It uses no accumulator, so no BeginRender reset
        /// is paired with it.
        /// </summary>
        public string Text74_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.ToString(sender, this.PageNofM, true);
        }
    }
}
