/*
 * Supplies the cell values, grouping keys, tags and conditional formatting for a Stimulsoft report
 * that lists current-account movements (debe, haber and a running saldo) from the
 * sp_conAnalisisCtaCte data source, under a company header taken from sp_Registro_Sel. Group
 * header handlers return the grouping keys ctacte, cuenta, tipo_docto and num_docto, and a second
 * set of bands repeats them alongside a grouping by uni_negocio. The Saldoenlinea field is state
 * shared across handlers: Text21 reads it to show each row's running balance, Text21_AfterPrint
 * adds the row to it, and several header and footer AfterPrint handlers reset it to zero. Totals
 * and page counters use deferred "#%#" expressions, and their final text comes from the matching
 * _GetValue_End methods once rendering has the sums and page count.
 */
namespace Reports
{
    using System;
    using System.Data;
    using System.Drawing;
    using System.Drawing.Printing;
    using Stimulsoft.Base;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Base.Localization;
    using Stimulsoft.Controls;
    using Stimulsoft.Controls.Win.DotNetBar;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Design;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Dashboard;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Engine;
    using Stimulsoft.Report.Events;
    using Stimulsoft.Report.Export;
    using Stimulsoft.Report.Helper;
    using Stimulsoft.Report.Painters;
    using Stimulsoft.Report.Print;

    public partial class Report : StiReport
    {
        /// <summary>
        /// Builds the final page counter, e.g. page 3 of 7 gives "Página 3 de 7", then passes it
        /// through CheckExcelValue and Text78's TextFormat. TotalPageCount is only final when all
        /// pages exist, which is why this is an end-of-render value.
        /// </summary>
        public string Text78_GetValue_End(StiComponent sender)
        {
            return Text78.TextFormat.Format(this.CheckExcelValue(sender, (("Página " + this.PageNumber.ToString()) + " de ") + this.TotalPageCount.ToString()));
        }

        /// <summary>
        /// Outermost grouping key of the first layout. Stimulsoft opens a new group whenever this
        /// value changes between consecutive rows, so rows need to arrive ordered by ctacte, then
        /// cuenta, tipo_docto and num_docto, or the same holder appears as several groups with
        /// split totals.
        /// </summary>
        public void GroupHeaderBand1__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.ctacte;
        }

        public void Text30__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The caption is identificadorEmp plus a colon, so the label follows that variable
            // rather than fixed text; Text34, Text230 and Text237 use the same variable.
            e.Value = this.ToString(sender, identificadorEmp, true) + ":";
        }

        public void Text26__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows the holder as ctacte and digcte joined by a hyphen, e.g. ctacte 1234 and
            // digcte 5 give "1234-5", then applies Text26's format.
            e.Value = this.Text26.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.ctacte + "-" + sp_conAnalisisCtaCte.digcte));
        }

        public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.nomcte, true);
        }

        public void GroupHeaderBand2__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Second grouping level: cuenta within each ctacte.
            e.Value = sp_conAnalisisCtaCte.cuenta;
        }

        public void Text24__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta:\r\n";
        }

        public void Text25__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.cuenta, true);
        }

        public void Text52__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.NombreCuenta, true);
        }

        public void GroupHeaderBand2_AfterPrint(object sender, System.EventArgs e)
        {
            // Resets the running balance as each account header prints, so the saldo column of a
            // new account starts from zero instead of carrying the previous account's balance.
            this.Saldoenlinea = 0M;
        }

        public void Text11__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número";
        }

        public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha\r\n";
        }

        public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "T";
        }

        public void Text13__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }

        public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Glosa";
        }

        public void Text14__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }

        public void Text15__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#\r\n";
        }

        public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Venc.\r\n";
        }

        public void Text17__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número\r\n";
        }

        public void Text18__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Doc\r\n";
        }

        public void Text20__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }

        public void Text46__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Unidad de Negocio";
        }

        public void Text47__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cod. Uni.";
        }

        public void GroupHeaderBand5__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Third and fourth grouping levels, tipo_docto and then num_docto, so each document's
            // lines print together.
            e.Value = sp_conAnalisisCtaCte.tipo_docto;
        }

        public void GroupHeaderBand6__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.num_docto;
        }

        public void GroupHeaderBand6_AfterPrint(object sender, System.EventArgs e)
        {
            // Resets the running balance at every document header as well, so the saldo column
            // accumulates only within one document.
            this.Saldoenlinea = 0M;
        }

        public void Datasp_conAnalisisCtaCte_fecha__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Date and amount cells hand the raw field to CheckExcelValue and then to the
            // component's own TextFormat, so the display format is set on the component, not here.
            e.Value = this.Datasp_conAnalisisCtaCte_fecha.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.fecha));
        }

        public void Datasp_conAnalisisCtaCte_numero__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // The tag joins Tipo, numero, linea and fecha with " @ " between them; unlike the
            // document tags it has no leading keyword.
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.Tipo, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.numero, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.linea, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.fecha, false);
        }

        public void Datasp_conAnalisisCtaCte_numero__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.numero, true);
        }

        public void Datasp_conAnalisisCtaCte_TipoComprobante__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Maps Tipo to a one-letter code: 1 gives "I", 2 gives "E", 3 gives "T". Switch takes
            // condition and result pairs in order and yields the result paired with the first true
            // condition.
            e.Value = this.ToString(sender, Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch(new object[] {
                        sp_conAnalisisCtaCte.Tipo == 1,
                        "I",
                        sp_conAnalisisCtaCte.Tipo == 2,
                        "E",
                        sp_conAnalisisCtaCte.Tipo == 3,
                        "T"}), true);
        }

        public void Datasp_conAnalisisCtaCte_glosa_linea__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.glosa_linea, true);
        }

        public void Datasp_conAnalisisCtaCte_debe__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Datasp_conAnalisisCtaCte_debe.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.debe));
        }

        public void Datasp_conAnalisisCtaCte_haber__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Datasp_conAnalisisCtaCte_haber.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.haber));
        }

        public void Datasp_conAnalisisCtaCte_NombreDocto__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // The tag is "OPENDOC" followed by sistema, ctacte, tipo_docto and num_docto, all
            // joined by " @ ". The num_docto cell builds the identical string, so a change to this
            // format must be made in both handlers.
            e.Value = "OPENDOC @ " + this.ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }

        public void Datasp_conAnalisisCtaCte_NombreDocto__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.tipo_docto, true);
        }

        public void Datasp_conAnalisisCtaCte_NombreDocto__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Tooltip text comes straight from tooltipdoc; the num_docto cell uses the same field.
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }

        public void Datasp_conAnalisisCtaCte_num_docto__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = "OPENDOC @ " + this.ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }

        public void Datasp_conAnalisisCtaCte_num_docto__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.num_docto, true);
        }

        public void Datasp_conAnalisisCtaCte_num_docto__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }

        private void Datasp_conAnalisisCtaCte_vencimiento_Conditions(object sender, System.EventArgs e)
        {
            // Converts vencimiento to DateTime and compares it with midnight of 1 January 1900.
            // Only on that exact value is the cell restyled and then disabled, so no due date
            // prints for such rows; any other date keeps the designer settings.
            if (((System.DateTime)(StiReport.ChangeType(sp_conAnalisisCtaCte.vencimiento, typeof(System.DateTime), true))) == new System.DateTime(1900, 1, 1, 0, 0, 0, 0))
            {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                // StiConditionPermissions.All lets the whole font be replaced, not just individual
                // attributes.
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = (StiBorder)((IStiBorder)(sender)).Border.Clone();
                ((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }

        public void Datasp_conAnalisisCtaCte_vencimiento__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Datasp_conAnalisisCtaCte_vencimiento.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.vencimiento));
        }

        public void Text16__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.linea, true);
        }

        public void Text21__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The displayed balance is the stored Saldoenlinea plus this row's debe minus haber.
            // The stored value is left unchanged here; Text21_AfterPrint commits it, so the
            // display is correct only if this runs before that handler for the same row.
            e.Value = this.Text21.TextFormat.Format(this.CheckExcelValue(sender, this.Saldoenlinea + (sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber)));
        }

        public void Text21_AfterPrint(object sender, System.EventArgs e)
        {
            // Commits the row into the running balance. Example: start 0; a row with debe 100 and
            // haber 30 shows 70 and stores 70; the next row with debe 0 and haber 50 shows 20 and
            // stores 20. Adding the row in GetValue as well would count it twice.
            this.Saldoenlinea = this.Saldoenlinea + (sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber);
        }

        public void Text48__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text48.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.descripcion));
        }

        public void Text49__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text49.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.uni_negocio));
        }

        public void GroupFooterBand6_AfterPrint(object sender, System.EventArgs e)
        {
            // Resetting at the document footer too means the next group starts from zero even if
            // no document header prints in between.
            this.Saldoenlinea = 0M;
        }

        public void Text56__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text56.TextFormat.Format(this.CheckExcelValue(sender, "Total Cuenta"));
        }

        public void Text53__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The "#%#" prefix together with StoreToPrinted keeps this text as an expression to
            // evaluate later; Text53_GetValue_End supplies the final figure. The expression names
            // GroupHeaderBand1, the ctacte group.
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text53_GetValue_End(StiComponent sender)
        {
            // Final text: Text53_Sum's value converted to decimal, checked for Excel output and
            // formatted by Text53.
            return this.Text53.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text53_Sum.GetValue(), typeof(decimal), true))))).ToString();
        }

        public void Text54__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text54_GetValue_End(StiComponent sender)
        {
            return this.Text54.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text54_Sum.GetValue(), typeof(decimal), true))))).ToString();
        }

        public void Text55__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows the size of the gap between debe and haber totals: debe 500 with haber 800
            // gives 300, and so does debe 800 with haber 500, so which side is larger is not
            // shown.
            e.Value = "#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) ) }";
            e.StoreToPrinted = true;
        }

        public string Text55_GetValue_End(StiComponent sender)
        {
            // Takes the two aggregates Text55_Sum1 and Text55_Sum2 as decimals and prints the
            // absolute value of their difference.
            return this.Text55.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs(((decimal)(StiReport.ChangeType(this.Text55_Sum1.GetValue(), typeof(decimal), true))) - ((decimal)(StiReport.ChangeType(this.Text55_Sum2.GetValue(), typeof(decimal), true)))))).ToString();
        }

        public void Text34__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The total label reads "Total " followed by identificadorEmp.
            e.Value = this.Text34.TextFormat.Format(this.CheckExcelValue(sender, "Total " + identificadorEmp));
        }

        public void Text31__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same expression as Text53, summing debe over GroupHeaderBand1, but its result comes
            // from its own aggregate, Text31_Sum.
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text31_GetValue_End(StiComponent sender)
        {
            return this.Text31.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text31_Sum.GetValue(), typeof(decimal), true))))).ToString();
        }

        public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text32_GetValue_End(StiComponent sender)
        {
            return this.Text32.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text32_Sum.GetValue(), typeof(decimal), true))))).ToString();
        }

        public void Text33__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same absolute difference as Text55, with its value built from Text33_Sum1 and
            // Text33_Sum2.
            e.Value = "#%#{ Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) )}";
            e.StoreToPrinted = true;
        }

        public string Text33_GetValue_End(StiComponent sender)
        {
            return this.Text33.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs(((decimal)(StiReport.ChangeType(this.Text33_Sum1.GetValue(), typeof(decimal), true))) - ((decimal)(StiReport.ChangeType(this.Text33_Sum2.GetValue(), typeof(decimal), true)))))).ToString();
        }

        public void Text70__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text70.TextFormat.Format(this.CheckExcelValue(sender, "Total Informe"));
        }

        public void Text71__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Report-wide totals: the expression names no band, and the value comes from
            // Text71_Sum.
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text71_GetValue_End(StiComponent sender)
        {
            return this.Text71.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text71_Sum.GetValue(), typeof(decimal), true))))).ToString();
        }

        public void Text72__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text72_GetValue_End(StiComponent sender)
        {
            return this.Text72.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text72_Sum.GetValue(), typeof(decimal), true))))).ToString();
        }

        public void Text74__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Report-wide absolute difference of debe and haber, e.g. totals 1000 and 1200 print
            // 200.
            e.Value = "#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber))}";
            e.StoreToPrinted = true;
        }

        public string Text74_GetValue_End(StiComponent sender)
        {
            return this.Text74.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs(((decimal)(StiReport.ChangeType(this.Text74_Sum1.GetValue(), typeof(decimal), true))) - ((decimal)(StiReport.ChangeType(this.Text74_Sum2.GetValue(), typeof(decimal), true)))))).ToString();
        }

        private void PorUniNeg_Conditions(object sender, System.EventArgs e)
        {
            // When Condicion is anything other than 5, the attached component is made transparent,
            // borderless and disabled, so it does not render; with 5 it keeps its designer
            // settings.
            if (Condicion != 5)
            {
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)(sender)).Border = (StiBorder)((IStiBorder)(sender)).Border.Clone();
                ((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }

        public void Text226__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The title comes from the titulo variable.
            e.Value = this.ToString(sender, titulo, true);
        }

        public void Text227__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Header line: FECINI and FECFIN as a two-digit day and month and a four-digit year
            // separated by dots, then identificadorEmp with the range RUTINI to RUTFIN.
            e.Value = this.Text227.TextFormat.Format(this.CheckExcelValue(sender, "FECHA:" + this.Format("{0:dd.MM.yyyy}", FECINI) + "  al " + this.Format("{0:dd.MM.yyyy}", FECFIN) + "    " + identificadorEmp + ": " + RUTINI + " Hasta " + RUTFIN));
        }

        public void Text228__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Second header line: the range CTAINI to CTAFIN and descunineg.
            e.Value = this.Text228.TextFormat.Format(this.CheckExcelValue(sender, "CUENTAS: " + CTAINI + " hasta  " + CTAFIN + "   U.NEGOCIOS: " + descunineg));
        }

        public void Text229__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_Registro_Sel.empresa, true);
        }

        public void Text230__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Company identifier: rutemp in N0 format (thousands separators, no decimals,
            // separator taken from the current culture, e.g. 12345678 gives "12,345,678" under the
            // invariant culture), then a hyphen and digemp.
            e.Value = this.ToString(sender, identificadorEmp, true) + ": " + this.ToString(sender, this.Format("{0:N0}", sp_Registro_Sel.rutemp), true) + " - " + this.ToString(sender, sp_Registro_Sel.digemp, true);
        }

        public void Text231__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Address line joins diremp, Comuna and ciudad with " - ".
            e.Value = this.ToString(sender, sp_Registro_Sel.diremp, true) + " - " + this.ToString(sender, sp_Registro_Sel.Comuna, true) + " - " + this.ToString(sender, sp_Registro_Sel.ciudad, true);
        }

        public void Text232__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_Registro_Sel.giremp, true);
        }

        public void Text233__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Teléfono:    " + this.ToString(sender, sp_Registro_Sel.fonemp1, true);
        }

        public void Text234__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The report's Time value is printed through Text234's TextFormat.
            e.Value = this.Text234.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
        }

        public void Text235__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text235.TextFormat.Format(this.CheckExcelValue(sender, "Emitido el"));
        }

        public void Text236__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Deferred for the same reason as Text78: the page total is only known when rendering
            // has finished; Text236_GetValue_End produces the final text.
            e.Value = "#%#Página {PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;
        }

        public string Text236_GetValue_End(StiComponent sender)
        {
            return this.Text236.TextFormat.Format(this.CheckExcelValue(sender, (("Página " + this.PageNumber.ToString()) + " de ") + this.TotalPageCount.ToString()));
        }

        public void GroupHeaderBand27__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Groups by uni_negocio in the second layout; its header prints "Unidad de Negocios:"
            // and descripcion.
            e.Value = sp_conAnalisisCtaCte.uni_negocio;
        }

        public void Text289__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Unidad de Negocios:\r\n";
        }

        public void Text290__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.descripcion, true);
        }

        public void GroupHeaderBand23__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Repeats the first layout's ctacte, cuenta, tipo_docto and num_docto grouping for a
            // second set of bands; these handlers mirror GroupHeaderBand1, 2, 5 and 6 and must be
            // changed together with them.
            e.Value = sp_conAnalisisCtaCte.ctacte;
        }

        public void Text237__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, identificadorEmp, true) + ":";
        }

        public void Text238__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text238.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.ctacte + "-" + sp_conAnalisisCtaCte.digcte));
        }

        public void Text239__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.nomcte, true);
        }

        public void GroupHeaderBand24__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.cuenta;
        }

        public void Text240__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta:\r\n";
        }

        public void Text241__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.cuenta, true);
        }

        public void Text242__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.NombreCuenta, true);
        }

        public void GroupHeaderBand24_AfterPrint(object sender, System.EventArgs e)
        {
            // Resets the same Saldoenlinea field as GroupHeaderBand2, so both layouts share one
            // running-balance variable.
            this.Saldoenlinea = 0M;
        }

        public void Text243__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número";
        }

        public void Text244__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha\r\n";
        }

        public void Text245__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "T";
        }

        public void Text246__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }

        public void Text247__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Glosa";
        }

        public void Text248__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }

        public void Text249__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#\r\n";
        }

        public void Text250__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Venc.\r\n";
        }

        public void Text251__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número\r\n";
        }

        public void Text252__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Doc\r\n";
        }

        public void Text253__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }

        public void Text254__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Unidad de Negocio";
        }

        public void Text255__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cod. Uni.";
        }

        public void GroupHeaderBand25__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Document-level keys for the second set of bands, tipo_docto and then num_docto, as
            // in GroupHeaderBand5 and 6.
            e.Value = sp_conAnalisisCtaCte.tipo_docto;
        }

        public void GroupHeaderBand26__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.num_docto;
        }
    }
}
