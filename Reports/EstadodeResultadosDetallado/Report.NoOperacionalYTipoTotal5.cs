/*
 * Supplies the runtime callbacks for one section of a Stimulsoft report built over the
 * sp_conEstadoResultadoDetallado data source. These include text getters, a row filter, group-key
 * getters, total-value getters and conditional-formatting handlers. Each total text getter emits a
 * Sum expression and keeps it on the printed component, and a matching _GetValue_End method later
 * turns the accumulated total into the final formatted string. Every GetTotalN method yields the
 * current row's saldoMes so that Totals.Sum can add it across a band or group. The _Conditions
 * handlers test those sums, the row balances or the shared acumulado field, then strip a
 * component's brush and border and, in most cases, disable it.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Printing;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Events;
using Reports;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region StiReport.Engine
        
        /// <summary>
        /// Produces Text116's final text once its total has accumulated. Text116_Sum's value is
        /// converted to decimal and passed through CheckExcelValue, then formatted with the
        /// component's own TextFormat, so the number style set on Text116 decides the separators
        /// and decimals.
        /// </summary>
        public string Text116_GetValue_End(StiComponent sender)
        {
            /* #calc( [Text116_sum],2,DecimalSeparator,GroupSeparator ) */
            return Text116.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text116_Sum.GetValue(), typeof(decimal), true)));
        }
        
        /// <summary>
        /// Conditional style for Text118. It depends only on the report-level acumulado field, not
        /// on the current row, so every printed instance of Text118 gets the same outcome in a
        /// given run.
        /// </summary>
        private void Text118_Conditions(object sender, EventArgs e)
        {
            // Any acumulado other than 1, for example 0 or 2, triggers the restyle: red text,
            // transparent background, Arial 8, no border sides, and finally the component is
            // disabled so it does not render.
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                // StiConditionPermissions.All lets the condition replace every font attribute, so
                // the result is plain Arial 8 whatever font Text118 was designed with.
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        
        /// <summary>
        /// Value source for the Totals.Sum call in GroupFooterBand7_Conditions. Sum calls this
        /// method once per row of the GroupHeaderBand7 group and adds the current row's saldoMes
        /// each time.
        /// </summary>
        public void GetTotal13(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        /// <summary>
        /// Hides GroupFooterBand7 in two cases. One is when the group's saldoMes total is zero. The
        /// other is when the lowercased descTipoTotal equals the lowercased text returned by
        /// base.ToString.
        /// </summary>
        private void GroupFooterBand7_Conditions(object sender, EventArgs e)
        {
            // The total is recomputed through GetTotal13 for this group only. A group whose rows
            // are 40 and -40 sums to 0 and is hidden just like an all-zero group. Lowercasing both
            // sides makes the text test case-insensitive.
            if (((Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand7, this, "GetTotal13") == 0) || (base.ToString("").ToLower() == this.sp_conEstadoResultadoDetallado.descTipoTotal.ToString().ToLower())))
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        
        /// <summary>
        /// Returns the current row's saldoMes for any total that names this method.
        /// </summary>
        public void GetTotal14(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        /// <summary>
        /// Text119 shows descTipoTotal, passed through the report's ToString helper together with
        /// the sender component.
        /// </summary>
        public void Text119__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* sp_conEstadoResultadoDetallado.descTipoTotal */
            e.Value = base.ToString(sender, this.sp_conEstadoResultadoDetallado.descTipoTotal, true); /* Text */
        }
        
        /// <summary>
        /// The value is a Sum expression over GroupHeaderBand7's saldoMes rather than a number,
        /// because the group total is only complete after all the group's rows are processed.
        /// </summary>
        public void Text120__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* #calc( [GroupHeaderBand7.sp_conEstadoResultadoDetallado.saldoMes],2,DecimalSeparator,GroupSeparator ) */
            e.Value = "#%#{Sum(GroupHeaderBand7,sp_conEstadoResultadoDetallado.saldoMes)}";
            // StoreToPrinted keeps this text with the printed component so that
            // Text120_GetValue_End can replace it with the formatted group total once that total
            // is known.
            e.StoreToPrinted = true;
          
        }
        
        /// <summary>
        /// Converts Text120_Sum to decimal and formats it with Text120's TextFormat. A group with
        /// saldoMes 1200.50 and -200 gives 1000.50, shown with the two decimals and separators of
        /// that format.
        /// </summary>
        public string Text120_GetValue_End(StiComponent sender)
        {
            /* #calc( [Text120_sum],2,DecimalSeparator,GroupSeparator ) */
            return Text120.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text120_Sum.GetValue(), typeof(decimal), true)));
        }
        
        /// <summary>
        /// Same acumulado rule as Text118, applied to Text121, which carries the group's
        /// saldoAcumulado total. When acumulado is 1 the component keeps its designed style.
        /// </summary>
        private void Text121_Conditions(object sender, EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        
        /// <summary>
        /// Deferred Sum of saldoAcumulado over GroupHeaderBand7, which mirrors Text120 but uses the
        /// accumulated balance. It is resolved by Text121_GetValue_End.
        /// </summary>
        public void Text121__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* #calc( [GroupHeaderBand7.sp_conEstadoResultadoDetallado.saldoAcumulado],2,DecimalSeparator,GroupSeparator ) */
            e.Value = "#%#{Sum(GroupHeaderBand7,sp_conEstadoResultadoDetallado.saldoAcumulado)}";
            e.StoreToPrinted = true;
          
        }
        
        /// <summary>
        /// Final text for Text121: Text121_Sum converted to decimal, checked by CheckExcelValue,
        /// then formatted with Text121's TextFormat.
        /// </summary>
        public string Text121_GetValue_End(StiComponent sender)
        {
            /* #calc( [Text121_sum],2,DecimalSeparator,GroupSeparator ) */
            return Text121.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text121_Sum.GetValue(), typeof(decimal), true)));
        }
        
        /// <summary>
        /// Row value for the DataBand4 total tested in FooterBand2_Conditions.
        /// </summary>
        public void GetTotal15(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        /// <summary>
        /// Hides FooterBand2 when the saldoMes total over every DataBand4 row is exactly zero.
        /// </summary>
        private void FooterBand2_Conditions(object sender, EventArgs e)
        {
            // Unlike the group footer checks, there is no text comparison here. Rows of 250 and
            // -250 sum to 0 and hide the footer even though the band printed rows.
            if ((Stimulsoft.Report.Totals.Sum(this.DataBand4, this, "GetTotal15") == 0))
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        
        /// <summary>
        /// Returns the current row's saldoMes for any total that names this method.
        /// </summary>
        public void GetTotal16(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        /// <summary>
        /// Fixed caption; no data field is read.
        /// </summary>
        public void Text122__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "TOTAL RESULTADO NO OPERACIONAL O FUERA DE EXP.";
        }
        
        /// <summary>
        /// Deferred Sum of saldoMes over the whole of DataBand4 rather than one group, resolved
        /// later by Text123_GetValue_End.
        /// </summary>
        public void Text123__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* #calc( [DataBand4.sp_conEstadoResultadoDetallado.saldoMes],2,DecimalSeparator,GroupSeparator ) */
            e.Value = "#%#{Sum(DataBand4,sp_conEstadoResultadoDetallado.saldoMes)}";
            // Without StoreToPrinted the end-of-band formatting step would have no printed
            // component to update.
            e.StoreToPrinted = true;
          
        }
        
        /// <summary>
        /// Formats Text123_Sum, the DataBand4 saldoMes total, through CheckExcelValue and Text123's
        /// TextFormat.
        /// </summary>
        public string Text123_GetValue_End(StiComponent sender)
        {
            /* #calc( [Text123_sum],2,DecimalSeparator,GroupSeparator ) */
            return Text123.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text123_Sum.GetValue(), typeof(decimal), true)));
        }
        
        /// <summary>
        /// Text124 holds the DataBand4 saldoAcumulado total. When acumulado is not 1 it is turned
        /// red and disabled, like the other accumulated-balance texts.
        /// </summary>
        private void Text124_Conditions(object sender, EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        
        /// <summary>
        /// Deferred Sum of saldoAcumulado over every DataBand4 row, paired with
        /// Text124_GetValue_End.
        /// </summary>
        public void Text124__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* #calc( [DataBand4.sp_conEstadoResultadoDetallado.saldoAcumulado],2,DecimalSeparator,GroupSeparator ) */
            e.Value = "#%#{Sum(DataBand4,sp_conEstadoResultadoDetallado.saldoAcumulado)}";
            e.StoreToPrinted = true;
          
        }
        
        /// <summary>
        /// Text124_Sum converted to decimal and formatted with Text124's own TextFormat.
        /// </summary>
        public string Text124_GetValue_End(StiComponent sender)
        {
            /* #calc( [Text124_sum],2,DecimalSeparator,GroupSeparator ) */
            return Text124.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text124_Sum.GetValue(), typeof(decimal), true)));
        }
        
        /// <summary>
        /// Same acumulado rule applied to Text126. The handler reads nothing from the current row.
        /// </summary>
        private void Text126_Conditions(object sender, EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        
        /// <summary>
        /// Row value for the DataBand3 term of FooterBand3's test.
        /// </summary>
        public void GetTotal17(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        /// <summary>
        /// Row value for the DataBand4 term of FooterBand3's test.
        /// </summary>
        public void GetTotal18(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        /// <summary>
        /// Tests the combined saldoMes totals of DataBand3 and DataBand4. When the two cancel out,
        /// for example 150 and -150, the footer's brush becomes transparent and its border sides
        /// are cleared on a cloned border.
        /// </summary>
        private void FooterBand3_Conditions(object sender, EventArgs e)
        {
            if (((Stimulsoft.Report.Totals.Sum(this.DataBand3, this, "GetTotal17") + Stimulsoft.Report.Totals.Sum(this.DataBand4, this, "GetTotal18")) == 0))
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = true;
            }
        }
        
        /// <summary>
        /// Returns the current row's saldoMes for any total that names this method.
        /// </summary>
        public void GetTotal19(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        public void GetTotal20(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        /// <summary>
        /// Fixed caption for the combined DataBand3 plus DataBand4 line.
        /// </summary>
        public void Text102__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "RESULTADO ANTES DE IMPUESTO A LA RENTA";
        }
        
        /// <summary>
        /// Two deferred Sum terms are added inside one expression, the saldoMes of DataBand3 plus
        /// that of DataBand4. Each term keeps its own accumulator.
        /// </summary>
        public void Text103__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* #calc( [DataBand3.sp_conEstadoResultadoDetallado.saldoMes]+ [DataBand4.sp_conEstadoResultadoDetallado.saldoMes] ,2,DecimalSeparator,GroupSeparator ) */
            e.Value = "#%#{Sum(DataBand3,sp_conEstadoResultadoDetallado.saldoMes)+ Sum(DataBand4,sp_conEstadoResultadoDetallado.saldoMes)}";
            e.StoreToPrinted = true;
          
        }
        
        /// <summary>
        /// Adds the two accumulators Text103_Sum1 and Text103_Sum2 as decimals before formatting.
        /// With 5000 from DataBand3 and -1200 from DataBand4, the text shows 3800 in Text103's
        /// format.
        /// </summary>
        public string Text103_GetValue_End(StiComponent sender)
        {
            /* #calc( [Text103_sum]+ [Text103_sum] ,2,DecimalSeparator,GroupSeparator ) */
            return Text103.TextFormat.Format(CheckExcelValue(sender, ((decimal)StiReport.ChangeType(this.Text103_Sum1.GetValue(), typeof(decimal), true) + (decimal)StiReport.ChangeType(this.Text103_Sum2.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Same acumulado rule for Text104, the combined saldoAcumulado figure.
        /// </summary>
        private void Text104_Conditions(object sender, EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        
        /// <summary>
        /// Deferred sum of saldoAcumulado across DataBand3 and DataBand4, resolved by
        /// Text104_GetValue_End.
        /// </summary>
        public void Text104__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* #calc( [DataBand3.sp_conEstadoResultadoDetallado.saldoAcumulado]+ [DataBand4.sp_conEstadoResultadoDetallado.saldoAcumulado] ,2,DecimalSeparator,GroupSeparator ) */
            e.Value = "#%#{Sum(DataBand3,sp_conEstadoResultadoDetallado.saldoAcumulado)+ Sum(DataBand4,sp_conEstadoResultadoDetallado.saldoAcumulado)}";
            e.StoreToPrinted = true;
          
        }
        
        /// <summary>
        /// Adds Text104_Sum1 and Text104_Sum2 as decimals, then formats the result. For example,
        /// 900 and 100 give 1000.
        /// </summary>
        public string Text104_GetValue_End(StiComponent sender)
        {
            /* #calc( [Text104_sum]+ [Text104_sum] ,2,DecimalSeparator,GroupSeparator ) */
            return Text104.TextFormat.Format(CheckExcelValue(sender, ((decimal)StiReport.ChangeType(this.Text104_Sum1.GetValue(), typeof(decimal), true) + (decimal)StiReport.ChangeType(this.Text104_Sum2.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Same acumulado rule for Text106.
        /// </summary>
        private void Text106_Conditions(object sender, EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        
        /// <summary>
        /// Group key for GroupHeaderBand10: a new group starts whenever codTipoTotal changes from
        /// one row to the next.
        /// </summary>
        public void GroupHeaderBand10__GetValue(object sender, StiValueEventArgs e)
        {
            /* [sp_conEstadoResultadoDetallado.codTipoTotal] */
            e.Value = this.sp_conEstadoResultadoDetallado.codTipoTotal;
        }
        
        /// <summary>
        /// Group key cuentaER. This group's totals feed Text150, Text151,
        /// GroupFooterBand10_Conditions and FooterBand4_Conditions.
        /// </summary>
        public void GroupHeaderBand11__GetValue(object sender, StiValueEventArgs e)
        {
            /* [sp_conEstadoResultadoDetallado.cuentaER] */
            e.Value = this.sp_conEstadoResultadoDetallado.cuentaER;
        }
        
        /// <summary>
        /// Per-row visibility for DataBand6. A row is hidden when both balances are zero, or when
        /// its descripcion matches the base.ToString text case-insensitively.
        /// </summary>
        private void DataBand6_Conditions(object sender, EventArgs e)
        {
            // Both balances must be zero. A row with saldoMes 0 and saldoAcumulado 120 stays
            // visible.
            if (((this.sp_conEstadoResultadoDetallado.saldoAcumulado == 0) && (this.sp_conEstadoResultadoDetallado.saldoMes == 0)))
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                // The early return skips the descripcion test, since the row is already disabled.
                return;
            }
            
            // The second test only runs for rows that carry a non-zero balance.
            if ((base.ToString("").ToLower() == this.sp_conEstadoResultadoDetallado.descripcion.ToString().ToLower()))
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        
        /// <summary>
        /// Row filter: DataBand6 only keeps rows whose codTipoTotal, converted to decimal, equals
        /// 5. Codes 4 or 6 are dropped before any condition or total sees them.
        /// </summary>
        public void DataBand6__GetFilter(object sender, StiFilterEventArgs e)
        {
            e.Value = ((decimal) StiReport.ChangeType(this.sp_conEstadoResultadoDetallado.codTipoTotal, typeof(decimal), true)) == 5;
        }

        /// <summary>
        /// Text142 shows the row's descripcion through the report's ToString helper.
        /// </summary>
        public void Text142__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* sp_conEstadoResultadoDetallado.descripcion */
            e.Value = base.ToString(sender, this.sp_conEstadoResultadoDetallado.descripcion, true); /* Text */
        }
        
        /// <summary>
        /// This is a per-row value, so it is formatted at once from the current saldoMes instead of
        /// through a deferred Sum.
        /// </summary>
        public void Text143__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* #calc( [sp_conEstadoResultadoDetallado.saldoMes],2,DecimalSeparator,GroupSeparator ) */
            e.Value = Text143.TextFormat.Format(CheckExcelValue(sender, this.sp_conEstadoResultadoDetallado.saldoMes));
        }
        
        /// <summary>
        /// Same acumulado rule for Text144, the per-row saldoAcumulado cell.
        /// </summary>
        private void Text144_Conditions(object sender, EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        
        /// <summary>
        /// Formats the current row's saldoAcumulado directly with Text144's TextFormat.
        /// </summary>
        public void Text144__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* #calc( [sp_conEstadoResultadoDetallado.saldoAcumulado],2,DecimalSeparator,GroupSeparator ) */
            e.Value = Text144.TextFormat.Format(CheckExcelValue(sender, this.sp_conEstadoResultadoDetallado.saldoAcumulado));
        }
        
        /// <summary>
        /// Text147 shows the row's cuenta.
        /// </summary>
        public void Text147__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* sp_conEstadoResultadoDetallado.cuenta */
            e.Value = base.ToString(sender, this.sp_conEstadoResultadoDetallado.cuenta, true); /* Text */
        }
        
        /// <summary>
        /// Row value for the GroupHeaderBand11 total tested in GroupFooterBand10_Conditions.
        /// </summary>
        public void GetTotal21(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        /// <summary>
        /// Hides GroupFooterBand10 when the current cuentaER group's saldoMes total is zero, or
        /// when descripcionER matches the base.ToString text. It sums over GroupHeaderBand11, not
        /// GroupHeaderBand10.
        /// </summary>
        private void GroupFooterBand10_Conditions(object sender, EventArgs e)
        {
            if (((Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand11, this, "GetTotal21") == 0) || (base.ToString("").ToLower() == this.sp_conEstadoResultadoDetallado.descripcionER.ToString().ToLower())))
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        
        /// <summary>
        /// Returns the current row's saldoMes for any total that names this method.
        /// </summary>
        public void GetTotal22(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        /// <summary>
        /// Fixed caption; no data field is read.
        /// </summary>
        public void Text148__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "TOTAL";
        }
        
        /// <summary>
        /// Text149 shows descripcionER for the current cuentaER group.
        /// </summary>
        public void Text149__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* sp_conEstadoResultadoDetallado.descripcionER */
            e.Value = base.ToString(sender, this.sp_conEstadoResultadoDetallado.descripcionER, true); /* Text */
        }
        
        /// <summary>
        /// Deferred Sum of saldoMes over the current GroupHeaderBand11 group, resolved by
        /// Text150_GetValue_End.
        /// </summary>
        public void Text150__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* #calc( [GroupHeaderBand11.sp_conEstadoResultadoDetallado.saldoMes],2,DecimalSeparator,GroupSeparator ) */
            e.Value = "#%#{Sum(GroupHeaderBand11,sp_conEstadoResultadoDetallado.saldoMes)}";
            e.StoreToPrinted = true;
          
        }
        
        /// <summary>
        /// Formats Text150_Sum. For example, a cuentaER group with rows 300 and 200 prints 500 in
        /// Text150's format.
        /// </summary>
        public string Text150_GetValue_End(StiComponent sender)
        {
            /* #calc( [Text150_sum],2,DecimalSeparator,GroupSeparator ) */
            return Text150.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text150_Sum.GetValue(), typeof(decimal), true)));
        }
        
        /// <summary>
        /// Same acumulado rule for Text151.
        /// </summary>
        private void Text151_Conditions(object sender, EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        
        /// <summary>
        /// Deferred Sum of saldoAcumulado over the GroupHeaderBand11 group.
        /// </summary>
        public void Text151__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* #calc( [GroupHeaderBand11.sp_conEstadoResultadoDetallado.saldoAcumulado],2,DecimalSeparator,GroupSeparator ) */
            e.Value = "#%#{Sum(GroupHeaderBand11,sp_conEstadoResultadoDetallado.saldoAcumulado)}";
            e.StoreToPrinted = true;
          
        }
        
        /// <summary>
        /// Text151_Sum converted to decimal, checked by CheckExcelValue, then formatted.
        /// </summary>
        public string Text151_GetValue_End(StiComponent sender)
        {
            /* #calc( [Text151_sum],2,DecimalSeparator,GroupSeparator ) */
            return Text151.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text151_Sum.GetValue(), typeof(decimal), true)));
        }
        
        /// <summary>
        /// Same acumulado rule for Text153.
        /// </summary>
        private void Text153_Conditions(object sender, EventArgs e)
        {
            if (this.acumulado != 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        
        /// <summary>
        /// Row value for the GroupHeaderBand11 term of FooterBand4's test.
        /// </summary>
        public void GetTotal23(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        /// <summary>
        /// Row value for the DataBand3 term of FooterBand4's test.
        /// </summary>
        public void GetTotal24(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        /// <summary>
        /// Row value for the DataBand4 term of FooterBand4's test.
        /// </summary>
        public void GetTotal25(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        /// <summary>
        /// Hides FooterBand4 when three saldoMes totals add to zero, or when descTipoTotal matches
        /// the base.ToString text.
        /// </summary>
        private void FooterBand4_Conditions(object sender, EventArgs e)
        {
            // The three totals are tested only as a sum, so they can offset one another. For
            // example, -300 for the group plus 200 from DataBand3 plus 100 from DataBand4 gives 0
            // and hides the footer even though none of the parts is zero.
            if (((Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand11, this, "GetTotal23") + (Stimulsoft.Report.Totals.Sum(this.DataBand3, this, "GetTotal24") + Stimulsoft.Report.Totals.Sum(this.DataBand4, this, "GetTotal25"))) == 0) || (base.ToString("").ToLower() == this.sp_conEstadoResultadoDetallado.descTipoTotal.ToString().ToLower()))
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }
        
        /// <summary>
        /// Returns the current row's saldoMes for any total that names this method.
        /// </summary>
        public void GetTotal26(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        public void GetTotal27(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        public void GetTotal28(object sender, StiValueEventArgs e)
        {
            e.Value = this.sp_conEstadoResultadoDetallado.saldoMes;
        }
        
        /// <summary>
        /// Text15 shows descTipoTotal.
        /// </summary>
        public void Text15__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* sp_conEstadoResultadoDetallado.descTipoTotal */
            e.Value = base.ToString(sender, this.sp_conEstadoResultadoDetallado.descTipoTotal, true); /* Text */
        }
        
        /// <summary>
        /// Three deferred Sum terms in one expression: the GroupHeaderBand11 group plus DataBand3
        /// plus DataBand4 saldoMes. The parentheses only group the two band sums and do not change
        /// the result.
        /// </summary>
        public void Text16__GetValue(object sender, StiGetValueEventArgs e)
        {
            /* #calc( [GroupHeaderBand11.sp_conEstadoResultadoDetallado.saldoMes] + ([DataBand3.sp_conEstadoResultadoDetallado.saldoMes]+ [DataBand4.sp_conEstadoResultadoDetallado.saldoMes])  ,2,DecimalSeparator,GroupSeparator ) */
            e.Value = "#%#{Sum(GroupHeaderBand11,sp_conEstadoResultadoDetallado.saldoMes) + (Sum(DataBand3,sp_conEstadoResultadoDetallado.saldoMes)+ Sum(DataBand4,sp_conEstadoResultadoDetallado.saldoMes)) }";
            // Keeps the expression text with the printed component so that it can be resolved
            // after all three totals have accumulated.
            e.StoreToPrinted = true;
          
        }
        #endregion StiReport.Engine
    }
}
