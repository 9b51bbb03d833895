/*
 * Event handlers for a Stimulsoft report that keep running totals across its bands. Each total
 * follows the same cycle: a begin handler calls Init and blanks the text, a Rendering handler
 * calls CalcItem once per row, and an end handler gives the component a StiGetValue delegate that
 * builds its text from the accumulated figures. DataBand1, DataBand2 and DataBand3 each read a
 * different data source.
 */
namespace Reports
{
    using System;
    using System.Drawing.Printing;
    using Stimulsoft.Base.Localization;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Print;
    
    public partial class Report : Stimulsoft.Report.StiReport
    {
        
        /// <summary>
        /// Resets the income sum and document count when each Page2 column starts, so each column
        /// is counted from zero.
        /// </summary>
        public void Page2__ColumnBeginRender(object sender, System.EventArgs e)
        {
            this.TOTAL_INGRESOS_PERCIBIDOS_Sum.Init();
            // Blanks the text already held from an earlier pass until an end handler sets it
            // again.
            this.TOTAL_INGRESOS_PERCIBIDOS.TextValue = "";
            this.CANTIDAD_DOCUMENTOS_INGRESOS_Count.Init();
            this.CANTIDAD_DOCUMENTOS_INGRESOS.TextValue = "";
        }
        
        /// <summary>
        /// Resets the expense sum and count at each start of DataBand3, so each render of that band
        /// is counted separately.
        /// </summary>
        public void DataBand3__BeginRender(object sender, System.EventArgs e)
        {
            this.TOTAL_EGRESOS_PERCIBIDOS_Sum.Init();
            this.TOTAL_EGRESOS_PERCIBIDOS.TextValue = "";
            this.CANTIDAD_DOCUMENTOS_EGRESOS_Count.Init();
            this.CANTIDAD_DOCUMENTOS_EGRESOS.TextValue = "";
        }
        
        /// <summary>
        /// Passes a delegate instead of a string, so each text is built by its _GetValue_End method
        /// from the sums collected in DataBand2__Rendering.
        /// </summary>
        public void DataBand2__EndRender(object sender, System.EventArgs e)
        {
            this.TOT_MONTO_FLUJO_INGRESOS.SetText(new Stimulsoft.Report.Components.StiGetValue(this.TOT_MONTO_FLUJO_INGRESOS_GetValue_End));
            this.RESULTADOS.SetText(new Stimulsoft.Report.Components.StiGetValue(this.RESULTADOS_GetValue_End));
            this.TOTAL_EGRESOS.SetText(new Stimulsoft.Report.Components.StiGetValue(this.TOTAL_EGRESOS_GetValue_End));
            this.TOTAL_INGRESOS.SetText(new Stimulsoft.Report.Components.StiGetValue(this.TOTAL_INGRESOS_GetValue_End));
            this.SALDO_FLUJO_CAJA.SetText(new Stimulsoft.Report.Components.StiGetValue(this.SALDO_FLUJO_CAJA_GetValue_End));
            this.TOT_MONTO_FLUJO_EGRESOS.SetText(new Stimulsoft.Report.Components.StiGetValue(this.TOT_MONTO_FLUJO_EGRESOS_GetValue_End));
        }
        
        /// <summary>
        /// Only the sum is written per column; the matching count is written in Page2__EndRender.
        /// </summary>
        public void Page2__ColumnEndRender(object sender, System.EventArgs e)
        {
            this.TOTAL_INGRESOS_PERCIBIDOS.SetText(new Stimulsoft.Report.Components.StiGetValue(this.TOTAL_INGRESOS_PERCIBIDOS_GetValue_End));
        }
        
        public void Page2__EndRender(object sender, System.EventArgs e)
        {
            this.CANTIDAD_DOCUMENTOS_INGRESOS.SetText(new Stimulsoft.Report.Components.StiGetValue(this.CANTIDAD_DOCUMENTOS_INGRESOS_GetValue_End));
        }
        
        public void DataBand3__EndRender(object sender, System.EventArgs e)
        {
            this.TOTAL_EGRESOS_PERCIBIDOS.SetText(new Stimulsoft.Report.Components.StiGetValue(this.TOTAL_EGRESOS_PERCIBIDOS_GetValue_End));
            this.CANTIDAD_DOCUMENTOS_EGRESOS.SetText(new Stimulsoft.Report.Components.StiGetValue(this.CANTIDAD_DOCUMENTOS_EGRESOS_GetValue_End));
        }
        
        /// <summary>
        /// Runs once per DataBand2 row: Monto_Ingreso and Monto_Egreso always feed the flow and
        /// balance sums, while monto_afecto goes into a bucket chosen by tipo_operacion.
        /// </summary>
        public void DataBand2__Rendering(object sender, System.EventArgs e)
        {
            this.TOT_MONTO_FLUJO_INGRESOS_Sum.CalcItem(this.sp_conLibroDeCaja.Monto_Ingreso);
            this.TOT_MONTO_FLUJO_EGRESOS_Sum.CalcItem(this.sp_conLibroDeCaja.Monto_Egreso);
            this.SALDO_FLUJO_CAJA_Sum1.CalcItem(this.sp_conLibroDeCaja.Monto_Ingreso);
            this.SALDO_FLUJO_CAJA_Sum2.CalcItem(this.sp_conLibroDeCaja.Monto_Egreso);
            // The match is exact and case-sensitive, so a row whose tipo_operacion is neither
            // "Ingreso" nor "Egreso" adds its monto_afecto to no total. For example, an "Egreso"
            // row with Monto_Egreso 500 and monto_afecto 420 adds 500 to both expense-flow sums
            // and 420 to TOTAL_EGRESOS_Sum and RESULTADOS_Sum2.
            if ((this.sp_conLibroDeCaja.tipo_operacion == "Ingreso"))
            {
                this.TOTAL_INGRESOS_Sum.CalcItem(this.sp_conLibroDeCaja.monto_afecto);
            }
            if ((this.sp_conLibroDeCaja.tipo_operacion == "Egreso"))
            {
                this.TOTAL_EGRESOS_Sum.CalcItem(this.sp_conLibroDeCaja.monto_afecto);
            }
            if ((this.sp_conLibroDeCaja.tipo_operacion == "Ingreso"))
            {
                this.RESULTADOS_Sum1.CalcItem(this.sp_conLibroDeCaja.monto_afecto);
            }
            if ((this.sp_conLibroDeCaja.tipo_operacion == "Egreso"))
            {
                this.RESULTADOS_Sum2.CalcItem(this.sp_conLibroDeCaja.monto_afecto);
            }
        }
        
        /// <summary>
        /// Adds each row's monto to the income total and counts the row; the count takes null
        /// because it counts rows and needs no value.
        /// </summary>
        public void DataBand1__Rendering(object sender, System.EventArgs e)
        {
            this.TOTAL_INGRESOS_PERCIBIDOS_Sum.CalcItem(this.sp_conLibro_Caja.monto);
            this.CANTIDAD_DOCUMENTOS_INGRESOS_Count.CalcItem(null);
        }
        
        /// <summary>
        /// Same pattern for expenses, read from sp_conLibroDeCaja_Egreso.
        /// </summary>
        public void DataBand3__Rendering(object sender, System.EventArgs e)
        {
            this.TOTAL_EGRESOS_PERCIBIDOS_Sum.CalcItem(this.sp_conLibroDeCaja_Egreso.monto);
            this.CANTIDAD_DOCUMENTOS_EGRESOS_Count.CalcItem(null);
        }
        
        /// <summary>
        /// When the ReportWordsToEnd band finishes, each of these nine text components gets its
        /// end-of-render getter.
        /// </summary>
        public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e)
        {
            this.Text46.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text46_GetValue_End));
            this.Text43.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text43_GetValue_End));
            this.Text26.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text26_GetValue_End));
            this.Text11.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text11_GetValue_End));
            this.Text12.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text12_GetValue_End));
            this.Text106.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text106_GetValue_End));
            this.Text79.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text79_GetValue_End));
            this.Text80.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text80_GetValue_End));
            this.Text108.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text108_GetValue_End));
        }
    }
}
