/*
 * Supplies the event handlers for one page of a Stimulsoft report built on the
 * sp_conEstadoResultadoDetallado data source. Row-level GetValue handlers format the current row's
 * fields straight away. Total boxes instead emit a #%# expression with StoreToPrinted set, and a
 * matching _GetValue_End method later adds or subtracts the values of that box's Sum aggregates to
 * produce the printed text. Conditions handlers run for each rendered band or box and hide it by
 * disabling it: when acumulado is not 1, when a balance or total is zero, or when a description
 * matches this.ToString(""). The Totals.Sum calls find their per-row values through the GetTotal
 * method named in a string argument.
 */
namespace Reports
{
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Events;
    using Stimulsoft.Report.Engine;
    using System;
    using System.Data;
    using System.Drawing;
    
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Final text for Text16 once its aggregates are complete. Each of Text16_Sum1..3 is
        /// converted to decimal and combined as Sum1 + (Sum2 + Sum3), then passed through
        /// CheckExcelValue and formatted with the box's TextFormat. For example, 1200 + (300 + -50)
        /// gives 1450 before formatting.
        /// </summary>
        public string Text16_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text16.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)StiReport.ChangeType(Text16_Sum1.GetValue(), typeof(decimal), true)) + (((decimal)StiReport.ChangeType(Text16_Sum2.GetValue(), typeof(decimal), true)) + ((decimal)StiReport.ChangeType(Text16_Sum3.GetValue(), typeof(decimal), true)))));
        }
        
        private void Text17_Conditions(object sender, System.EventArgs e)
        {
            // Runs each time the box is rendered. When acumulado is anything but 1 (for example
            // 0), the box gets red text, a transparent background, Arial 8 and no border, and is
            // then disabled so it does not print. When acumulado is 1, nothing is changed. Several
            // handlers below repeat this body unchanged.
            if ((acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                // The font is applied with every condition permission. The border on the next line
                // is cloned before its Side is cleared, so the edit lands on this component's own
                // border object and not on one it may share.
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void Text17__GetValue(object sender, StiGetValueEventArgs e)
        {
            // This is expression text, not a number. StoreToPrinted keeps it with the printed
            // component, and Text17_GetValue_End computes the same GroupHeaderBand11 + (DataBand3
            // + DataBand4) sum of saldoAcumulado from Text17_Sum1..3. Change both together or the
            // two will disagree.
            e.Value = "#%#{Sum(GroupHeaderBand11,sp_conEstadoResultadoDetallado.saldoAcumulado) + (Sum(DataBand3,sp_conEstadoResultadoDetallado.saldoAcumulado)+ Sum(DataBand4,sp_conEstadoResultadoDetallado.saldoAcumulado)) }";
            e.StoreToPrinted = true;
        }
        
        public string Text17_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Same arithmetic as Text16_GetValue_End, applied to Text17's three aggregates.
            return Text17.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)StiReport.ChangeType(Text17_Sum1.GetValue(), typeof(decimal), true)) + (((decimal)StiReport.ChangeType(Text17_Sum2.GetValue(), typeof(decimal), true)) + ((decimal)StiReport.ChangeType(Text17_Sum3.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text157__GetValue(object sender, StiGetValueEventArgs e)
        {
            // A fixed caption that does not depend on the current data row.
            e.Value = "DATOS DE TIPO TOTAL 5 QUE NO SE VEN EN EL DISEÑADOR (ARREGLAR ACA Y CORTAR)";
        }
        
        public void GetTotal29(object sender, StiValueEventArgs e)
        {
            // Per-row value source. GroupFooterBand3_Conditions passes the name "GetTotal29" to
            // Totals.Sum, which reads the current row's saldoMes through this method, so renaming
            // it breaks that lookup.
            e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        private void GroupFooterBand3_Conditions(object sender, System.EventArgs e)
        {
            // Hides the footer when the saldoMes total for the GroupHeaderBand2 group is zero, or
            // when descTipoTotal matches this.ToString("") ignoring case. Only saldoMes is tested,
            // so rows of 500 and -500 hide the footer even if their saldoAcumulado total is not
            // zero.
            if (((Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand2, this, "GetTotal29") == 0) 
                        || (sp_conEstadoResultadoDetallado.descTipoTotal.ToString().ToLower() == this.ToString("").ToLower())))
            {
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void GetTotal30(object sender, StiValueEventArgs e)
        {
            // Same saldoMes callback as GetTotal29, addressed by its own name.
            e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        public void Text55__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Converts descTipoTotal to display text through the report's ToString helper, with
            // the sender as context.
            e.Value = this.ToString(sender, sp_conEstadoResultadoDetallado.descTipoTotal, true);
        }
        
        public void Text56__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Deferred saldoMes total over GroupHeaderBand2. Text56_GetValue_End resolves it from
            // the single Text56_Sum aggregate.
            e.Value = "#%#{Sum(GroupHeaderBand2,sp_conEstadoResultadoDetallado.saldoMes)}";
            e.StoreToPrinted = true;
        }
        
        public string Text56_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts Text56_Sum's value to decimal with ChangeType, passes it through
            // CheckExcelValue, and formats it with the box's TextFormat.
            return Text56.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)StiReport.ChangeType(Text56_Sum.GetValue(), typeof(decimal), true))));
        }
        
        private void Text57_Conditions(object sender, System.EventArgs e)
        {
            // Same acumulado rule as Text17_Conditions: disabled unless acumulado is 1.
            if ((acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void Text57__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Accumulated counterpart of Text56, summing saldoAcumulado over the same
            // GroupHeaderBand2 group.
            e.Value = "#%#{Sum(GroupHeaderBand2,sp_conEstadoResultadoDetallado.saldoAcumulado)}";
            e.StoreToPrinted = true;
        }
        
        public string Text57_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Resolves Text57 from Text57_Sum in the same way Text56 is resolved.
            return Text57.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)StiReport.ChangeType(Text57_Sum.GetValue(), typeof(decimal), true))));
        }
        
        public void GroupHeaderBand8__GetValue(object sender, StiValueEventArgs e)
        {
            // Group key for GroupHeaderBand8. A new group starts whenever codTipoTotal differs
            // from the previous row's value.
            e.Value = sp_conEstadoResultadoDetallado.codTipoTotal;
        }
        
        public void GroupHeaderBand9__GetValue(object sender, StiValueEventArgs e)
        {
            // Group key for GroupHeaderBand9. Groups break on changes in cuentaER between
            // consecutive rows.
            e.Value = sp_conEstadoResultadoDetallado.cuentaER;
        }
        
        private void DataBand5_Conditions(object sender, System.EventArgs e)
        {
            // Rows whose saldoAcumulado and saldoMes are both zero are hidden. A row with saldoMes
            // 0 and saldoAcumulado 80 still prints, unless the description test in the else branch
            // hides it.
            if (((sp_conEstadoResultadoDetallado.saldoAcumulado == 0) 
                        && (sp_conEstadoResultadoDetallado.saldoMes == 0)))
            {
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
            else
            {
                // Reached only when at least one balance is non-zero. The row is still hidden when
                // descripcion matches this.ToString("") ignoring case.
                if ((sp_conEstadoResultadoDetallado.descripcion.ToString().ToLower() == this.ToString("").ToLower()))
                {
                    ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                    ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                    ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((StiComponent)(sender)).Enabled = false;
                }
            }
        }
        
        public void DataBand5__GetFilter(object sender, StiFilterEventArgs e)
        {
            // Keeps only rows whose codTipoTotal, converted to decimal, equals 5. DataBand5 and
            // its row boxes never see any other rows.
            e.Value = ((decimal)StiReport.ChangeType(sp_conEstadoResultadoDetallado.codTipoTotal, typeof(decimal), true)) == 5;
        }
        
        public void Text127__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conEstadoResultadoDetallado.descripcion, true);
        }
        
        public void Text128__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Formats the row's saldoMes immediately. A single row's value is known when the row
            // prints, so no deferral is needed, unlike the group totals.
            e.Value = Text128.TextFormat.Format(this.CheckExcelValue(sender, sp_conEstadoResultadoDetallado.saldoMes));
        }
        
        private void Text129_Conditions(object sender, System.EventArgs e)
        {
            // Same acumulado rule: Text129 prints only when acumulado is 1.
            if ((acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void Text129__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Accumulated counterpart of Text128, formatting the row's saldoAcumulado.
            e.Value = Text129.TextFormat.Format(this.CheckExcelValue(sender, sp_conEstadoResultadoDetallado.saldoAcumulado));
        }
        
        public void Text132__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Converts the row's cuenta value to display text.
            e.Value = this.ToString(sender, sp_conEstadoResultadoDetallado.cuenta, true);
        }
        
        public void GetTotal31(object sender, StiValueEventArgs e)
        {
            // Per-row saldoMes source that GroupFooterBand8_Conditions looks up by the name
            // "GetTotal31".
            e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        private void GroupFooterBand8_Conditions(object sender, System.EventArgs e)
        {
            // Hides the footer when the GroupHeaderBand9 saldoMes total is zero, or when
            // descripcionER matches this.ToString("") ignoring case.
            if (((Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand9, this, "GetTotal31") == 0) 
                        || (sp_conEstadoResultadoDetallado.descripcionER.ToString().ToLower() == this.ToString("").ToLower())))
            {
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void GetTotal32(object sender, StiValueEventArgs e)
        {
            // Another saldoMes callback, addressed by its own name.
            e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        public void Text133__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Fixed caption shown beside the group totals.
            e.Value = "TOTAL";
        }
        
        public void Text134__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Converts descripcionER to display text.
            e.Value = this.ToString(sender, sp_conEstadoResultadoDetallado.descripcionER, true);
        }
        
        public void Text135__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Deferred saldoMes total over GroupHeaderBand9, resolved by Text135_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand9,sp_conEstadoResultadoDetallado.saldoMes)}";
            e.StoreToPrinted = true;
        }
        
        public string Text135_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts Text135_Sum to decimal, checks it with CheckExcelValue, and formats it.
            return Text135.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)StiReport.ChangeType(Text135_Sum.GetValue(), typeof(decimal), true))));
        }
        
        private void Text136_Conditions(object sender, System.EventArgs e)
        {
            // Same acumulado rule: disabled unless acumulado is 1.
            if ((acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void Text136__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Deferred saldoAcumulado total over GroupHeaderBand9, paired with
            // Text136_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand9,sp_conEstadoResultadoDetallado.saldoAcumulado)}";
            e.StoreToPrinted = true;
        }
        
        public string Text136_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Resolves Text136 from Text136_Sum.
            return Text136.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)StiReport.ChangeType(Text136_Sum.GetValue(), typeof(decimal), true))));
        }
        
        private void Text138_Conditions(object sender, System.EventArgs e)
        {
            // Same acumulado rule as the other _Conditions handlers, applied to Text138.
            if ((acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void GetTotal33(object sender, StiValueEventArgs e)
        {
            // GetTotal33, 34 and 35 each supply saldoMes to one of the three Totals.Sum calls in
            // GroupFooterBand9_Conditions. Each call names its own method.
            e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        public void GetTotal34(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        public void GetTotal35(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        /// <summary>
        /// Hides the footer when the group's saldoMes total minus the DataBand3 and DataBand4
        /// totals is zero. For example, 1000 - (600 + 400) = 0 hides it, while 1000 - (600 + 300) =
        /// 100 shows it. This is the same figure Text140 prints, and the accumulated difference in
        /// Text141 is not consulted.
        /// </summary>
        private void GroupFooterBand9_Conditions(object sender, System.EventArgs e)
        {
            if ((((Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand9, this, "GetTotal33") 
                            - (Stimulsoft.Report.Totals.Sum(this.DataBand3, this, "GetTotal34") 
                                + Stimulsoft.Report.Totals.Sum(this.DataBand4, this, "GetTotal35"))) == 0) 
                        || (sp_conEstadoResultadoDetallado.descTipoTotal.ToString().ToLower() == this.ToString("").ToLower())))
            {
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void GetTotal36(object sender, StiValueEventArgs e)
        {
            // Further saldoMes callbacks, each addressed by its own name.
            e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        public void GetTotal37(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        public void GetTotal38(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        public void Text139__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Converts descTipoTotal to display text for this footer.
            e.Value = this.ToString(sender, sp_conEstadoResultadoDetallado.descTipoTotal, true);
        }
        
        public void Text140__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Deferred difference: the GroupHeaderBand9 saldoMes total minus the DataBand3 and
            // DataBand4 totals. Text140_GetValue_End computes it from Text140_Sum1..3.
            e.Value = "#%#{Sum(GroupHeaderBand9,sp_conEstadoResultadoDetallado.saldoMes) - (Sum(DataBand3,sp_conEstadoResultadoDetallado.saldoMes)+ Sum(DataBand4,sp_conEstadoResultadoDetallado.saldoMes)) }";
            e.StoreToPrinted = true;
        }
        
        public string Text140_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Computes Sum1 - (Sum2 + Sum3). The parentheses matter: 1000 - (600 + 300) gives 100,
            // whereas 1000 - 600 + 300 would give 700.
            return Text140.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)StiReport.ChangeType(Text140_Sum1.GetValue(), typeof(decimal), true)) - (((decimal)StiReport.ChangeType(Text140_Sum2.GetValue(), typeof(decimal), true)) + ((decimal)StiReport.ChangeType(Text140_Sum3.GetValue(), typeof(decimal), true)))));
        }
        
        private void Text141_Conditions(object sender, System.EventArgs e)
        {
            // Same acumulado rule: Text141 prints only when acumulado is 1.
            if ((acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void Text141__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Accumulated counterpart of Text140, using saldoAcumulado in the same
            // group-minus-bands difference.
            e.Value = "#%#{Sum(GroupHeaderBand9,sp_conEstadoResultadoDetallado.saldoAcumulado) - (Sum(DataBand3,sp_conEstadoResultadoDetallado.saldoAcumulado)+ Sum(DataBand4,sp_conEstadoResultadoDetallado.saldoAcumulado)) }";
            e.StoreToPrinted = true;
        }
        
        public string Text141_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Resolves Text141 as Sum1 - (Sum2 + Sum3) over its three aggregates.
            return Text141.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)StiReport.ChangeType(Text141_Sum1.GetValue(), typeof(decimal), true)) - (((decimal)StiReport.ChangeType(Text141_Sum2.GetValue(), typeof(decimal), true)) + ((decimal)StiReport.ChangeType(Text141_Sum3.GetValue(), typeof(decimal), true)))));
        }
        
        public void GetTotal39(object sender, StiValueEventArgs e)
        {
            // GetTotal39 and GetTotal40 feed the two Totals.Sum calls in
            // ReportSummaryBand3_Conditions.
            e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        public void GetTotal40(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        private void ReportSummaryBand3_Conditions(object sender, System.EventArgs e)
        {
            // Hides the summary band when the DataBand3 and DataBand4 saldoMes totals add up to
            // zero. For example, 250 + -250 = 0 hides it even though both totals are non-zero.
            if (((Stimulsoft.Report.Totals.Sum(this.DataBand3, this, "GetTotal39") 
                        + Stimulsoft.Report.Totals.Sum(this.DataBand4, this, "GetTotal40")) 
                        == 0))
            {
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void GetTotal41(object sender, StiValueEventArgs e)
        {
            // Further saldoMes callbacks, addressed by name.
            e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        public void GetTotal42(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        public void Text92__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Fixed caption for the summary line.
            e.Value = "RESULTADO ANTES DE IMPUESTO A LA RENTA";
        }
        
        private void Text94_Conditions(object sender, System.EventArgs e)
        {
            // Same acumulado rule: Text94 prints only when acumulado is 1.
            if ((acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void Text94__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Deferred saldoAcumulado sum across DataBand3 and DataBand4, resolved by
            // Text94_GetValue_End from two aggregates.
            e.Value = "#%#{Sum(DataBand3,sp_conEstadoResultadoDetallado.saldoAcumulado)+ Sum(DataBand4,sp_conEstadoResultadoDetallado.saldoAcumulado)}";
            e.StoreToPrinted = true;
        }
        
        public string Text94_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Adds the decimal values of Text94_Sum1 and Text94_Sum2, then checks the result with
            // CheckExcelValue and formats it.
            return Text94.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)StiReport.ChangeType(Text94_Sum1.GetValue(), typeof(decimal), true)) + ((decimal)StiReport.ChangeType(Text94_Sum2.GetValue(), typeof(decimal), true))));
        }
        
        private void Text96_Conditions(object sender, System.EventArgs e)
        {
            // Same acumulado rule as the other _Conditions handlers, applied to Text96.
            if ((acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void Text93__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Monthly counterpart of Text94, summing saldoMes across DataBand3 and DataBand4.
            e.Value = "#%#{Sum(DataBand3,sp_conEstadoResultadoDetallado.saldoMes)+ Sum(DataBand4,sp_conEstadoResultadoDetallado.saldoMes)}";
            e.StoreToPrinted = true;
        }
        
        public string Text93_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Resolves Text93 as Text93_Sum1 + Text93_Sum2. For example, 250 + -250 prints as 0,
            // the same case in which ReportSummaryBand3_Conditions hides the band.
            return Text93.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)StiReport.ChangeType(Text93_Sum1.GetValue(), typeof(decimal), true)) + ((decimal)StiReport.ChangeType(Text93_Sum2.GetValue(), typeof(decimal), true))));
        }
    }
}
