/*
 * Keeps running totals for a Stimulsoft report and fills in one text value at the end. Each time a
 * row of the preCargaValores data source is rendered, every one of its 24 values is passed to four
 * aggregate accumulators. When rendering ends, Text43 gets its text from a delegate, so that text
 * can draw on state that only exists once every row has been processed. The rendering handler must
 * fire once per row for the totals to be correct.
 */
namespace Reports
{
    using System;
    using System.Windows.Forms;
    using Stimulsoft.Controls;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;
    
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region Event handlers.		
        /// <summary>
        /// Rendering handler for the preCargaValores data band. It makes 96 CalcItem calls, passing
        /// each of the 24 columns to four separate accumulators, one for each block of totals in
        /// the layout. No accumulator reads another, so the order of the calls does not matter. A
        /// skipped call drops that row from that one total, and a repeated call counts the row
        /// twice. For example, if two rows have enereal 10 and 5, then Text26_Sum, Text69_Sum1,
        /// Text125_Sum1 and Text137_Sum1 each receive 10 and then 5.
        /// </summary>
        public void DatapreCargaValores__Rendering(object sender, System.EventArgs e)
        {
            // First block: one accumulator per column. Real and pres alternate for the twelve
            // prefixes from ene to dic, so the sequence runs Text26, then Text44 through Text66.
            this.Text26_Sum.CalcItem(this.preCargaValores.enereal);
            this.Text44_Sum.CalcItem(this.preCargaValores.enepres);
            this.Text45_Sum.CalcItem(this.preCargaValores.febreal);
            this.Text46_Sum.CalcItem(this.preCargaValores.febpres);
            this.Text47_Sum.CalcItem(this.preCargaValores.marreal);
            this.Text48_Sum.CalcItem(this.preCargaValores.marpres);
            this.Text49_Sum.CalcItem(this.preCargaValores.abrreal);
            this.Text50_Sum.CalcItem(this.preCargaValores.abrpres);
            this.Text51_Sum.CalcItem(this.preCargaValores.mayreal);
            this.Text52_Sum.CalcItem(this.preCargaValores.maypres);
            this.Text53_Sum.CalcItem(this.preCargaValores.junreal);
            this.Text54_Sum.CalcItem(this.preCargaValores.junpres);
            this.Text55_Sum.CalcItem(this.preCargaValores.julreal);
            this.Text56_Sum.CalcItem(this.preCargaValores.julpres);
            this.Text57_Sum.CalcItem(this.preCargaValores.agoreal);
            this.Text58_Sum.CalcItem(this.preCargaValores.agopres);
            this.Text59_Sum.CalcItem(this.preCargaValores.sepreal);
            this.Text60_Sum.CalcItem(this.preCargaValores.seppres);
            this.Text61_Sum.CalcItem(this.preCargaValores.octreal);
            this.Text62_Sum.CalcItem(this.preCargaValores.octpres);
            this.Text63_Sum.CalcItem(this.preCargaValores.novreal);
            this.Text64_Sum.CalcItem(this.preCargaValores.novpres);
            this.Text65_Sum.CalcItem(this.preCargaValores.dicreal);
            this.Text66_Sum.CalcItem(this.preCargaValores.dicpres);
            // Second block: only the real columns feed Text69_Sum1 to Text69_Sum12, whose suffix
            // follows the prefix order from ene (1) to dic (12).
            this.Text69_Sum1.CalcItem(this.preCargaValores.enereal);
            this.Text69_Sum2.CalcItem(this.preCargaValores.febreal);
            this.Text69_Sum3.CalcItem(this.preCargaValores.marreal);
            this.Text69_Sum4.CalcItem(this.preCargaValores.abrreal);
            this.Text69_Sum5.CalcItem(this.preCargaValores.mayreal);
            this.Text69_Sum6.CalcItem(this.preCargaValores.junreal);
            this.Text69_Sum7.CalcItem(this.preCargaValores.julreal);
            this.Text69_Sum8.CalcItem(this.preCargaValores.agoreal);
            this.Text69_Sum9.CalcItem(this.preCargaValores.sepreal);
            this.Text69_Sum10.CalcItem(this.preCargaValores.octreal);
            this.Text69_Sum11.CalcItem(this.preCargaValores.novreal);
            this.Text69_Sum12.CalcItem(this.preCargaValores.dicreal);
            // Third block: the same layout as the one above, but fed with the pres columns into
            // Text68_Sum1 to Text68_Sum12.
            this.Text68_Sum1.CalcItem(this.preCargaValores.enepres);
            this.Text68_Sum2.CalcItem(this.preCargaValores.febpres);
            this.Text68_Sum3.CalcItem(this.preCargaValores.marpres);
            this.Text68_Sum4.CalcItem(this.preCargaValores.abrpres);
            this.Text68_Sum5.CalcItem(this.preCargaValores.maypres);
            this.Text68_Sum6.CalcItem(this.preCargaValores.junpres);
            this.Text68_Sum7.CalcItem(this.preCargaValores.julpres);
            this.Text68_Sum8.CalcItem(this.preCargaValores.agopres);
            this.Text68_Sum9.CalcItem(this.preCargaValores.seppres);
            this.Text68_Sum10.CalcItem(this.preCargaValores.octpres);
            this.Text68_Sum11.CalcItem(this.preCargaValores.novpres);
            this.Text68_Sum12.CalcItem(this.preCargaValores.dicpres);
            // Fourth block: each text from Text125 to Text136 holds a pair of accumulators for one
            // prefix, with Sum1 taking real and Sum2 taking pres.
            this.Text125_Sum1.CalcItem(this.preCargaValores.enereal);
            this.Text125_Sum2.CalcItem(this.preCargaValores.enepres);
            this.Text126_Sum1.CalcItem(this.preCargaValores.febreal);
            this.Text126_Sum2.CalcItem(this.preCargaValores.febpres);
            this.Text127_Sum1.CalcItem(this.preCargaValores.marreal);
            this.Text127_Sum2.CalcItem(this.preCargaValores.marpres);
            this.Text128_Sum1.CalcItem(this.preCargaValores.abrreal);
            this.Text128_Sum2.CalcItem(this.preCargaValores.abrpres);
            this.Text129_Sum1.CalcItem(this.preCargaValores.mayreal);
            this.Text129_Sum2.CalcItem(this.preCargaValores.maypres);
            this.Text130_Sum1.CalcItem(this.preCargaValores.junreal);
            this.Text130_Sum2.CalcItem(this.preCargaValores.junpres);
            this.Text131_Sum1.CalcItem(this.preCargaValores.julreal);
            this.Text131_Sum2.CalcItem(this.preCargaValores.julpres);
            this.Text132_Sum1.CalcItem(this.preCargaValores.agoreal);
            this.Text132_Sum2.CalcItem(this.preCargaValores.agopres);
            this.Text133_Sum1.CalcItem(this.preCargaValores.sepreal);
            this.Text133_Sum2.CalcItem(this.preCargaValores.seppres);
            this.Text134_Sum1.CalcItem(this.preCargaValores.octreal);
            this.Text134_Sum2.CalcItem(this.preCargaValores.octpres);
            this.Text135_Sum1.CalcItem(this.preCargaValores.novreal);
            this.Text135_Sum2.CalcItem(this.preCargaValores.novpres);
            this.Text136_Sum1.CalcItem(this.preCargaValores.dicreal);
            this.Text136_Sum2.CalcItem(this.preCargaValores.dicpres);
            // Fifth block: all 24 columns go into a single text, Text137, numbered Sum1 to Sum24
            // in the same alternating real and pres order as the first block. An odd suffix is
            // real and the next even suffix is pres for the same prefix.
            this.Text137_Sum1.CalcItem(this.preCargaValores.enereal);
            this.Text137_Sum2.CalcItem(this.preCargaValores.enepres);
            this.Text137_Sum3.CalcItem(this.preCargaValores.febreal);
            this.Text137_Sum4.CalcItem(this.preCargaValores.febpres);
            this.Text137_Sum5.CalcItem(this.preCargaValores.marreal);
            this.Text137_Sum6.CalcItem(this.preCargaValores.marpres);
            this.Text137_Sum7.CalcItem(this.preCargaValores.abrreal);
            this.Text137_Sum8.CalcItem(this.preCargaValores.abrpres);
            this.Text137_Sum9.CalcItem(this.preCargaValores.mayreal);
            this.Text137_Sum10.CalcItem(this.preCargaValores.maypres);
            this.Text137_Sum11.CalcItem(this.preCargaValores.junreal);
            this.Text137_Sum12.CalcItem(this.preCargaValores.junpres);
            this.Text137_Sum13.CalcItem(this.preCargaValores.julreal);
            this.Text137_Sum14.CalcItem(this.preCargaValores.julpres);
            this.Text137_Sum15.CalcItem(this.preCargaValores.agoreal);
            this.Text137_Sum16.CalcItem(this.preCargaValores.agopres);
            this.Text137_Sum17.CalcItem(this.preCargaValores.sepreal);
            this.Text137_Sum18.CalcItem(this.preCargaValores.seppres);
            this.Text137_Sum19.CalcItem(this.preCargaValores.octreal);
            this.Text137_Sum20.CalcItem(this.preCargaValores.octpres);
            this.Text137_Sum21.CalcItem(this.preCargaValores.novreal);
            this.Text137_Sum22.CalcItem(this.preCargaValores.novpres);
            this.Text137_Sum23.CalcItem(this.preCargaValores.dicreal);
            this.Text137_Sum24.CalcItem(this.preCargaValores.dicpres);
        }
		
        /// <summary>
        /// EndRender handler, which runs after the report has been rendered.
        /// </summary>
        public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e)
        {
            // Setting Text43's text through the Text43_GetValue_End delegate at this point means
            // the text is produced after rendering ends, rather than when its band was first laid
            // out. It can therefore reflect values that are complete only after the last row, such
            // as the totals collected above.
            this.Text43.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text43_GetValue_End));
        }
        #endregion
    }
}
