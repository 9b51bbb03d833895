/*
 * Supplies the event handlers that a Stimulsoft report calls to fill in the liabilities section of
 * a detailed classified balance. Header texts are built from the report variables mes, periodo,
 * acumulado and identificadorEmp and from the company record sp_Registro_Sel. Row, group-footer
 * and band-footer values come from the current row of sp_conBalanceClasDetPasivos. Two data bands,
 * DataBand2 and DataBand4, read that same source, filter it by EERR range, group it by EERR, and
 * hide rows and footers whose balances are both zero or whose description matches the value of
 * ToString(""). Total texts return a placeholder expression at render time, and the matching
 * _GetValue_End method later turns the aggregate's value into the shown text.
 */
#pragma warning disable 1591

namespace Reports
{
    using System;
    using System.Drawing;
    using System.Collections.Generic;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;
    
    /// <summary>
    /// Класс, описывающий отчет.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        public void Text52__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Builds the period label. When acumulado is 1, "ENERO a " is prefixed so the label
            // reads as a range from the first month. Switch takes condition/value pairs and yields
            // the value paired with the true condition. For example, acumulado 1 and mes 3 give
            // "ENERO a MARZO, " followed by periodo. Acumulado 0 and mes 3 give "MARZO, " followed
            // by periodo.
            e.Value = this.ToString(sender, this.IIF(this.acumulado == 1, "ENERO a ", ""), true) + this.ToString(sender, Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch(this.mes == 1, "ENERO", this.mes == 2, "FEBRERO", this.mes == 3, "MARZO", this.mes == 4, "ABRIL", this.mes == 5, "MAYO", this.mes == 6, "JUNIO", this.mes == 7, "JULIO", this.mes == 8, "AGOSTO", this.mes == 9, "SEPTIEMBRE", this.mes == 10, "OCTUBRE", this.mes == 11, "NOVIEMBRE", this.mes == 12, "DICIEMBRE"), true) + ", " + this.ToString(sender, this.periodo, true);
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
            e.Value = this.ToString(sender, this.sp_Registro_Sel.empresa, true);
        }

        public void Text48__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The {0:N0} format prints rut_rep with group separators and no decimals, using the
            // current culture. For example, 12345678 prints as 12,345,678 or 12.345.678 depending
            // on the culture. The check digit dv_rep is then appended after " - ".
            e.Value = "RUT REP.: " + this.ToString(sender, this.Format("{0:N0}", this.sp_Registro_Sel.rut_rep), true) + " - " + this.ToString(sender, this.sp_Registro_Sel.dv_rep, true);
        }

        public void Text49__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Joins address, Comuna and ciudad with ", ". Each part is passed through the report's
            // ToString, so the separators appear even when a part prints empty.
            e.Value = this.ToString(sender, this.sp_Registro_Sel.diremp, true) + ", " + this.ToString(sender, this.sp_Registro_Sel.Comuna, true) + ", " + this.ToString(sender, this.sp_Registro_Sel.ciudad, true);
        }

        public void Text50__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_Registro_Sel.giremp, true);
        }

        public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "REP. LEGAL: " + this.ToString(sender, this.sp_Registro_Sel.nombre_rep, true);
        }

        public void Text119__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The label before the colon comes from the identificadorEmp variable rather than a
            // fixed text. The company number gets the same N0 grouping as the legal
            // representative's number, and digemp is appended after " - ".
            e.Value = this.ToString(sender, this.identificadorEmp, true) + ": " + this.ToString(sender, this.Format("{0:N0}", this.sp_Registro_Sel.rutemp), true) + " - " + this.ToString(sender, this.sp_Registro_Sel.digemp, true);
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
        /// When acumulado is anything other than 1, this component gets red text, a transparent
        /// background, Arial 8, no border sides, and Enabled set to false. With Enabled false, the
        /// component is left out of the rendered report. The border is cloned before its Side is
        /// changed, so the edit is made on a copy assigned to this component.
        /// </summary>
        private void Text28_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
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
        /// Applies the same acumulado rule as Text28_Conditions: any value other than 1 restyles
        /// this component and disables it.
        /// </summary>
        private void Text53_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// The group key is the row's EERR value. Consecutive rows with the same EERR form one
        /// group, and GroupFooterBand2's sums are taken over that group.
        /// </summary>
        public void GroupHeaderBand2__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.EERR;
        }
        
        /// <summary>
        /// Runs for each DataBand2 row. A row is hidden when both saldoAcumulado and saldoMes are
        /// zero. For example, 0 and 0 hide the row, while 0 and 500 keep it. A row with a non-zero
        /// balance is still hidden when its lowercased descripcion equals the lowercased result of
        /// ToString(""). Hiding means a transparent brush, no border sides and Enabled set to
        /// false.
        /// </summary>
        private void DataBand2_Conditions(object sender, System.EventArgs e)
        {
            if ((this.sp_conBalanceClasDetPasivos.saldoAcumulado == 0) && (this.sp_conBalanceClasDetPasivos.saldoMes == 0))
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
            else
            {
                if (this.sp_conBalanceClasDetPasivos.descripcion.ToString().ToLower() == this.ToString("").ToLower())
                {
                    ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                    ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                    ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                    ((StiComponent)sender).Enabled = false;
                }
            }
        }

        /// <summary>
        /// Keeps only rows whose EERR, converted to decimal, lies in the inclusive range 210000 to
        /// 219999. For example, 215000 passes, while 220000 fails and is instead taken by
        /// DataBand4's filter. An EERR that cannot be converted to decimal fails the conversion
        /// here rather than being skipped.
        /// </summary>
        public void DataBand2__GetFilter(object sender, Stimulsoft.Report.Events.StiFilterEventArgs e)
        {
            e.Value = Convert.ToDecimal(ChangeType(this.sp_conBalanceClasDetPasivos.EERR, typeof(decimal), true)) >= 210000 && Convert.ToDecimal(ChangeType(this.sp_conBalanceClasDetPasivos.EERR, typeof(decimal), true)) <= 219999;
        }

        public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conBalanceClasDetPasivos.descripcion, true);
        }

        public void Text33__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The monthly balance goes through CheckExcelValue and then through this component's
            // own TextFormat. The number format therefore comes from the component's settings, not
            // from this code.
            e.Value = Text33.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conBalanceClasDetPasivos.saldoMes)); 
        }

        private void Text34_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text34__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text34.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conBalanceClasDetPasivos.saldoAcumulado)); 
        }

        public void Text37__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conBalanceClasDetPasivos.cuenta, true);
        }
        
        /// <summary>
        /// GetTotal17 and GetTotal18 supply per-row saldoAcumulado and saldoMes to Totals.Sum in
        /// GroupFooterBand2_Conditions. They are looked up by the method-name strings "GetTotal17"
        /// and "GetTotal18", so renaming a method breaks that sum without a compile error.
        /// </summary>
        public void GetTotal17(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        public void GetTotal18(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoMes;
        }

        /// <summary>
        /// Decides whether the footer of each EERR group in DataBand2 is shown. The footer is
        /// hidden when both group sums are zero. If the sums are not both zero, it is still hidden
        /// when the lowercased descripcionEERR matches the lowercased ToString("") result. For
        /// example, a group with rows of (100, 0) and (-100, 0) sums to zero in both columns, so
        /// its footer is hidden even though each row was shown.
        /// </summary>
        private void GroupFooterBand2_Conditions(object sender, System.EventArgs e)
        {
            if ((Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand2, this, "GetTotal17") == 0) && (Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand2, this, "GetTotal18") == 0))
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
            else
            {
                if (this.sp_conBalanceClasDetPasivos.descripcionEERR.ToString().ToLower() == this.ToString("").ToLower())
                {
                    ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                    ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                    ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                    ((StiComponent)sender).Enabled = false;
                }
            }
        }

        /// <summary>
        /// Returns the current row's saldoAcumulado and saldoMes as per-row values for a totals
        /// calculation. This is the same data as GetTotal17 and GetTotal18.
        /// </summary>
        public void GetTotal19(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        public void GetTotal20(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoMes;
        }

        public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "TOTAL";
        }

        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Prints the group's descripcionEERR, read from the data source's current row when the
            // footer is rendered.
            e.Value = this.ToString(sender, this.sp_conBalanceClasDetPasivos.descripcionEERR, true);
        }

        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Returns a placeholder rather than a number. StoreToPrinted set to true keeps this
            // expression on the printed component, so the value can be filled in after the whole
            // group has been read. The saldoMes sum is taken over GroupHeaderBand2, so it resets
            // for each EERR group.
            e.Value = "#%#{(Sum(GroupHeaderBand2,sp_conBalanceClasDetPasivos.saldoMes))}";
            e.StoreToPrinted = true;
        }

        public string Text40_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Produces Text40's final text once the group is complete. It reads the Text40_Sum
            // aggregate's value and converts it to decimal. It then passes the value through
            // CheckExcelValue and formats it with Text40's TextFormat.
            return Text40.TextFormat.Format(this.CheckExcelValue(sender, Convert.ToDecimal(ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text40_Sum).GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Applies the same acumulado rule as Text28_Conditions to Text42, so the group's
        /// accumulated total is hidden unless acumulado is 1.
        /// </summary>
        private void Text42_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Works like Text40 but sums saldoAcumulado over the current EERR group. The printed
            // text is later replaced by the value from Text42_GetValue_End.
            e.Value = "#%#{(Sum(GroupHeaderBand2,sp_conBalanceClasDetPasivos.saldoAcumulado))}";
            e.StoreToPrinted = true;
        }
        
        public string Text42_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts the Text42_Sum aggregate's value to decimal, passes it through
            // CheckExcelValue, and formats it with Text42's TextFormat.
            return Text42.TextFormat.Format(this.CheckExcelValue(sender, Convert.ToDecimal(ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text42_Sum).GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Applies the same acumulado rule as Text28_Conditions: any value other than 1 restyles
        /// and disables Text30.
        /// </summary>
        private void Text30_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }
       
        /// <summary>
        /// GetTotal21 and GetTotal22 feed FooterBand3_Conditions by name. Unlike GetTotal17 and
        /// GetTotal18, their sums run over every row DataBand2 passed through its filter, not over
        /// one group.
        /// </summary>
        public void GetTotal21(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        public void GetTotal22(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoMes;
        }

        /// <summary>
        /// Hides the band-level footer when the saldoAcumulado and saldoMes sums over all filtered
        /// DataBand2 rows are both zero. Unlike the row and group-footer handlers, it does not
        /// check any description.
        /// </summary>
        private void FooterBand3_Conditions(object sender, System.EventArgs e)
        {
            if ((Stimulsoft.Report.Totals.Sum(this.DataBand2, this, "GetTotal21") == 0) && (Stimulsoft.Report.Totals.Sum(this.DataBand2, this, "GetTotal22") == 0))
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Returns the current row's saldoAcumulado and saldoMes as per-row values for a totals
        /// calculation over the same rows.
        /// </summary>
        public void GetTotal23(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        public void GetTotal24(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoMes;
        }
        
        public void Text78__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Label for the band footer that totals every row DataBand2's filter accepts, which is
            // EERR 210000 to 219999.
            e.Value = "TOTAL PASIVOS CORTO PLAZO";
        }

        /// <summary>
        /// Applies the same acumulado rule as Text28_Conditions to Text80.
        /// </summary>
        private void Text80_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text81__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Holds the same placeholder pattern as Text40, but the sum is scoped to DataBand2 as
            // a whole. It therefore totals saldoMes across all EERR groups in the 210000 to 219999
            // range.
            e.Value = "#%#{Sum(DataBand2,sp_conBalanceClasDetPasivos.saldoMes)}";
            e.StoreToPrinted = true;
        }

        public string Text81_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts the Text81_Sum aggregate's band-wide value to decimal, checks it with
            // CheckExcelValue, and formats it with Text81's TextFormat.
            return Text81.TextFormat.Format(this.CheckExcelValue(sender, Convert.ToDecimal(ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text81_Sum).GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Applies the same acumulado rule as Text28_Conditions, so the band-wide accumulated total
        /// is hidden unless acumulado is 1.
        /// </summary>
        private void Text82_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Band-wide saldoAcumulado total for DataBand2. Its final text comes from
            // Text82_GetValue_End after all of the band's rows have been read.
            e.Value = "#%#{Sum(DataBand2,sp_conBalanceClasDetPasivos.saldoAcumulado)}";
            e.StoreToPrinted = true;
        }
        
        public string Text82_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts the Text82_Sum aggregate's value to decimal, passes it through
            // CheckExcelValue, and formats it with Text82's TextFormat.
            return Text82.TextFormat.Format(this.CheckExcelValue(sender, Convert.ToDecimal(ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text82_Sum).GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// DataBand4 is grouped by EERR just like DataBand2. Its group footer therefore totals one
        /// EERR value at a time.
        /// </summary>
        public void GroupHeaderBand4__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.EERR;
        }
        
        /// <summary>
        /// Uses the same hiding rules as DataBand2_Conditions. A row is hidden when both balances
        /// are zero, or when its descripcion matches the ToString("") result.
        /// </summary>
        private void DataBand4_Conditions(object sender, System.EventArgs e)
        {
            if ((this.sp_conBalanceClasDetPasivos.saldoAcumulado == 0) && (this.sp_conBalanceClasDetPasivos.saldoMes == 0))
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
            else
            {
                if (this.sp_conBalanceClasDetPasivos.descripcion.ToString().ToLower() == this.ToString("").ToLower())
                {
                    ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                    ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                    ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                    ((StiComponent)sender).Enabled = false;
                }
            }
        }

        public void DataBand4__GetFilter(object sender, Stimulsoft.Report.Events.StiFilterEventArgs e)
        {
            // Keeps rows whose EERR, as a decimal, lies in the inclusive range 220000 to 229999.
            // For example, 221500 passes, while 219999 belongs to DataBand2. The two ranges do not
            // overlap, so no row is printed in both bands.
            e.Value = Convert.ToDecimal(ChangeType(this.sp_conBalanceClasDetPasivos.EERR, typeof(decimal), true)) >= 220000 && Convert.ToDecimal(ChangeType(this.sp_conBalanceClasDetPasivos.EERR, typeof(decimal), true)) <= 229999;
        }

        public void Text83__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conBalanceClasDetPasivos.descripcion, true);
        }

        public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Monthly balance for a DataBand4 row. It is formatted through CheckExcelValue and
            // Text84's TextFormat.
            e.Value = Text84.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conBalanceClasDetPasivos.saldoMes)); 
        }

        /// <summary>
        /// Applies the same acumulado rule as Text28_Conditions, so the DataBand4 row's accumulated
        /// balance is hidden unless acumulado is 1.
        /// </summary>
        private void Text85_Conditions(object sender, System.EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Accumulated balance for a DataBand4 row. It is formatted through CheckExcelValue and
            // Text85's TextFormat.
            e.Value = Text85.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conBalanceClasDetPasivos.saldoAcumulado)); 
        }

        public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conBalanceClasDetPasivos.cuenta, true);
        }

        /// <summary>
        /// GetTotal25 and GetTotal26 are summed by name over GroupHeaderBand4 in
        /// GroupFooterBand4_Conditions. Renaming them breaks that lookup.
        /// </summary>
        public void GetTotal25(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        public void GetTotal26(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoMes;
        }

        /// <summary>
        /// Hides DataBand4's group footer when both of the group's sums are zero. Otherwise it
        /// hides the footer when descripcionEERR matches the ToString("") result. This mirrors
        /// GroupFooterBand2_Conditions.
        /// </summary>
        private void GroupFooterBand4_Conditions(object sender, System.EventArgs e)
        {
            if ((Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand4, this, "GetTotal25") == 0) && (Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand4, this, "GetTotal26") == 0))
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
            else
            {
                if (this.sp_conBalanceClasDetPasivos.descripcionEERR.ToString().ToLower() == this.ToString("").ToLower())
                {
                    ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                    ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                    ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                    ((StiComponent)sender).Enabled = false;
                }
            }
        }

        /// <summary>
        /// Returns the current DataBand4-source row's saldoAcumulado and saldoMes as per-row values
        /// for a totals calculation.
        /// </summary>
        public void GetTotal27(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        public void GetTotal28(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetPasivos.saldoMes;
        }
    }
}
