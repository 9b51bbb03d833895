/*
 * Stimulsoft report event handlers for sp_ConBalanceGeneral. Each time a group header renders, its
 * eight balance columns feed eight running sum totals; when rendering ends, three text components
 * get new value delegates.
 */
namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        public void GroupHeaderBand1__Rendering(object sender, System.EventArgs e)
        {
            // Each CalcItem adds the current row's value, boxed as object, to that total, so the
            // sums grow once per group header rendered.
            this.Text41_Sum.CalcItem((object)this.sp_ConBalanceGeneral.Debitos);
            this.Text43_Sum.CalcItem((object)this.sp_ConBalanceGeneral.Creditos);
            this.Text42_Sum.CalcItem((object)this.sp_ConBalanceGeneral.Deudor);
            this.Text44_Sum.CalcItem((object)this.sp_ConBalanceGeneral.Acreedor);
            this.Text45_Sum.CalcItem((object)this.sp_ConBalanceGeneral.Activo);
            this.Text46_Sum.CalcItem((object)this.sp_ConBalanceGeneral.Pasivo);
            this.Text47_Sum.CalcItem((object)this.sp_ConBalanceGeneral.Perdida);
            this.Text48_Sum.CalcItem((object)this.sp_ConBalanceGeneral.Ganancia);
        }
        
        public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e)
        {
            // Set after rendering finishes, these delegates let the texts show values only known
            // once all data has been processed.
            this.Text976.SetText(new Stimulsoft.Report.Components.StiGetValue(Text976_GetValue_End));
            this.Text998.SetText(new Stimulsoft.Report.Components.StiGetValue(Text998_GetValue_End));
            this.Text26.SetText(new Stimulsoft.Report.Components.StiGetValue(Text26_GetValue_End));

        }
    }
}
