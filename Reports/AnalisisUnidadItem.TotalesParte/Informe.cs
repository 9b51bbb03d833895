/*
 * Builds running totals of the debe and haber columns of sp_conAnalisisUnidad while the report
 * renders, then fills two text boxes once rendering is over. Each rendering handler feeds the
 * current values into its own aggregates, so totals for the detail bands and the group headers
 * build up independently.
 */
using System;
using System.Drawing.Printing;
using System.Windows.Forms;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report.Components;

namespace Reports
{
    public partial class Informe : Stimulsoft.Report.StiReport
    {
        #region Methods
        /// <summary>
        /// Runs after the whole report has rendered; handing StiGetValue delegates to the two boxes
        /// makes their values come from those methods at this late point rather than during band
        /// rendering.
        /// </summary>
        public void InformeWordsToEnd__EndRender(object sender, System.EventArgs e)
        {
            Text89.SetText(new StiGetValue(Text89_GetValue_End));
            Text48.SetText(new StiGetValue(Text48_GetValue_End));
        }
        
        /// <summary>
        /// Called as each data row renders, so every aggregate below receives one debe or haber
        /// value per row.
        /// </summary>
        public void Datasp_conAnalisisCtaCte__Rendering(object sender, System.EventArgs e)
        {
            Text76_Sum.CalcItem(sp_conAnalisisUnidad.debe);
            Text77_Sum.CalcItem(sp_conAnalisisUnidad.haber);
            // Text78 keeps two aggregates, one fed with debe and one with haber, so both column
            // totals stay available to that single box.
            Text78_Sum1.CalcItem(sp_conAnalisisUnidad.debe);
            Text78_Sum2.CalcItem(sp_conAnalisisUnidad.haber);
            Text87_Sum.CalcItem(sp_conAnalisisUnidad.debe);
            Text90_Sum.CalcItem(sp_conAnalisisUnidad.haber);
        }
        
        /// <summary>
        /// Fires once per rendered group header, so these sums get one value per group rather than
        /// one per row.
        /// </summary>
        public void GroupHeaderBand4__Rendering(object sender, System.EventArgs e)
        {
            Text70_Sum.CalcItem(sp_conAnalisisUnidad.debe);
            Text80_Sum.CalcItem(sp_conAnalisisUnidad.haber);
        }
        
        public void GroupHeaderBand6__Rendering(object sender, System.EventArgs e)
        {
            Text81_Sum1.CalcItem(sp_conAnalisisUnidad.debe);
            Text81_Sum2.CalcItem(sp_conAnalisisUnidad.haber);
        }
        
        public void GroupHeaderBand2__Rendering(object sender, System.EventArgs e)
        {
            Text83_Sum.CalcItem(sp_conAnalisisUnidad.debe);
            Text84_Sum.CalcItem(sp_conAnalisisUnidad.haber);
            Text85_Sum1.CalcItem(sp_conAnalisisUnidad.debe);
            Text85_Sum2.CalcItem(sp_conAnalisisUnidad.haber);
        }
        
        public void DataBand1__Rendering(object sender, System.EventArgs e)
        {
            Text91_Sum1.CalcItem(sp_conAnalisisUnidad.debe);
            Text91_Sum2.CalcItem(sp_conAnalisisUnidad.haber);
        }
        #endregion
    }
}
