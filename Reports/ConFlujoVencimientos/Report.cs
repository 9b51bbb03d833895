/*
 * Defines the runtime expressions for a Stimulsoft report over the sp_conAnalisisCtaCte data
 * source, grouped by cuenta (GroupHeaderBand3) and by rut (GroupHeaderBand4), with each row's
 * amounts spread over the columns tramo1 to tramo6 and vencido. Most text components get their
 * value from a single TextN__GetValue handler. That handler returns a literal, formats a row field
 * through the component's TextFormat and CheckExcelValue, or builds header text from report
 * variables such as T1 to T5, FECINI, CTAINI/CTAFIN and RUTINI/RUTFIN. Totals take two calls.
 * TextN__GetValue emits a "#%#{...}" aggregate expression with StoreToPrinted set, and the paired
 * TextN_GetValue_End later reads the matching TextN_Sum aggregate, converts it to decimal and
 * formats it. Two Conditions handlers read the Condicion variable and hide the components they are
 * attached to, so Condicion decides which blocks appear.
 */
using Stimulsoft.Base;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Components;
using System.Drawing;
namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Totals tramo1 over GroupHeaderBand1. Only the "#%#" expression text is produced here;
        /// the number is supplied afterwards by Text79_GetValue_End from Text79_Sum. The two
        /// methods must stay consistent: the field named in this expression is what the reader of
        /// the matching _Sum aggregate expects.
        /// </summary>
        public void Text79__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.tramo1)}";
            // StoreToPrinted keeps this placeholder on the printed copy of the component. Every
            // aggregate handler in this class sets it alongside its "#%#" expression, and PageNofM
            // does the same.
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Gets the final text by reading Text79_Sum, converting it to decimal with
        /// StiReport.ChangeType, passing it through CheckExcelValue and formatting it with Text79's
        /// own TextFormat. Number formatting is therefore changed on the component, not in this
        /// method.
        /// </summary>
        public string Text79_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // For example, if the group's tramo1 values are 100.50 and 200, the aggregate yields
            // 300.50, which is then rendered in Text79's number format.
            return this.Text79.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text79_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Same two-step group total as Text79, here for tramo2 over GroupHeaderBand1; its value
        /// comes back through Text82_GetValue_End.
        /// </summary>
        public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.tramo2)}";
            e.StoreToPrinted = true;
        }

        public string Text82_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text82.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text82_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Same two-step group total for tramo3 over GroupHeaderBand1, completed by
        /// Text87_GetValue_End.
        /// </summary>
        public void Text87__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.tramo3)}";
            e.StoreToPrinted = true;
        }

        public string Text87_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text87.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text87_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Same two-step group total for tramo4 over GroupHeaderBand1, completed by
        /// Text90_GetValue_End.
        /// </summary>
        public void Text90__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.tramo4)}";
            e.StoreToPrinted = true;
        }

        public string Text90_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text90.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text90_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Same two-step group total for tramo5 over GroupHeaderBand1, completed by
        /// Text93_GetValue_End.
        /// </summary>
        public void Text93__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.tramo5)}";
            e.StoreToPrinted = true;
        }

        public string Text93_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text93.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text93_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Same two-step group total for tramo6 over GroupHeaderBand1, completed by
        /// Text96_GetValue_End.
        /// </summary>
        public void Text96__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.tramo6)}";
            e.StoreToPrinted = true;
        }

        public string Text96_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text96.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text96_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Group total of the vencido column over GroupHeaderBand1, completed by
        /// Text27_GetValue_End.
        /// </summary>
        public void Text27__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.vencido)}";
            e.StoreToPrinted = true;
        }

        public string Text27_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text27.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text27_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Label for the report-wide total row made of Text99 to Text108. The constant still goes
        /// through CheckExcelValue and TextFormat, the same path the numeric cells use.
        /// </summary>
        public void Text98__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text98.TextFormat.Format(this.CheckExcelValue(sender, "Total Informe"));
        }

        /// <summary>
        /// SumRunning is bound to the data band Datasp_conAnalisisCtaCte rather than to a group
        /// header. It keeps accumulating across every printed row instead of restarting at each
        /// cuenta or rut group, which is what makes this row a whole-report figure for vencido.
        /// </summary>
        public void Text99__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(Datasp_conAnalisisCtaCte,sp_conAnalisisCtaCte.vencido)}";
            e.StoreToPrinted = true;
        }

        public string Text99_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text99.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text99_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Report-wide running total of tramo1 over the data band, completed by
        /// Text100_GetValue_End.
        /// </summary>
        public void Text100__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(Datasp_conAnalisisCtaCte,sp_conAnalisisCtaCte.tramo1)}";
            e.StoreToPrinted = true;
        }

        public string Text100_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text100.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text100_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Report-wide running total of tramo2 over the data band, completed by
        /// Text101_GetValue_End.
        /// </summary>
        public void Text101__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(Datasp_conAnalisisCtaCte,sp_conAnalisisCtaCte.tramo2)}";
            e.StoreToPrinted = true;
        }

        public string Text101_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text101.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text101_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Report-wide running total of tramo3 over the data band, completed by
        /// Text105_GetValue_End.
        /// </summary>
        public void Text105__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(Datasp_conAnalisisCtaCte,sp_conAnalisisCtaCte.tramo3)}";
            e.StoreToPrinted = true;
        }

        public string Text105_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text105.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text105_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Report-wide running total of tramo4 over the data band, completed by
        /// Text106_GetValue_End.
        /// </summary>
        public void Text106__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(Datasp_conAnalisisCtaCte,sp_conAnalisisCtaCte.tramo4)}";
            e.StoreToPrinted = true;
        }

        public string Text106_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text106.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text106_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Report-wide running total of tramo5 over the data band, completed by
        /// Text107_GetValue_End.
        /// </summary>
        public void Text107__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(Datasp_conAnalisisCtaCte,sp_conAnalisisCtaCte.tramo5)}";
            e.StoreToPrinted = true;
        }

        public string Text107_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text107.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text107_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Report-wide running total of tramo6 over the data band, completed by
        /// Text108_GetValue_End.
        /// </summary>
        public void Text108__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(Datasp_conAnalisisCtaCte,sp_conAnalisisCtaCte.tramo6)}";
            e.StoreToPrinted = true;
        }

        public string Text108_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text108.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text108_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Hides its component for every Condicion value except 2. Read together with
        /// GroupHeaderBand4_Conditions: Condicion 1 hides both targets, 2 keeps both, and any other
        /// value such as 3 hides only the components using this handler.
        /// </summary>
        private void Por_Rut_Conditions(object sender, System.EventArgs e)
        {
            // Clears the fill and the border sides, then sets Enabled to false, so both the
            // appearance and the enabled state are reset in one place.
            if (Condicion != 2)
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Report title; the trailing CRLF adds a line break after the text inside the
            // component.
            e.Value = "Flujo de Vencimientos de Documentos\r\n";
        }

        public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Company display name taken from the nombre_fantasia field of the sp_Registro_Sel
            // source, not from the main data source.
            e.Value = this.ToString(sender, this.sp_Registro_Sel.nombre_fantasia, true);
        }

        public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Current date, rendered with Text3's date format.
            e.Value = this.Text3.TextFormat.Format(this.CheckExcelValue(sender, this.Today));
        }

        public void Text4__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Por Rut";
        }

        public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha Control:";
        }

        public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuentas :";
        }

        public void Text7__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Value for the "Fecha Control:" label (Text5), taken from the FECINI report variable
            // and formatted by Text7's TextFormat.
            e.Value = this.Text7.TextFormat.Format(this.CheckExcelValue(sender, this.FECINI));
        }

        public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Builds the account range from two report variables; for example, CTAINI 1101 and
            // CTAFIN 1199 give "1101 al 1199" before formatting.
            e.Value = this.Text8.TextFormat.Format(this.CheckExcelValue(sender, (this.CTAINI + " al " + this.CTAFIN)));
        }

        public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Label built from the identificadorEmp variable with a colon appended, so a value X
            // prints as "X:". Text191 shows the matching range.
            e.Value = this.ToString(sender, this.identificadorEmp, true) + ":";
        }

        public void Text191__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The rut range from RUTINI and RUTFIN, joined with " al " in the same way as the
            // account range in Text8.
            e.Value = this.Text191.TextFormat.Format(this.CheckExcelValue(sender, (this.RUTINI + " al " + this.RUTFIN)));
        }

        /// <summary>
        /// Page "N of M" is deferred like the totals, since the total page count only exists once
        /// every page has been laid out. Text12_GetValue_End supplies the text.
        /// </summary>
        public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }

        public string Text12_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.ToString(sender, this.PageNofM, true);
        }

        /// <summary>
        /// Group condition for GroupHeaderBand3. A new cuenta group starts when this value differs
        /// from the previous row's, and every Sum(GroupHeaderBand3, ...) below restarts with it.
        /// </summary>
        public void GroupHeaderBand3__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conAnalisisCtaCte.cuenta;
        }

        public void Text13__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta:";
        }

        public void Text14__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Account header text: the cuenta code, two spaces, then NombreCuenta.
            e.Value = this.Text14.TextFormat.Format(this.CheckExcelValue(sender, (this.sp_conAnalisisCtaCte.cuenta + "  " + this.sp_conAnalisisCtaCte.NombreCuenta)));
        }

        /// <summary>
        /// Group condition for GroupHeaderBand4. Every Sum(GroupHeaderBand4, ...) handler totals
        /// the rows of one rut group.
        /// </summary>
        public void GroupHeaderBand4__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conAnalisisCtaCte.rut;
        }

        /// <summary>
        /// Hides the rut group header only when Condicion is exactly 1; every other value leaves it
        /// visible.
        /// </summary>
        private void GroupHeaderBand4_Conditions(object sender, System.EventArgs e)
        {
            if (Condicion == 1)
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text16__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.identificadorEmp, true) + ":";
        }

        public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Formats rut with "{0:N0}", which inserts culture-dependent group separators and no
            // decimals, then appends a hyphen and dv. For example, rut 12345678 and dv 5 give
            // "12,345,678-5" under a comma-grouping culture.
            e.Value = this.Text29.TextFormat.Format(this.CheckExcelValue(sender, (this.Format("{0:N0}", this.sp_conAnalisisCtaCte.rut) + "-" + this.sp_conAnalisisCtaCte.dv)));
        }

        public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.nomcte, true);
        }

        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta Corriente";
        }

        public void Text45__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Header for the column past the last bucket, built from the sum of T1 to T5. With
            // five numeric widths of 30 it reads "Sobre 150". The nested parentheses do not change
            // that sum for numbers.
            e.Value = "Sobre " + this.ToString(sender, (this.T1 + (this.T2 + (this.T3 + (this.T4 + this.T5)))), true) + "\r\n";
        }

        public void Text50__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Monto";
        }

        public void Text51__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The first bucket header runs from 0 to T1; for example, T1 of 30 gives "0 a 30".
            e.Value = "0 a " + this.ToString(sender, this.T1, true) + "\r\n";
        }

        public void Text57__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Each bucket header starts one past the previous cumulative limit and ends at the
            // next cumulative limit. With all widths at 30 this reads "31 a 60". Changing T1
            // therefore shifts every later header.
            e.Value = this.ToString(sender, (this.T1 + 1), true) + " a " + this.ToString(sender, (this.T1 + this.T2), true) + "\r\n";
        }

        public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The third bucket covers T1+T2+1 to T1+T2+T3; with widths of 30 it reads "61 a 90".
            e.Value = this.ToString(sender, ((this.T1 + this.T2) + 1), true) + " a " + this.ToString(sender, ((this.T1 + this.T2) + this.T3), true) + "\r\n";
        }

        public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The fourth bucket covers T1+T2+T3+1 to T1+T2+T3+T4; with widths of 30 it reads "91 a
            // 120".
            e.Value = this.ToString(sender, (((this.T1 + this.T2) + this.T3) + 1), true) + " a " + this.ToString(sender, (((this.T1 + this.T2) + this.T3) + this.T4), true) + "\r\n";
        }

        public void Text63__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The fifth bucket ends at T1+T2+T3+T4+T5, the same figure Text45 prints after
            // "Sobre". With widths of 30 it reads "121 a 150", followed by "Sobre 150".
            e.Value = this.ToString(sender, ((((this.T1 + this.T2) + this.T3) + this.T4) + 1), true) + " a " + this.ToString(sender, (((this.T1 + this.T2) + this.T3) + (this.T4 + this.T5)), true) + "\r\n";
        }

        public void Text44__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Vencido";
        }

        public void Text65__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Due date of the row, rendered with Text65's date format.
            e.Value = this.Text65.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.fechaven));
        }

        public void Text66__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.numero, true);
        }

        public void Text69__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.alias_doc, true);
        }

        public void Text77__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.glosa_linea, true);
        }

        public void Text78__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-row tramo6 amount. Text84, Text85, Text86, Text88 and Text91 show tramo1 to
            // tramo5 the same way.
            e.Value = this.Text78.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.tramo6));
        }

        public void Text80__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-rut total of saldo over GroupHeaderBand4, completed by Text80_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.saldo)}";
            e.StoreToPrinted = true;
        }

        public string Text80_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text80.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text80_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text84.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.tramo1));
        }

        public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text85.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.tramo2));
        }

        public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text86.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.tramo3));
        }

        public void Text88__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text88.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.tramo4));
        }

        public void Text91__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text91.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.tramo5));
        }

        public void Text67__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-rut total of vencido, completed by Text67_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.vencido)}";
            e.StoreToPrinted = true;
        }

        public string Text67_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text67.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text67_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text102__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The same per-rut saldo aggregate as Text80, computed separately through its own
            // Text102_Sum for a different component.
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.saldo)}";
            e.StoreToPrinted = true;
        }

        public string Text102_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text102.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text102_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text103__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-rut total of tramo1, completed by Text103_GetValue_End. Text104, Text109,
            // Text110, Text111 and Text112 repeat this for tramo2 to tramo6.
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.tramo1)}";
            e.StoreToPrinted = true;
        }

        public string Text103_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text103.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text103_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text104__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.tramo2)}";
            e.StoreToPrinted = true;
        }

        public string Text104_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text104.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text104_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text109__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.tramo3)}";
            e.StoreToPrinted = true;
        }

        public string Text109_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text109.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text109_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text110__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.tramo4)}";
            e.StoreToPrinted = true;
        }

        public string Text110_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text110.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text110_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text111__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.tramo5)}";
            e.StoreToPrinted = true;
        }

        public string Text111_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text111.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text111_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text112__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.tramo6)}";
            e.StoreToPrinted = true;
        }

        public string Text112_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text112.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text112_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text94__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Repeats Text29's rut-dv formatting for a second component.
            e.Value = this.Text94.TextFormat.Format(this.CheckExcelValue(sender, (this.Format("{0:N0}", this.sp_conAnalisisCtaCte.rut) + "-" + this.sp_conAnalisisCtaCte.dv)));
        }

        public void Text129__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.nomcte, true);
        }

        public void Text137__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The same per-rut vencido aggregate as Text67, computed separately through
            // Text137_Sum.
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.vencido)}";
            e.StoreToPrinted = true;
        }

        public string Text137_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text137.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text137_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text113__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Label for the per-cuenta total row made of Text114 to Text119, whose sums are taken
            // over GroupHeaderBand3.
            e.Value = this.Text113.TextFormat.Format(this.CheckExcelValue(sender, "Total Cuenta"));
        }

        public void Text114__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-cuenta total of saldo; it restarts at each GroupHeaderBand3 group and is
            // completed by Text114_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisCtaCte.saldo)}";
            e.StoreToPrinted = true;
        }

        public string Text114_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text114.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text114_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text115__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-cuenta total of tramo1, completed by Text115_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisCtaCte.tramo1)}";
            e.StoreToPrinted = true;
        }

        public string Text115_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text115.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text115_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text116__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-cuenta total of tramo2, completed by Text116_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisCtaCte.tramo2)}";
            e.StoreToPrinted = true;
        }

        public string Text116_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text116.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text116_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text117__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-cuenta total of tramo3, completed by Text117_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisCtaCte.tramo3)}";
            e.StoreToPrinted = true;
        }

        public string Text117_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text117.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text117_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text118__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-cuenta total of tramo4, completed by Text118_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisCtaCte.tramo4)}";
            e.StoreToPrinted = true;
        }

        public string Text118_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text118.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text118_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text119__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-cuenta total of tramo5, completed by Text119_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisCtaCte.tramo5)}";
            e.StoreToPrinted = true;
        }

        public string Text119_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text119.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text119_Sum.GetValue(), typeof(decimal), true)));
        }
    }
}
