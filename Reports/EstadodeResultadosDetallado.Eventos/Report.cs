/*
 * Fills the text, filter, grouping and visibility events of a Stimulsoft report. The header comes
 * from the current sp_Registro_Sel row, and the body comes from sp_conEstadoResultadoDetallado
 * rows. Two body sections split the rows by codTipoTotal: DataBand3 takes values up to 2 and
 * DataBand4 takes values from 3 to 4. Each section groups rows by codTipoTotal and then by
 * cuentaER. Rows and footers are disabled when their balances or group sums are zero, or when
 * their description matches ToString(""). Footer totals are emitted as "#%#{Sum(...)}" strings
 * with StoreToPrinted set, and paired _GetValue_End methods format the matching Text*_Sum value.
 * The acumulado field decides whether the accumulated-balance cells stay enabled.
 */
namespace Reports
{
    using System;
    using System.Drawing;
    using System.Linq;
    using System.Data;
    using System.Drawing.Printing;
    using System.Windows.Forms;
    using Stimulsoft.Base;
    using Stimulsoft.Base.Localization;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;

    public partial class Report : Stimulsoft.Report.StiReport
    {

        /// <summary>
        /// Header text: the giremp field of the current sp_Registro_Sel row, converted through the
        /// report's ToString overload with the component as sender.
        /// </summary>
        public void Text62__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ((string)(this.ToString(sender, this.sp_Registro_Sel.giremp, true)));
        }

        public void Text100__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Prefixes the legal representative's nombre_rep with the fixed "REP. LEGAL: " label.
            e.Value = ("REP. LEGAL: " + ((string)(this.ToString(sender, this.sp_Registro_Sel.nombre_rep, true))));
        }

        public void Text111__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Joins three parts as "<identificadorEmp>: <rutemp> - <digemp>", with rutemp
            // formatted by "{0:N0}" (no decimals, with group separators). Example:
            // identificadorEmp "X", rutemp 12345678 and digemp "9" give "X: 12,345,678 - 9" under
            // a culture whose group separator is a comma.
            e.Value = ((string)(this.ToString(sender, this.identificadorEmp, true))) + ": " + ((string)(this.ToString(sender, this.Format("{0:N0}", this.sp_Registro_Sel.rutemp), true))) + " - " + ((string)(this.ToString(sender, this.sp_Registro_Sel.digemp, true)));
        }

        public void Text71__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Fixed column heading with no data dependency; Text72 below is the same kind of
            // heading.
            e.Value = ("Cuenta");
        }

        public void Text72__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ("Mes Emisión");
        }

        /// <summary>
        /// Hides the accumulated heading unless acumulado is exactly 1. Any other value, such as 0
        /// or 2, restyles the component and then disables it, so it is left out of the output. All
        /// other *_Conditions methods with the same body apply this rule to their own component.
        /// </summary>
        private void Text74_Conditions(object sender, System.EventArgs e)
        {
            if ((this.acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.FromArgb(((int)(255)), ((int)(255)), ((int)(0)), ((int)(0))));
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                // The font is applied first. The border is then replaced by a clone whose Side is
                // cleared, so the change is made on a new border object rather than on the one
                // that was previously assigned.
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(((Stimulsoft.Report.Components.StiComponent)(sender)), new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }

        }

        public void Text74__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Heading for the accumulated column; Text74_Conditions decides whether it appears.
            e.Value = ("Acumulado");
        }

        /// <summary>
        /// Outer group key for the first section: rows that share a codTipoTotal value fall into
        /// one GroupHeaderBand4 group. GroupFooterBand5, Text90 and Text91 total over this group.
        /// </summary>
        public void GroupHeaderBand4__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = (this.sp_conEstadoResultadoDetallado.codTipoTotal);
        }

        /// <summary>
        /// Inner group key: cuentaER. GroupHeaderBand5 is the scope of the per-account sums used by
        /// GroupFooterBand4, Text85 and Text86.
        /// </summary>
        public void GroupHeaderBand5__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = (this.sp_conEstadoResultadoDetallado.cuentaER);
        }

        /// <summary>
        /// Decides whether a detail row of the first section is shown. Example: saldoMes 0 and
        /// saldoAcumulado 0 disable the row. saldoMes 0 and saldoAcumulado 150 keep the row unless
        /// its description matches. This check reads saldoAcumulado whatever acumulado holds, so a
        /// row with only an accumulated balance still prints when the accumulated column is
        /// disabled.
        /// </summary>
        private void DataBand3_Conditions(object sender, System.EventArgs e)
        {
            if (((this.sp_conEstadoResultadoDetallado.saldoAcumulado == ((decimal)(0))) 
                        && (this.sp_conEstadoResultadoDetallado.saldoMes == ((decimal)(0)))))
            {
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
            else
            {
                // Reached only when at least one balance is non-zero. The row is still disabled
                // when descripcion, lower-cased, equals the lower-cased result of ToString("").
                if ((this.sp_conEstadoResultadoDetallado.descripcion.ToString().ToLower() == this.ToString("").ToLower()))
                {
                    ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                    ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                    ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
                }

            }

        }

        /// <summary>
        /// Row filter for the first section: codTipoTotal is converted to decimal and must be at
        /// most 2. Example: 1 and 2 pass, while 3 fails here and is picked up by
        /// DataBand4__GetFilter instead.
        /// </summary>
        public void DataBand3__GetFilter(object sender, Stimulsoft.Report.Events.StiFilterEventArgs e)
        {
            e.Value = (((decimal)(StiReport.ChangeType(this.sp_conEstadoResultadoDetallado.codTipoTotal, typeof(decimal), true))) <= ((decimal)(2)));
        }

        public void Text77__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Row description text. The same field drives the hide rule in DataBand3_Conditions.
            e.Value = ((string)(this.ToString(sender, this.sp_conEstadoResultadoDetallado.descripcion, true)));
        }

        public void Text78__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The month balance goes through CheckExcelValue before Text78's own TextFormat turns
            // it into text.
            e.Value = Text78.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conEstadoResultadoDetallado.saldoMes));
        }

        /// <summary>
        /// Same rule as Text74_Conditions, applied to the per-row accumulated cell.
        /// </summary>
        private void Text79_Conditions(object sender, System.EventArgs e)
        {
            if ((this.acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.FromArgb(((int)(255)), ((int)(255)), ((int)(0)), ((int)(0))));
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(((Stimulsoft.Report.Components.StiComponent)(sender)), new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }

        }

        public void Text79__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-row accumulated balance, formatted like Text78. It is visible only when
            // acumulado is 1, because Text79_Conditions disables it otherwise.
            e.Value = Text79.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conEstadoResultadoDetallado.saldoAcumulado));
        }

        public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Account code of the current row.
            e.Value = ((string)(this.ToString(sender, this.sp_conEstadoResultadoDetallado.cuenta, true)));
        }

        /// <summary>
        /// Value provider named by the Totals.Sum call in GroupFooterBand4_Conditions. It returns
        /// the current row's saldoMes, so the sum adds the month balances of one GroupHeaderBand5
        /// group.
        /// </summary>
        public void GetTotal5(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = (this.sp_conEstadoResultadoDetallado.saldoMes);
        }

        /// <summary>
        /// Example: an account group whose month sum is 0 with acumulado 0 is hidden without
        /// reading Text86_Sum. With acumulado 1 and Text86_Sum 500, it stays visible unless
        /// descripcionER matches. Text86_Sum is read at the moment the condition runs.
        /// </summary>
        private void GroupFooterBand4_Conditions(object sender, System.EventArgs e)
        {
            // The footer is hidden when its account's month total is exactly zero or its
            // descripcionER matches the text of ToString(""). With acumulado 1 a zero month total
            // hides it only when the accumulated total (Text86_Sum) is zero too.
            if (((Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand5, this, "GetTotal5") == ((decimal)(0)) && (this.acumulado != 1 || ((decimal)(StiReport.ChangeType(this.Text86_Sum.GetValue(), typeof(decimal), true))) == ((decimal)(0)))) 
                        || (this.sp_conEstadoResultadoDetallado.descripcionER.ToString().ToLower() == this.ToString("").ToLower())))
            {
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }

        }

        public void GetTotal6(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Returns the current row's saldoMes, the same value GetTotal5 gives.
            e.Value = (this.sp_conEstadoResultadoDetallado.saldoMes);
        }

        public void Text83__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Fixed caption of the account footer.
            e.Value = ("TOTAL");
        }

        public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Footer label: descripcionER, the same field whose match against ToString("") hides
            // this footer.
            e.Value = ((string)(this.ToString(sender, this.sp_conEstadoResultadoDetallado.descripcionER, true)));
        }

        public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Emits the sum of saldoMes over the current GroupHeaderBand5 group as an expression
            // string rather than a number. StoreToPrinted is set, and Text85_GetValue_End gives
            // the final text from Text85_Sum.
            e.Value = ("#%#{Sum(GroupHeaderBand5,sp_conEstadoResultadoDetallado.saldoMes)}");
            e.StoreToPrinted = true;
        }

        public string Text85_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Text85_Sum's value is converted to decimal, passed through CheckExcelValue and
            // formatted with Text85's TextFormat. Text86, Text90, Text91, Text98, Text99 and
            // Text115 each follow this pattern with their own *_Sum.
            return Text85.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text85_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Disables the account footer's accumulated total unless acumulado is 1.
        /// </summary>
        private void Text86_Conditions(object sender, System.EventArgs e)
        {
            if ((this.acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.FromArgb(((int)(255)), ((int)(255)), ((int)(0)), ((int)(0))));
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(((Stimulsoft.Report.Components.StiComponent)(sender)), new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }

        }

        public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Accumulated counterpart of Text85 over the same GroupHeaderBand5 scope. Its
            // Text86_Sum is also read by GroupFooterBand4_Conditions.
            e.Value = ("#%#{Sum(GroupHeaderBand5,sp_conEstadoResultadoDetallado.saldoAcumulado)}");
            e.StoreToPrinted = true;
        }

        public string Text86_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Same conversion and formatting as Text85_GetValue_End, applied to Text86_Sum.
            return Text86.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text86_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Applies the acumulado rule to Text88; only this condition for Text88 appears here.
        /// </summary>
        private void Text88_Conditions(object sender, System.EventArgs e)
        {
            if ((this.acumulado != 1))
            {

                ((IStiTextBrush)(sender)).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.FromArgb(((int)(255)), ((int)(255)), ((int)(0)), ((int)(0))));
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(((Stimulsoft.Report.Components.StiComponent)(sender)), new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }

        }

        /// <summary>
        /// Value provider for the Totals.Sum call in GroupFooterBand5_Conditions: the current row's
        /// saldoMes, summed over the GroupHeaderBand4 group.
        /// </summary>
        public void GetTotal7(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = (this.sp_conEstadoResultadoDetallado.saldoMes);
        }

        /// <summary>
        /// Example: if one codTipoTotal group holds two accounts with month sums 100 and -100, the
        /// group sum is 0. This footer is then disabled, even though each account footer showed a
        /// non-zero value. Unlike GroupFooterBand4_Conditions, acumulado is not consulted here.
        /// </summary>
        private void GroupFooterBand5_Conditions(object sender, System.EventArgs e)
        {
            // The type-total footer uses the GroupHeaderBand4 (codTipoTotal) total. Its visibility
            // therefore depends on the whole type's month sum, plus whether descTipoTotal matches
            // the text of ToString("").
            if (((Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand4, this, "GetTotal7") == ((decimal)(0))) 
                        || (this.sp_conEstadoResultadoDetallado.descTipoTotal.ToString().ToLower() == this.ToString("").ToLower())))
            {
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }

        }

        public void GetTotal8(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Returns the current row's saldoMes, the same value GetTotal7 gives.
            e.Value = (this.sp_conEstadoResultadoDetallado.saldoMes);
        }

        public void Text89__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Type-footer label: descTipoTotal, also the field that GroupFooterBand5_Conditions
            // matches against ToString("").
            e.Value = ((string)(this.ToString(sender, this.sp_conEstadoResultadoDetallado.descTipoTotal, true)));
        }

        public void Text90__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // This uses the deferred total from Text85 over saldoMes, but it sits in the footer
            // driven by descTipoTotal. It is scoped to GroupHeaderBand4, so the reset point
            // follows the codTipoTotal header.
            e.Value = ("#%#{Sum(GroupHeaderBand4,sp_conEstadoResultadoDetallado.saldoMes)}");
            // StoreToPrinted pairs this expression with Text90_GetValue_End, which produces the
            // displayed number from Text90_Sum.
            e.StoreToPrinted = true;
        }

        public string Text90_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts Text90_Sum to decimal, passes it through CheckExcelValue and applies
            // Text90's TextFormat.
            return Text90.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text90_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Disables the type footer's accumulated total unless acumulado is 1.
        /// </summary>
        private void Text91_Conditions(object sender, System.EventArgs e)
        {
            if ((this.acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.FromArgb(((int)(255)), ((int)(255)), ((int)(0)), ((int)(0))));
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(((Stimulsoft.Report.Components.StiComponent)(sender)), new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }

        }

        public void Text91__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // This is the accumulated counterpart of Text90, scoped to GroupHeaderBand4 in the
            // same way.
            e.Value = ("#%#{Sum(GroupHeaderBand4,sp_conEstadoResultadoDetallado.saldoAcumulado)}");
            // As with Text90, the final text comes from Text91_GetValue_End.
            e.StoreToPrinted = true;
        }

        public string Text91_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Same conversion and formatting chain, applied to Text91_Sum.
            return Text91.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text91_Sum.GetValue(), typeof(decimal), true)))));
        }

        public void Text97__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Fixed caption for the closing total of the first section.
            e.Value = ("TOTAL RESULTADO OPERACIONAL O DE EXPLOTACIÓN");
        }

        public void Text98__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Scoped to DataBand3 rather than to a group, so the sum spans the rows that pass
            // DataBand3__GetFilter (codTipoTotal at most 2) and covers both groups of that
            // section.
            e.Value = ("#%#{Sum(DataBand3,sp_conEstadoResultadoDetallado.saldoMes)}");
            e.StoreToPrinted = true;
        }

        public string Text98_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Final text for Text98, built from Text98_Sum with the same conversion and formatting
            // chain.
            return Text98.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text98_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Disables the first section's closing accumulated total unless acumulado is 1.
        /// </summary>
        private void Text99_Conditions(object sender, System.EventArgs e)
        {
            if ((this.acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.FromArgb(((int)(255)), ((int)(255)), ((int)(0)), ((int)(0))));
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(((Stimulsoft.Report.Components.StiComponent)(sender)), new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }

        }

        public void Text99__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Accumulated counterpart of Text98 over the same DataBand3 scope.
            e.Value = ("#%#{Sum(DataBand3,sp_conEstadoResultadoDetallado.saldoAcumulado)}");
            e.StoreToPrinted = true;
        }

        public string Text99_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Final text for Text99, built from Text99_Sum.
            return Text99.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text99_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Applies the acumulado rule to Text101.
        /// </summary>
        private void Text101_Conditions(object sender, System.EventArgs e)
        {
            if ((this.acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.FromArgb(((int)(255)), ((int)(255)), ((int)(0)), ((int)(0))));
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(((Stimulsoft.Report.Components.StiComponent)(sender)), new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }

        }

        /// <summary>
        /// Outer group key for the second section, again codTipoTotal. Its rows come only from
        /// DataBand4's filter range.
        /// </summary>
        public void GroupHeaderBand6__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = (this.sp_conEstadoResultadoDetallado.codTipoTotal);
        }

        public void GroupHeaderBand7__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Inner group key for the second section: cuentaER. It is the scope of GetTotal9,
            // Text115 and Text116.
            e.Value = (this.sp_conEstadoResultadoDetallado.cuentaER);
        }

        /// <summary>
        /// Same row rule as DataBand3_Conditions: disabled when both balances are exactly zero, or
        /// when descripcion matches ToString("").
        /// </summary>
        private void DataBand4_Conditions(object sender, System.EventArgs e)
        {
            if (((this.sp_conEstadoResultadoDetallado.saldoAcumulado == ((decimal)(0))) 
                        && (this.sp_conEstadoResultadoDetallado.saldoMes == ((decimal)(0)))))
            {
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
            else
            {
                // Reached only when at least one balance is non-zero.
                if ((this.sp_conEstadoResultadoDetallado.descripcion.ToString().ToLower() == this.ToString("").ToLower()))
                {
                    ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                    ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                    ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
                }

            }

        }

        public void DataBand4__GetFilter(object sender, Stimulsoft.Report.Events.StiFilterEventArgs e)
        {
            // Keeps rows whose codTipoTotal, as a decimal, lies from 3 to 4 inclusive. Example: 2
            // goes to DataBand3, 3 and 4 pass, and 5 passes neither filter. A value such as 3.5
            // would also pass, because the comparison is on decimals.
            e.Value = ((((decimal)(StiReport.ChangeType(this.sp_conEstadoResultadoDetallado.codTipoTotal, typeof(decimal), true))) >= ((decimal)(3))) 
                        && (((decimal)(StiReport.ChangeType(this.sp_conEstadoResultadoDetallado.codTipoTotal, typeof(decimal), true))) <= ((decimal)(4))));
        }

        public void Text107__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ((string)(this.ToString(sender, this.sp_conEstadoResultadoDetallado.descripcion, true)));
        }

        public void Text108__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Month balance of a second-section row, formatted like Text78.
            e.Value = Text108.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conEstadoResultadoDetallado.saldoMes));
        }

        /// <summary>
        /// Disables the second section's per-row accumulated cell unless acumulado is 1.
        /// </summary>
        private void Text109_Conditions(object sender, System.EventArgs e)
        {
            if ((this.acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.FromArgb(((int)(255)), ((int)(255)), ((int)(0)), ((int)(0))));
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(((Stimulsoft.Report.Components.StiComponent)(sender)), new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }

        }

        public void Text109__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-row accumulated balance, visible only when Text109_Conditions leaves it enabled.
            e.Value = Text109.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conEstadoResultadoDetallado.saldoAcumulado));
        }

        public void Text112__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Account code of the current second-section row.
            e.Value = ((string)(this.ToString(sender, this.sp_conEstadoResultadoDetallado.cuenta, true)));
        }

        /// <summary>
        /// Value provider for GroupFooterBand6_Conditions: saldoMes, summed over the
        /// GroupHeaderBand7 group.
        /// </summary>
        public void GetTotal9(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = (this.sp_conEstadoResultadoDetallado.saldoMes);
        }

        /// <summary>
        /// Account footer of the second section. Unlike GroupFooterBand4_Conditions, a zero month
        /// sum hides it whatever acumulado holds. Example: month sum 0 with accumulated sum 800 and
        /// acumulado 1 still disables the footer.
        /// </summary>
        private void GroupFooterBand6_Conditions(object sender, System.EventArgs e)
        {
            if (((Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand7, this, "GetTotal9") == ((decimal)(0))) 
                        || (this.sp_conEstadoResultadoDetallado.descripcionER.ToString().ToLower() == this.ToString("").ToLower())))
            {
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }

        }

        public void GetTotal10(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Returns the current row's saldoMes, the same value GetTotal9 gives.
            e.Value = (this.sp_conEstadoResultadoDetallado.saldoMes);
        }

        public void Text113__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Fixed caption of the second section's account footer.
            e.Value = ("TOTAL");
        }

        public void Text114__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Footer label from descripcionER, the field also tested in
            // GroupFooterBand6_Conditions.
            e.Value = ((string)(this.ToString(sender, this.sp_conEstadoResultadoDetallado.descripcionER, true)));
        }

        public void Text115__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Sum of saldoMes over the current GroupHeaderBand7 group. Text115_GetValue_End turns
            // Text115_Sum into the shown text.
            e.Value = ("#%#{Sum(GroupHeaderBand7,sp_conEstadoResultadoDetallado.saldoMes)}");
            e.StoreToPrinted = true;
        }

        public string Text115_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts Text115_Sum to decimal, passes it through CheckExcelValue and applies
            // Text115's TextFormat.
            return Text115.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text115_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Disables the second section's account-footer accumulated total unless acumulado is 1.
        /// </summary>
        private void Text116_Conditions(object sender, System.EventArgs e)
        {
            if ((this.acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.FromArgb(((int)(255)), ((int)(255)), ((int)(0)), ((int)(0))));
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(((Stimulsoft.Report.Components.StiComponent)(sender)), new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }

        }

        public void Text116__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Accumulated counterpart of Text115 over the same GroupHeaderBand7 scope.
            e.Value = ("#%#{Sum(GroupHeaderBand7,sp_conEstadoResultadoDetallado.saldoAcumulado)}");
            e.StoreToPrinted = true;
        }

    }
}
