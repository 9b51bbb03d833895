/*
 * Fills the header, column captions and liability sections of a classified balance report by
 * answering Stimulsoft event callbacks on this partial StiReport class. Header texts read company
 * fields from sp_Registro_Sel and the report variables mes, acumulado, periodo and
 * identificadorEmp. Body texts read the current row of sp_conBalanceClasDetPasivos. DataBand2 and
 * DataBand4 filter the same rows into two disjoint EERR ranges, so a row appears in at most one of
 * them, and each band is grouped by EERR. Conditions handlers disable components when acumulado is
 * not 1 or when balances are zero. Total boxes print a placeholder that their _GetValue_End
 * methods later replace, while the GetTotal methods feed the engine's Sum calls by name.
 */
using System;
using System.Drawing;
using Stimulsoft.Controls;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;


namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Builds the period line from acumulado, mes and periodo. When acumulado is 1 the month is
        /// prefixed with "ENERO a ". With mes 3 and periodo P, acumulado 1 gives "ENERO a MARZO, P"
        /// and acumulado 0 gives "MARZO, P".
        /// </summary>
        public void Text52__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Switch takes condition/value pairs and yields the value paired with the first true
            // condition. Only mes values 1 through 12 match a pair, so any other mes gets no month
            // name from this list, while the prefix, comma and periodo are still appended.
            e.Value = this.ToString(sender, this.IIF(acumulado == 1, "ENERO a ", ""), true) + this.ToString(sender, Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch((mes == 1), "ENERO", (mes == 2), "FEBRERO", (mes == 3), "MARZO", (mes == 4), "ABRIL", (mes == 5), "MAYO", (mes == 6), "JUNIO", (mes == 7), "JULIO", (mes == 8), "AGOSTO", (mes == 9), "SEPTIEMBRE", (mes == 10), "OCTUBRE", (mes == 11), "NOVIEMBRE", (mes == 12), "DICIEMBRE"), true) + ", " + this.ToString(sender, periodo, true);
        }

        public void Text16__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "BALANCE CLASIFICADO";
        }

        public void Text17__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Detallado";
        }

        public void Text47__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_Registro_Sel.empresa, true);
        }

        public void Text48__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The representative's RUT is formatted with {0:N0}, which adds the current culture's
            // group separators and no decimals, and is joined to dv_rep with " - ". Under a
            // culture that groups with periods, rut_rep 1234567 and dv_rep K print as "RUT REP.:
            // 1.234.567 - K".
            e.Value = "RUT REP.: " + this.ToString(sender, this.Format("{0:N0}", sp_Registro_Sel.rut_rep), true) + " - " + this.ToString(sender, sp_Registro_Sel.dv_rep, true);
        }

        public void Text49__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Joins diremp, Comuna and ciudad in that order with ", ". A field whose text is empty
            // still keeps its separators, so the line can show adjacent commas.
            e.Value = this.ToString(sender, sp_Registro_Sel.diremp, true) + ", " + this.ToString(sender, sp_Registro_Sel.Comuna, true) + ", " + this.ToString(sender, sp_Registro_Sel.ciudad, true);
        }

        public void Text50__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_Registro_Sel.giremp, true);
        }

        public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "REP. LEGAL: " + this.ToString(sender, sp_Registro_Sel.nombre_rep, true);
        }

        public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Follows the same layout as the representative's RUT line, but for the company's
            // rutemp and digemp. The label comes from the identificadorEmp variable instead of
            // fixed text.
            e.Value = this.ToString(sender, identificadorEmp, true) + ": " + this.ToString(sender, this.Format("{0:N0}", sp_Registro_Sel.rutemp), true) + " - " + this.ToString(sender, sp_Registro_Sel.digemp, true);
        }

        public void Text25__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta";
        }

        public void Text26__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Mes Emisión";
        }

        /// <summary>
        /// Takes the "Acumulado" caption out of the output when the report is not in accumulated
        /// mode. The same block recurs in every _Conditions handler below that tests acumulado, so
        /// changing this rule means editing each copy.
        /// </summary>
        private void Text28_Conditions(object sender, System.EventArgs e)
        {
            // Any value other than 1 triggers the block, including 0 and negative values. The
            // colour, background, font and border are set first, and the final Enabled = false is
            // what removes the component from the printed page.
            if (acumulado != 1)
            {

                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                // ApplyFont with StiConditionPermissions.All puts Arial 8 on the component. The
                // following statements replace Border with a clone before setting Side to None, so
                // the StiBorder object that was assigned before stays unchanged and only the clone
                // loses its sides.
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Acumulado";
        }

        public void Text31__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Pasivos";
        }

        /// <summary>
        /// Applies the same acumulado rule and styling steps as Text28_Conditions to Text53.
        /// </summary>
        private void Text53_Conditions(object sender, System.EventArgs e)
        {
            if (acumulado != 1)
            {

                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Group key for GroupHeaderBand2. A new group starts where EERR changes, and the group
        /// footer's totals and conditions are computed for each such group.
        /// </summary>
        public void GroupHeaderBand2__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {

            e.Value = sp_conBalanceClasDetPasivos.EERR;
        }

        /// <summary>
        /// Hides a detail row of DataBand2 when both saldoAcumulado and saldoMes are zero. A row
        /// with balances 0 and 0 is hidden, while a row with 0 and 150 stays visible. Non-zero rows
        /// are also hidden when their description matches the result of this.ToString("") without
        /// regard to case.
        /// </summary>
        private void DataBand2_Conditions(object sender, System.EventArgs e)
        {
            // The zero test runs first, so a row with both balances at zero is hidden whatever its
            // description, and the description test only decides rows that have a non-zero
            // balance.
            if (sp_conBalanceClasDetPasivos.saldoAcumulado == 0 && sp_conBalanceClasDetPasivos.saldoMes == 0)
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            else if (sp_conBalanceClasDetPasivos.descripcion.ToString().ToLower() == this.ToString("").ToLower())
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Row filter for DataBand2. EERR is converted to decimal and a row is kept only when
        /// 210000 ≤ EERR ≤ 219999, with both bounds inclusive. For example, 215000 passes, while
        /// 220000 is rejected here and matches DataBand4's range instead. A row outside both ranges
        /// appears in neither band.
        /// </summary>
        public void DataBand2__GetFilter(object sender, Stimulsoft.Report.Events.StiFilterEventArgs e)
        {

            e.Value = ((decimal)StiReport.ChangeType(sp_conBalanceClasDetPasivos.EERR, typeof(decimal), true) >= 210000 && (decimal)StiReport.ChangeType(sp_conBalanceClasDetPasivos.EERR, typeof(decimal), true) <= 219999);
        }

        public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            e.Value = this.ToString(sender, sp_conBalanceClasDetPasivos.descripcion, true);
        }

        /// <summary>
        /// Month-balance cell. saldoMes goes through CheckExcelValue and is then formatted with
        /// Text33's own TextFormat, so the number style is set on the component rather than in this
        /// code.
        /// </summary>
        public void Text33__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            e.Value = Text33.TextFormat.Format(this.CheckExcelValue(sender, sp_conBalanceClasDetPasivos.saldoMes));
        }

        /// <summary>
        /// Text34 holds the row's saldoAcumulado. It is disabled outside accumulated mode, so the
        /// accumulated column stays consistent with the Acumulado caption hidden by
        /// Text28_Conditions.
        /// </summary>
        private void Text34_Conditions(object sender, System.EventArgs e)
        {
            if (acumulado != 1)
            {

                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        public void Text34__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            e.Value = Text34.TextFormat.Format(this.CheckExcelValue(sender, sp_conBalanceClasDetPasivos.saldoAcumulado));
        }

        public void Text37__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            e.Value = this.ToString(sender, sp_conBalanceClasDetPasivos.cuenta, true);
        }

        /// <summary>
        /// GetTotal17 and GetTotal18 are the per-row value sources that GroupFooterBand2_Conditions
        /// sums. Totals.Sum locates them by the method name given as a string, so renaming either
        /// method also requires changing that string.
        /// </summary>
        public void GetTotal17(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        /// <summary>
        /// Supplies the row's month balance to the "GetTotal18" sum. That sum is zero-tested
        /// together with the accumulated sum.
        /// </summary>
        public void GetTotal18(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        /// <summary>
        /// Hides a group footer when the group's sums of saldoAcumulado and saldoMes are both zero.
        /// For example, a group with rows (100, 0) and (-100, 0) sums to (0, 0) and loses its
        /// footer even though both of its rows were shown. Otherwise the footer is hidden when
        /// descripcionEERR matches this.ToString("") without regard to case.
        /// </summary>
        private void GroupFooterBand2_Conditions(object sender, System.EventArgs e)
        {
            // Passing GroupHeaderBand2 as the band limits each Sum to the rows of the current
            // group, so the test restarts for every EERR group.
            if (Stimulsoft.Report.Totals.Sum(GroupHeaderBand2, this, "GetTotal17") == 0 && Stimulsoft.Report.Totals.Sum(GroupHeaderBand2, this, "GetTotal18") == 0)
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            else if (sp_conBalanceClasDetPasivos.descripcionEERR.ToString().ToLower() == this.ToString("").ToLower())
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// GetTotal19 and GetTotal20 return the same two per-row fields as GetTotal17 and
        /// GetTotal18, saldoAcumulado and saldoMes, under their own names.
        /// </summary>
        public void GetTotal19(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        public void GetTotal20(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            e.Value = "TOTAL";
        }

        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            // The footer label takes descripcionEERR from the current row, the same field that
            // GroupFooterBand2_Conditions compares to decide whether to hide the footer.
            e.Value = this.ToString(sender, sp_conBalanceClasDetPasivos.descripcionEERR, true);
        }

        /// <summary>
        /// Returns a placeholder expression and sets StoreToPrinted so the printed component keeps
        /// it. The group's saldoMes total is only known once the group ends, and
        /// Text40_GetValue_End then supplies the final text.
        /// </summary>
        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            e.Value = "#%#{(Sum(GroupHeaderBand2,sp_conBalanceClasDetPasivos.saldoMes))}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Converts Text40_Sum's value to decimal, passes it through CheckExcelValue and formats it
        /// with Text40's TextFormat. This mirrors how the detail cell Text33 renders a single
        /// saldoMes.
        /// </summary>
        public string Text40_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text40.TextFormat.Format(this.CheckExcelValue(sender, StiReport.ChangeType(Text40_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Text42 holds the group's accumulated total. Like Text34 in the rows above it, it is
        /// disabled outside accumulated mode.
        /// </summary>
        private void Text42_Conditions(object sender, System.EventArgs e)
        {
            if (acumulado != 1)
            {

                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Uses the same late-filled pattern as Text40, here for the sum of saldoAcumulado over the
        /// current GroupHeaderBand2 group.
        /// </summary>
        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            e.Value = "#%#{(Sum(GroupHeaderBand2,sp_conBalanceClasDetPasivos.saldoAcumulado))}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Replaces Text42's placeholder with the decimal-converted Text42_Sum, formatted by
        /// Text42's TextFormat.
        /// </summary>
        public string Text42_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text42.TextFormat.Format(this.CheckExcelValue(sender, StiReport.ChangeType(Text42_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Applies the same acumulado rule and styling steps to Text30 as to the other
        /// accumulated-column components.
        /// </summary>
        private void Text30_Conditions(object sender, System.EventArgs e)
        {
            if (acumulado != 1)
            {

                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// GetTotal21 and GetTotal22 feed FooterBand3_Conditions by name. Because that sum runs
        /// over DataBand2, it covers every row that passed the 210000–219999 filter, not a single
        /// group.
        /// </summary>
        public void GetTotal21(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        public void GetTotal22(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        /// <summary>
        /// Hides the section footer when the section-wide sums of both balances are zero. Unlike
        /// the group footers, this footer has no description test, so a section with any non-zero
        /// sum keeps its footer.
        /// </summary>
        private void FooterBand3_Conditions(object sender, System.EventArgs e)
        {
            if (Stimulsoft.Report.Totals.Sum(DataBand2, this, "GetTotal21") == 0 && Stimulsoft.Report.Totals.Sum(DataBand2, this, "GetTotal22") == 0)
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// GetTotal23 and GetTotal24 provide the same per-row saldoAcumulado and saldoMes values
        /// under their own names.
        /// </summary>
        public void GetTotal23(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        public void GetTotal24(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        /// <summary>
        /// Label for the footer that totals every row in DataBand2's EERR range.
        /// </summary>
        public void Text78__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            e.Value = "TOTAL PASIVOS CORTO PLAZO";
        }

        /// <summary>
        /// Applies the same acumulado rule to Text80.
        /// </summary>
        private void Text80_Conditions(object sender, System.EventArgs e)
        {
            if (acumulado != 1)
            {


                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Placeholder for saldoMes summed over DataBand2. It therefore spans all groups of the
        /// section, whereas Text40 restarts with each EERR group.
        /// </summary>
        public void Text81__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            e.Value = "#%#{(Sum(DataBand2,sp_conBalanceClasDetPasivos.saldoMes))}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Fills Text81's placeholder once the band is complete, converting Text81_Sum to decimal
        /// and formatting it with Text81's TextFormat.
        /// </summary>
        public string Text81_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text81.TextFormat.Format(this.CheckExcelValue(sender, StiReport.ChangeType(Text81_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Text82 holds the section's accumulated total, so it is disabled outside accumulated mode
        /// together with the other accumulated components.
        /// </summary>
        private void Text82_Conditions(object sender, System.EventArgs e)
        {
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Placeholder for saldoAcumulado summed over all of DataBand2. It is filled later by
        /// Text82_GetValue_End.
        /// </summary>
        public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            e.Value = "#%#{(Sum(DataBand2,sp_conBalanceClasDetPasivos.saldoAcumulado))}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Renders Text82's section total in the same way Text81_GetValue_End renders the month
        /// total.
        /// </summary>
        public string Text82_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text82.TextFormat.Format(this.CheckExcelValue(sender, StiReport.ChangeType(Text82_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Groups DataBand4's rows by EERR in the same way GroupHeaderBand2 does for DataBand2,
        /// starting a new group where EERR changes.
        /// </summary>
        public void GroupHeaderBand4__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {

            e.Value = sp_conBalanceClasDetPasivos.EERR;
        }

        /// <summary>
        /// Applies the same two-step hide rule as DataBand2_Conditions to DataBand4's rows. Rows
        /// with both balances at zero are hidden first, then non-zero rows whose description
        /// matches this.ToString("") without regard to case.
        /// </summary>
        private void DataBand4_Conditions(object sender, System.EventArgs e)
        {
            if (sp_conBalanceClasDetPasivos.saldoAcumulado == 0 && sp_conBalanceClasDetPasivos.saldoMes == 0)
            {

                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            else if (sp_conBalanceClasDetPasivos.descripcion.ToString().ToLower() == this.ToString("").ToLower())
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;

                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Row filter for DataBand4, keeping rows with 220000 ≤ EERR ≤ 229999, both bounds
        /// inclusive. For example, 229999 passes, 230000 fails, and 219999 belongs to DataBand2's
        /// range instead.
        /// </summary>
        public void DataBand4__GetFilter(object sender, Stimulsoft.Report.Events.StiFilterEventArgs e)
        {

            e.Value = ((decimal)StiReport.ChangeType(sp_conBalanceClasDetPasivos.EERR, typeof(decimal), true) >= 220000 && (decimal)StiReport.ChangeType(sp_conBalanceClasDetPasivos.EERR, typeof(decimal), true) <= 229999);
        }

        public void Text83__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            e.Value = this.ToString(sender, sp_conBalanceClasDetPasivos.descripcion, true);
        }

        /// <summary>
        /// Month balance of a DataBand4 row, passed through CheckExcelValue and formatted with
        /// Text84's TextFormat.
        /// </summary>
        public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            e.Value = Text84.TextFormat.Format(this.CheckExcelValue(sender, sp_conBalanceClasDetPasivos.saldoMes));
        }

        /// <summary>
        /// Text85 shows the row's saldoAcumulado in DataBand4. It follows the same acumulado rule
        /// as Text34 does in DataBand2.
        /// </summary>
        private void Text85_Conditions(object sender, System.EventArgs e)
        {
            if (acumulado != 1)
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            e.Value = Text85.TextFormat.Format(this.CheckExcelValue(sender, sp_conBalanceClasDetPasivos.saldoAcumulado));
        }

        public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            e.Value = this.ToString(sender, sp_conBalanceClasDetPasivos.cuenta, true);
        }

        /// <summary>
        /// GetTotal25 and GetTotal26 are the by-name value sources for GroupFooterBand4_Conditions.
        /// A renamed method must also be renamed in that method's Sum strings.
        /// </summary>
        public void GetTotal25(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        public void GetTotal26(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        /// <summary>
        /// Group footer rule for DataBand4. Totals are summed over GroupHeaderBand4, and the footer
        /// is hidden when both sums are zero or when descripcionEERR matches this.ToString("")
        /// without regard to case, with the zero test taking priority.
        /// </summary>
        private void GroupFooterBand4_Conditions(object sender, System.EventArgs e)
        {
            if (Stimulsoft.Report.Totals.Sum(GroupHeaderBand4, this, "GetTotal25") == 0 && Stimulsoft.Report.Totals.Sum(GroupHeaderBand4, this, "GetTotal26") == 0)
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;

                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
            else if (sp_conBalanceClasDetPasivos.descripcionEERR.ToString().ToLower() == this.ToString("").ToLower())
            {

                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// GetTotal27 and GetTotal28 provide the same per-row saldoAcumulado and saldoMes values
        /// under their own names.
        /// </summary>
        public void GetTotal27(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        public void GetTotal28(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }
    }
}
