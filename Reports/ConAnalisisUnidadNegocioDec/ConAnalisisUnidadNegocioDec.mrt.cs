/*
 * Supplies the text for every field of the business-unit analysis report and keeps its debit,
 * credit and balance totals. Header fields show fixed labels, the sp_Registro_Sel trade name, the
 * UNIDADFIN variable, the date, the time and the page count. Detail fields format the current
 * sp_conAnalisisUnidad row. Totals run in three steps: a band's BeginRender resets its
 * accumulators and blanks its total fields, Rendering handlers add each row's debe and haber, and
 * EndRender binds each total field to a _GetValue_End method that formats the accumulator.
 * Balances are computed as haber minus debe.
 */
using System;
using System.Windows.Forms;
using System.Data;
using Stimulsoft.Controls;
using Stimulsoft.Base;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;

namespace Reports
{
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Informe : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Shows the report variable UNIDADFIN, formatted by this component's own TextFormat, so
        /// the display layout is set on the component rather than here.
        /// </summary>
        public void Text41__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text41.TextFormat.Format(this.CheckExcelValue(sender, this.UNIDADFIN));
        }
        /// <summary>
        /// Fixed text "al". Text43 and Text44 return the same literal, so changing the wording
        /// means editing all three handlers.
        /// </summary>
        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }
        public void Text43__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }
        public void Text44__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }
        public void Text45__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows nombre_fantasia from sp_Registro_Sel as plain text, with no TextFormat pass,
            // unlike the date and time fields next to it.
            e.Value = this.ToString(sender, this.sp_Registro_Sel.nombre_fantasia, true);
        }
        public void Text46__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Today's date goes through CheckExcelValue and then Text46.TextFormat, so the date
            // pattern comes from the component's settings.
            e.Value = Text46.TextFormat.Format(this.CheckExcelValue(sender, this.Today));
        }
        public void Text95__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Análisis por Unidad de Negocio";
        }
        public void Text96__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ":";
        }
        public void Text97__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ":";
        }
        public void Text90__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The current time, formatted the same way as the date in Text46, through the
            // component's TextFormat.
            e.Value = Text90.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
        }
        public void Text91__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The "#%#" placeholder together with StoreToPrinted keeps the field on the printed
            // page so its text can be filled in later by Text91_GetValue_End, once the total page
            // count is known.
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }
        public string Text91_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Returns the PageNofM value as text for the deferred page-count field.
            return this.ToString(sender, this.PageNofM, true);
        }
        #region DataBand1_Text84
        public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
        
            // The expression names a running sum of debe over DataBand1, but the printed number
            // comes from Text84_GetValue_End, which reads the Text84_Sum accumulator.
            e.Value = "#%#{SumRunning(DataBand1,sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }
        public string Text84_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
    
            // ChangeType turns the accumulator's object value into a decimal before formatting.
            // DataBand1__BeginRender resets Text84_Sum, and DataBand1__EndRender binds this method
            // to the field.
            return Text84.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text84_Sum.GetValue(), typeof(decimal), true)))));
        }
        #endregion

        #region DataBand1_Text85
        public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
        
            // Credit counterpart of Text84, using its own accumulator Text85_Sum and the same
            // reset and bind cycle in DataBand1.
            e.Value = "#%#{SumRunning(DataBand1,sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted = true;
        }
        public string Text85_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
    
            return Text85.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text85_Sum.GetValue(), typeof(decimal), true)))));
        }
        #endregion

        #region DataBand1_Text86
        public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
        
            // Balance for DataBand1. The expression reads haber minus debe, and
            // Text86_GetValue_End computes Text86_Sum1 minus Text86_Sum2. For example, credits of
            // 500 and debits of 300 print 200, and larger debits print a negative value.
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }
        public string Text86_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
    
            // DataBand1__BeginRender resets both accumulators together. The difference is only
            // meaningful when both cover the same rows.
            return Text86.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text86_Sum1.GetValue(), typeof(decimal), true))) - ((decimal)(StiReport.ChangeType(Text86_Sum2.GetValue(), typeof(decimal), true)))));
        }
        #endregion

        #region GroupHeaderBand2_Text66
        public void Text66__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
        
            // Debit total for one account. GroupHeaderBand2__BeginRender resets Text66_Sum, so
            // each account starts from zero instead of carrying the previous account's figure.
            e.Value = "#%#{Sum(GroupHeaderBand2,sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }
        public string Text66_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
    
            return Text66.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text66_Sum.GetValue(), typeof(decimal), true)))));
        }
        #endregion

        #region GroupHeaderBand2_Text67
        public void Text67__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
        
            // Credit total for one account, kept in Text67_Sum, which is reset alongside
            // Text66_Sum.
            e.Value = "#%#{Sum(GroupHeaderBand2,sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted = true;
        }
        public string Text67_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
    
            return Text67.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text67_Sum.GetValue(), typeof(decimal), true)))));
        }
        #endregion

        #region GroupHeaderBand2_Text68
        public void Text68__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
        
            // The expression names no band. The scope comes from GroupHeaderBand2__BeginRender
            // resetting Text68_Sum1 and Text68_Sum2, so the printed balance covers a single
            // account.
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }
        public string Text68_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
    
            // For example, an account with credits of 1,200 and debits of 2,000 prints -800.
            return Text68.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text68_Sum1.GetValue(), typeof(decimal), true))) - ((decimal)(StiReport.ChangeType(Text68_Sum2.GetValue(), typeof(decimal), true)))));
        }
        #endregion

        public void GroupHeaderBand2__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Bookmark entry per account, joining code and name with " - ". For example, cuenta
            // "1101" and NombreCuenta "Caja" give "1101 - Caja".
            e.Value = ( this.ToString(this.sp_conAnalisisUnidad.cuenta) ) + ( ( " - " ) + ( this.ToString(this.sp_conAnalisisUnidad.NombreCuenta) ) );
        }
        public void GroupHeaderBand2__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // The account code is the grouping key. The group orders its rows by it (ascending)
            // before the data band's own sort, so each account prints once with all its rows.
            e.Value = this.sp_conAnalisisUnidad.cuenta;
        }
        public void Text47__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The account caption differs from the bookmark text. It carries the "CUENTA: "
            // prefix, uses two spaces on each side of the dash, and is passed through TextFormat.
            e.Value = Text47.TextFormat.Format(this.CheckExcelValue(sender, "CUENTA: " + sp_conAnalisisUnidad.cuenta + "  -  " + sp_conAnalisisUnidad.NombreCuenta));
        }
        public void Text48__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "N°";
        }
        public void Text49__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The trailing "\r\n" adds an empty second line to this column title. Text54, Text56
            // and Text93 also end with it.
            e.Value = "Fecha\r\n";
        }
        public void Text50__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Tipo";
        }
        public void Text51__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }
        public void Text52__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Glosa";
        }
        public void Text53__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }
        public void Text54__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#\r\n";
        }
        public void Text55__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }
        public void Text56__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "U.Negocios\r\n";
        }
        public void Text93__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta\r\n";
        }
        public void GroupHeaderBand4__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Bookmark entry per business unit, joining uni_negocio and UnidadNegocio with " - ",
            // in the same shape as the account bookmark.
            e.Value = ( this.ToString(this.sp_conAnalisisUnidad.uni_negocio) ) + ( ( " - " ) + ( this.ToString(this.sp_conAnalisisUnidad.UnidadNegocio) ) );
        }
        public void GroupHeaderBand4__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // The business unit code is the grouping key. The group orders its rows by it, so
            // "Total Unidad de Negocio" covers the whole unit.
            e.Value = this.sp_conAnalisisUnidad.uni_negocio;
        }
        public void Text57__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Row date, formatted by Text57.TextFormat after CheckExcelValue.
            e.Value = Text57.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisUnidad.fecha));
        }
        public void Text58__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // The tag joins tipo, numero, linea and fecha with " @ ". For example, tipo "I",
            // numero 15 and linea 3 give "I @ 15 @ 3 @ " followed by the date text. This lets the
            // printed number carry the full voucher line key.
            e.Value = ( ( ( ( ( ( this.ToString(sender, this.sp_conAnalisisUnidad.tipo, false) ) + ( " @ " ) ) + ( this.ToString(sender, this.sp_conAnalisisUnidad.numero, false) ) ) + ( " @ " ) ) + ( this.ToString(sender, this.sp_conAnalisisUnidad.linea, false) ) ) + ( " @ " ) ) + ( this.ToString(sender, this.sp_conAnalisisUnidad.fecha, false) );
        }
        public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows only numero. The complete key for the same cell is built in Text58__GetTag.
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.numero, true);
        }
        public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.TipoComprobante, true);
        }
        public void Text60__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.glosa_linea, true);
        }
        public void Text61__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text61.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisUnidad.debe));
        }
        public void Text62__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text62.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisUnidad.haber));
        }
        public void Text63__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.linea, true);
        }
        public void Text64__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-row balance, not cumulative. A row with debe 1,000 and haber 0 shows -1,000
            // whatever the earlier rows held.
            e.Value = Text64.TextFormat.Format(this.CheckExcelValue(sender, ( this.sp_conAnalisisUnidad.haber ) - ( this.sp_conAnalisisUnidad.debe )));
        }
        public void Text65__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Unit code and unit name are split across Text65 and Text70, while the bookmark joins
            // them.
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.uni_negocio, true);
        }
        public void Text70__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.UnidadNegocio, true);
        }
        public void Text94__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.cuenta, true);
        }
        public void Text83__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text83.TextFormat.Format(this.CheckExcelValue(sender, "Total Unidad de Negocio"));
        }
        public void Text80__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debit total for one business unit, held in Text80_Sum and reset in
            // GroupHeaderBand4__BeginRender.
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }
        public string Text80_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text80.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text80_Sum.GetValue(), typeof(decimal), true)))));
        }
        public void Text81__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Credit total for one business unit, held in Text81_Sum with the same reset.
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted = true;
        }
        public string Text81_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text81.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text81_Sum.GetValue(), typeof(decimal), true)))));
        }
        public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Balance for one business unit, printed by Text82_GetValue_End as Text82_Sum1 minus
            // Text82_Sum2. Both are reset in GroupHeaderBand4__BeginRender, so the scope is the
            // unit, not the whole report.
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }
        public string Text82_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text82.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text82_Sum1.GetValue(), typeof(decimal), true))) - ((decimal)(StiReport.ChangeType(Text82_Sum2.GetValue(), typeof(decimal), true)))));
        }
        public void Text69__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Row label for the account totals, passed through TextFormat like the numbers beside
            // it.
            e.Value = Text69.TextFormat.Format(this.CheckExcelValue(sender, "Total Cuenta"));
        }
        public void Text87__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Row label for the grand totals.
            e.Value = Text87.TextFormat.Format(this.CheckExcelValue(sender, "Total General"));
        }
        public void DataBand2__BeginRender(object sender, System.EventArgs e)
        {
            // Each reset calls Init on an accumulator and blanks its field, so no figure from an
            // earlier pass shows before EndRender rebinds the text. Text156 is blanked once for
            // each of its two accumulators.
            this.Text154_Sum.Init();
            this.Text154.TextValue = "";
            this.Text155_Sum.Init();
            this.Text155.TextValue = "";
            this.Text156_Sum1.Init();
            this.Text156.TextValue = "";
            this.Text156_Sum2.Init();
            this.Text156.TextValue = "";
        }
        public void GroupHeaderBand3__BeginRender(object sender, System.EventArgs e)
        {
            // The same reset for the GroupHeaderBand3 totals Text71, Text72 and Text74. Text74 has
            // two accumulators for its difference.
            this.Text71_Sum.Init();
            this.Text71.TextValue = "";
            this.Text72_Sum.Init();
            this.Text72.TextValue = "";
            this.Text74_Sum1.Init();
            this.Text74.TextValue = "";
            this.Text74_Sum2.Init();
            this.Text74.TextValue = "";
        }
        public void GroupHeaderBand4__BeginRender(object sender, System.EventArgs e)
        {
            // Resets the business-unit accumulators each time a new unit group starts rendering.
            this.Text80_Sum.Init();
            this.Text80.TextValue = "";
            this.Text81_Sum.Init();
            this.Text81.TextValue = "";
            this.Text82_Sum1.Init();
            this.Text82.TextValue = "";
            this.Text82_Sum2.Init();
            this.Text82.TextValue = "";
        }
        public void GroupHeaderBand2__BeginRender(object sender, System.EventArgs e)
        {
            // Resets the account accumulators each time a new account group starts rendering.
            this.Text66_Sum.Init();
            this.Text66.TextValue = "";
            this.Text67_Sum.Init();
            this.Text67.TextValue = "";
            this.Text68_Sum1.Init();
            this.Text68.TextValue = "";
            this.Text68_Sum2.Init();
            this.Text68.TextValue = "";
        }
        public void GroupHeaderBand5__BeginRender(object sender, System.EventArgs e)
        {
            // Text150 and Text151 are fed by GroupHeaderBand6__Rendering, while Text152 is fed by
            // GroupHeaderBand5__Rendering. This handler still resets all of them.
            this.Text150_Sum.Init();
            this.Text150.TextValue = "";
            this.Text151_Sum.Init();
            this.Text151.TextValue = "";
            this.Text152_Sum1.Init();
            this.Text152.TextValue = "";
            this.Text152_Sum2.Init();
            this.Text152.TextValue = "";
        }
        public void GroupHeaderBand6__BeginRender(object sender, System.EventArgs e)
        {
            // Text144 and Text145 are fed by GroupHeaderBand5__Rendering, and Text146 by
            // GroupHeaderBand6__Rendering.
            this.Text144_Sum.Init();
            this.Text144.TextValue = "";
            this.Text145_Sum.Init();
            this.Text145.TextValue = "";
            this.Text146_Sum1.Init();
            this.Text146.TextValue = "";
            this.Text146_Sum2.Init();
            this.Text146.TextValue = "";
        }
        public void GroupHeaderBand7__BeginRender(object sender, System.EventArgs e)
        {
            this.Text159_Sum.Init();
            this.Text159.TextValue = "";
            this.Text160_Sum.Init();
            this.Text160.TextValue = "";
            this.Text161_Sum1.Init();
            this.Text161.TextValue = "";
            this.Text161_Sum2.Init();
            this.Text161.TextValue = "";
        }
        public void Datasp_conAnalisisCtaCte__BeginRender(object sender, System.EventArgs e)
        {
            // The same reset cycle for the Datasp_conAnalisisCtaCte band's totals Text76, Text77
            // and Text78.
            this.Text76_Sum.Init();
            this.Text76.TextValue = "";
            this.Text77_Sum.Init();
            this.Text77.TextValue = "";
            this.Text78_Sum1.Init();
            this.Text78.TextValue = "";
            this.Text78_Sum2.Init();
            this.Text78.TextValue = "";
        }
        public void DataBand1__BeginRender(object sender, System.EventArgs e)
        {
            // Resets the DataBand1 accumulators that Text84, Text85 and Text86 read at the end.
            this.Text84_Sum.Init();
            this.Text84.TextValue = "";
            this.Text85_Sum.Init();
            this.Text85.TextValue = "";
            this.Text86_Sum1.Init();
            this.Text86.TextValue = "";
            this.Text86_Sum2.Init();
            this.Text86.TextValue = "";
        }
        public void GroupHeaderBand1__BeginRender(object sender, System.EventArgs e)
        {
            // The same reset cycle for the GroupHeaderBand1 totals Text31, Text32 and Text33.
            this.Text31_Sum.Init();
            this.Text31.TextValue = "";
            this.Text32_Sum.Init();
            this.Text32.TextValue = "";
            this.Text33_Sum1.Init();
            this.Text33.TextValue = "";
            this.Text33_Sum2.Init();
            this.Text33.TextValue = "";
        }
        public void DataBand2__EndRender(object sender, System.EventArgs e)
        {
            // Binds each total field to its _GetValue_End method, which formats the accumulators
            // filled while the band rendered.
            this.Text154.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text154_GetValue_End));
            this.Text156.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text156_GetValue_End));
            this.Text155.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text155_GetValue_End));
        }
        public void GroupHeaderBand3__EndRender(object sender, System.EventArgs e)
        {
            this.Text71.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text71_GetValue_End));
            this.Text74.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text74_GetValue_End));
            this.Text72.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text72_GetValue_End));
        }
        public void GroupHeaderBand4__EndRender(object sender, System.EventArgs e)
        {
            // After a business unit finishes, Text80, Text81 and Text82 take their text from the
            // end methods defined above.
            this.Text80.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text80_GetValue_End));
            this.Text82.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text82_GetValue_End));
            this.Text81.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text81_GetValue_End));
        }
        public void GroupHeaderBand2__EndRender(object sender, System.EventArgs e)
        {
            // After an account finishes, Text66, Text67 and Text68 take their text from their end
            // methods.
            this.Text66.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text66_GetValue_End));
            this.Text68.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text68_GetValue_End));
            this.Text67.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text67_GetValue_End));
        }
        public void GroupHeaderBand5__EndRender(object sender, System.EventArgs e)
        {
            this.Text150.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text150_GetValue_End));
            this.Text152.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text152_GetValue_End));
            this.Text151.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text151_GetValue_End));
        }
        public void GroupHeaderBand6__EndRender(object sender, System.EventArgs e)
        {
            this.Text144.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text144_GetValue_End));
            this.Text146.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text146_GetValue_End));
            this.Text145.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text145_GetValue_End));
        }
        public void GroupHeaderBand7__EndRender(object sender, System.EventArgs e)
        {
            this.Text159.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text159_GetValue_End));
            this.Text161.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text161_GetValue_End));
            this.Text160.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text160_GetValue_End));
        }
        public void Datasp_conAnalisisCtaCte__EndRender(object sender, System.EventArgs e)
        {
            this.Text76.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text76_GetValue_End));
            this.Text78.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text78_GetValue_End));
            this.Text77.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text77_GetValue_End));
        }
        public void DataBand1__EndRender(object sender, System.EventArgs e)
        {
            // After DataBand1 finishes, Text84, Text85 and Text86 are bound to their end methods,
            // replacing the "#%#" placeholders.
            this.Text84.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text84_GetValue_End));
            this.Text86.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text86_GetValue_End));
            this.Text85.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text85_GetValue_End));
        }
        public void GroupHeaderBand1__EndRender(object sender, System.EventArgs e)
        {
            this.Text31.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text31_GetValue_End));
            this.Text33.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text33_GetValue_End));
            this.Text32.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text32_GetValue_End));
        }
        public void GroupHeaderBand5__Rendering(object sender, System.EventArgs e)
        {
            // Runs per row and adds the current debe and haber to four accumulators. For example,
            // a row with debe 100 and haber 0 adds 100 to Text144_Sum and Text152_Sum2, lowering
            // Text152's balance by 100.
            this.Text144_Sum.CalcItem(this.sp_conAnalisisUnidad.debe);
            this.Text145_Sum.CalcItem(this.sp_conAnalisisUnidad.haber);
            this.Text152_Sum1.CalcItem(this.sp_conAnalisisUnidad.haber);
            this.Text152_Sum2.CalcItem(this.sp_conAnalisisUnidad.debe);
        }
        public void GroupHeaderBand6__Rendering(object sender, System.EventArgs e)
        {
            // Adds the same row values to Text146's balance pair and to the Text150 and Text151
            // totals. GroupHeaderBand6__BeginRender resets Text146, and
            // GroupHeaderBand5__BeginRender resets Text150 and Text151.
            this.Text146_Sum1.CalcItem(this.sp_conAnalisisUnidad.haber);
            this.Text146_Sum2.CalcItem(this.sp_conAnalisisUnidad.debe);
            this.Text150_Sum.CalcItem(this.sp_conAnalisisUnidad.debe);
            this.Text151_Sum.CalcItem(this.sp_conAnalisisUnidad.haber);
        }
    }
}
