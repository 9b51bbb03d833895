namespace Reports
{
    using System.Data;
    using System.Drawing.Printing;
    using Stimulsoft.Base;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Base.Localization;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Chart;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Events;
    using Stimulsoft.Report.Export;
    using Stimulsoft.Report.Painters;
    using Stimulsoft.Report.Print;
    using Reports;
    
    /// <summary>
    /// Класс, описывающий отчет
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region Event handlers
        /// <summary>
        /// Each summed cell works as a pair. __GetValue hands the engine a "#%#{...}" expression
        /// string and sets StoreToPrinted. The printed text comes from the matching _GetValue_End,
        /// which reads the collected sum from the cell's _Sum object. A change to what a cell shows
        /// may need both methods edited.
        /// </summary>
        public void Text104__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Text104 is the unadjusted yearly loan sum over DataBand1, with no factor. It is the
            // nominal counterpart of Text118, not a running total.
            e.Value = "#%#{SumIf(DataBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text104_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // {0:N0} rounds to whole units and uses the current culture's group separator. For
            // example, 1234567.6 prints as 1,234,568 under en-US and as 1.234.568 under es-CL.
            // Every _GetValue_End here formats the same way.
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text104_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text105__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Text105 to Text116 are the adjusted gross cells for months 1 to 12, in order. Each
            // counts only rows with tipohonorario 1 and the matching honInforme.mes. A row of
            // another tipohonorario, or with mes outside 1 to 12, lands in no monthly cell.
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_total * honInforme.factor,honInforme.tipohonorario==1 & honInforme.mes == 1 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text105_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text105_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text106__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_total * honInforme.factor,honInforme.tipohonorario==1 & honInforme.mes == 2 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text106_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text106_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text107__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_total * honInforme.factor,honInforme.tipohonorario==1 & honInforme.mes == 3 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text107_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text107_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text108__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_total * honInforme.factor,honInforme.tipohonorario==1 & honInforme.mes == 4 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text108_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text108_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text109__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_total * honInforme.factor,honInforme.tipohonorario==1 & honInforme.mes == 5 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text109_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text109_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text110__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_total * honInforme.factor,honInforme.tipohonorario==1 & honInforme.mes == 6 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text110_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text110_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text111__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_total * honInforme.factor,honInforme.tipohonorario==1 & honInforme.mes == 7 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text111_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text111_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text112__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_total * honInforme.factor,honInforme.tipohonorario==1 & honInforme.mes == 8 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text112_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text112_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text113__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_total * honInforme.factor,honInforme.tipohonorario==1 & honInforme.mes == 9 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text113_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text113_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text114__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_total * honInforme.factor,honInforme.tipohonorario==1 & honInforme.mes == 10 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text114_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text114_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text115__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_total * honInforme.factor,honInforme.tipohonorario==1 & honInforme.mes == 11 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text115_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text115_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text116__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_total * honInforme.factor,honInforme.tipohonorario==1 & honInforme.mes == 12 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text116_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text116_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Loan cells apply one report-level factor per month to that month's sum. The gross
            // cells multiply each row by honInforme.factor before summing. The month order of the
            // loan cells is Text8 for month 1, Text19 to Text28 for months 2 to 11, and Text117
            // for month 12.
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 & honInforme.mes == 1 )* Factores.mes01}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text8_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // This multiplies the stored sum by Factores.mes01 before formatting. Text8__GetValue
            // names the same field in its expression, so the two must change together or the month
            // will use a different factor. For example, a stored 200000 with mes01 at 1.05 prints
            // 210,000.
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text8_Sum.GetValue(), typeof(decimal), true) * Factores.mes01);
        }

        public void Text19__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 & honInforme.mes == 2 )* Factores.mes02}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text19_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text19_Sum.GetValue(), typeof(decimal), true) * Factores.mes02);
        }

        public void Text20__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 & honInforme.mes == 3 )* Factores.mes03}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text20_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text20_Sum.GetValue(), typeof(decimal), true) * Factores.mes03);
        }

        public void Text21__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 & honInforme.mes == 4 )* Factores.mes04}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text21_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text21_Sum.GetValue(), typeof(decimal), true) * Factores.mes04);
        }

        public void Text22__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 & honInforme.mes == 5 )* Factores.mes05}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text22_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text22_Sum.GetValue(), typeof(decimal), true) * Factores.mes05);
        }

        public void Text23__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 & honInforme.mes == 6 )* Factores.mes06}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text23_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text23_Sum.GetValue(), typeof(decimal), true) * Factores.mes06);
        }

        public void Text24__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 & honInforme.mes == 7 )* Factores.mes07}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text24_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text24_Sum.GetValue(), typeof(decimal), true) * Factores.mes07);
        }

        public void Text25__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 & honInforme.mes == 8 )* Factores.mes08}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text25_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text25_Sum.GetValue(), typeof(decimal), true) * Factores.mes08);
        }

        public void Text26__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 & honInforme.mes == 9 )* Factores.mes09}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text26_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text26_Sum.GetValue(), typeof(decimal), true) * Factores.mes09);
        }

        public void Text27__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 & honInforme.mes == 10 )* Factores.mes10}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text27_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text27_Sum.GetValue(), typeof(decimal), true) * Factores.mes10);
        }

        public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 & honInforme.mes == 11 )* Factores.mes11}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text28_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text28_Sum.GetValue(), typeof(decimal), true) * Factores.mes11);
        }

        public void Text117__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 & honInforme.mes == 12 )* Factores.mes12}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text117_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text117_Sum.GetValue(), typeof(decimal), true) * Factores.mes12);
        }

        public void Text118__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // This yearly loan figure multiplies each row by honInforme.factor. The monthly loan
            // cells use Factores.mes01 to mes12 instead. The twelve monthly cells add up to this
            // total only when every row's factor equals its month's Factores value.
            e.Value = "#%#{SumIf(DataBand1,honInforme.monto_prestamo * honInforme.factor,honInforme.tipohonorario==1 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text118_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text118_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text119__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_Registro_Sel.nombre_fantasia, true);
        }

        public void Text120__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Today is formatted by the component's own TextFormat, so the printed date format is
            // set in the designer rather than here.
            e.Value = this.Text120.TextFormat.Format(CheckExcelValue(sender, Today));
        }

        public void Text121__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "RESUMEN CERTIFICADO SOBRE HONORARIOS";
        }

        public void Text122__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The \r\n splits this header over two lines inside its cell. Text126 holds the same
            // words on one line, so each header has to be edited separately.
            e.Value = "RETENCIÓN DE\r\n  IMPUESTO";
        }

        public void Text124__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // As with Text127, the line break and spaces set where the header wraps and how it is
            // indented.
            e.Value = "HONORARIO\r\n BRUTO";
        }

        public void Text126__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "RETENCIÓN DE  IMPUESTO";
        }

        public void Text127__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "HONORARIO \r\nBRUTO";
        }

        public void Text130__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Text130 and Text131 carry the same label, so a wording change has to be made in
            // both.
            e.Value = "RETENCIÓN PRESTAMO 3%";
        }

        public void Text131__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "RETENCIÓN PRESTAMO 3%";
        }

        /// <summary>
        /// This labels the yearly totals row that holds the running sums below.
        /// </summary>
        public void Text180__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "TOTALES";
        }

        public void Text181__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // This is the unadjusted yearly gross. Like every sum in the report, it counts only
            // rows with tipohonorario 1.
            e.Value = "#%#{SumIfRunning(honInforme.monto_total,honInforme.tipohonorario==1 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text181_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text181_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text182__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // This is the unadjusted yearly tax withheld. Its adjusted counterpart is Text185.
            e.Value = "#%#{SumIfRunning(honInforme.monto_retencion,honInforme.tipohonorario==1 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text182_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text182_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text184__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The adjusted yearly totals read the monto_totalfactor, monto_retencionfactor and
            // monto_prestamofactor columns. They do not multiply by factor the way the monthly
            // gross cells do. If the data source derives those columns differently, the months
            // will not add up to these totals.
            e.Value = "#%#{SumIfRunning(honInforme.monto_totalfactor,honInforme.tipohonorario == 1)}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text184_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text184_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text185__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumIfRunning(honInforme.monto_retencionfactor,honInforme.tipohonorario == 1)}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text185_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text185_Sum.GetValue(), typeof(decimal), true));
        }

        public void RichText1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Braces in this RTF are written as __LP__ and __RP__ so the engine does not read them
            // as expression delimiters. Accented letters are \'hh escapes under code page 1252.
            // Both forms must be kept when the statement text is edited.
            e.Value = "__LP__\\rtf1\\ansi\\ansicpg1252\\deff0\\deflang13322__LP__\\fonttbl__LP__\\f0\\fnil\\fcharset0 Microsoft Sans Serif;__RP____RP__\r\n\\viewkind4\\uc1\\pard\\nowidctlpar\\li167\\ri164\\sb76\\sl252\\slmult1\\qj\\lang1033\\f0\\fs20 Se extiende el presente certificado en cumplimiento de lo dispuesto en la Resoluci\\'f3n Ex. N\\'ba 6509 del Servicio de Impuestos Internos, publicada en el Diario Oficial de fecha 20 de Diciembre de 1993, y sus  modificaciones posteriores.\\par\r\n\\pard\\nowidctlpar\\par\r\n\\par\r\n\\par\r\n\\par\r\n\\par\r\n\\pard\\nowidctlpar\\fi-336\\li4334\\ri112\\sl252\\slmult1\\fs25\\tab\\tab\\tab\\tab\\tab\\fs20\\par\r\n\\pard\\qc\\lang13322\\fs17\\par\r\n__RP__\r\n ";
        }

        public void Text207__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The representative's RUT and check digit are joined by a hyphen. For example,
            // rut_rep 12345678 with dv_rep K prints "Nº RUT 12345678-K". The trailing \r\n adds a
            // line break after the text inside the cell.
            e.Value = ToString(sender, sp_Registro_Sel.nombre_rep, true) + ", Nº RUT " + ToString(sender, sp_Registro_Sel.rut_rep, true) + "-" + ToString(sender, sp_Registro_Sel.dv_rep, true) + " \r\n";
        }

        public void Text211__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Text211 is the unadjusted running loan total for tipohonorario 1. It sums the same
            // field as Text104, which takes its total over DataBand1 instead.
            e.Value = "#%#{SumIfRunning(honInforme.monto_prestamo,honInforme.tipohonorario==1 )}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text211_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text211_Sum.GetValue(), typeof(decimal), true));
        }

        public void Text236__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // This is the adjusted yearly loan total, read from monto_prestamofactor. It is
            // filtered the same way as Text211.
            e.Value = "#%#{SumIfRunning(honInforme.monto_prestamofactor,honInforme.tipohonorario == 1)}";
            // Если параметр StoreToPrinted установлен в True, то вычисление значение не будет меняться при последующих вычислениях
            e.StoreToPrinted = true;
        }

        public string Text236_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return string.Format("{0:N0}", (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text236_Sum.GetValue(), typeof(decimal), true));
        }
        #endregion Event handlers
   }
}
