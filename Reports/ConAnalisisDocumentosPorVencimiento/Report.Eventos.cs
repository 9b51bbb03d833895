namespace Reports
{
    /// <summary>
    /// Analisis de Documentos por Vencimiento: los eventos de render que Report.cs supone (el saldo por RUT de Text74,
    /// Text74_Sum1 menos Text74_Sum2, y el "Pagina N de M" de Text65), escritos como sus pares de Reports/ConAnalisisCtaCte.VersionA y Reports/ConAnalisisCtaCte.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        public void GroupHeaderBand4__BeginRender(object sender, System.EventArgs e)
        {
            this.Text74_Sum1.Init();
            this.Text74_Sum2.Init();
            this.Text74.TextValue = "";
            this.Saldoenlinea = 0m;
        }

        public void GroupHeaderBand4__Rendering(object sender, System.EventArgs e)
        {
            this.Text74_Sum1.CalcItem(this.sp_conAnalisisCtaCte.debe);
            this.Text74_Sum2.CalcItem(this.sp_conAnalisisCtaCte.haber);
        }

        public void GroupHeaderBand4__EndRender(object sender, System.EventArgs e)
        {
            this.Text74.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text74_GetValue_End));
        }

        public void Text74__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.debe)-Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }

        public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e)
        {
            this.Text65.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text65_GetValue_End));
        }
    }
}
