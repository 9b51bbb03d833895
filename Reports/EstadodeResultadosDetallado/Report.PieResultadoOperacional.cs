/*
 * Hides the operating result footer when the month balances summed over DataBand3 come to zero;
 * Totals.Sum reaches the per-row value through GetTotal11 by its name.
 */
using System;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Events;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Cloning the border before clearing its sides leaves the band's earlier Border object
        /// unchanged; disabling the component then drops it from the output.
        /// </summary>
        private void FooterBand1_Conditions(object sender, EventArgs e)
        {
            // The operating result footer is hidden when the DataBand3 month balances add up to 0, as
            // FooterBand2 does for DataBand4.
            if ((Stimulsoft.Report.Totals.Sum(this.DataBand3, this, "GetTotal11") == 0))
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Found only through the string "GetTotal11" in FooterBand1_Conditions, so renaming it
        /// means changing both.
        /// </summary>
        public void GetTotal11(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
    }
}
