/*
 * Builds a Stimulsoft report titled "BALANCE GENERAL" from the sp_ConBalanceGeneral rows. The
 * title band shows the company name from sp_Registro_Sel, the FECINI to FECFIN range, today's date
 * and the time. Rows nest under three group header bands that break on naturaleza, clase and
 * subclase. Each group level, and the detail band too, switches itself off through a Conditions
 * handler when its key is zero. The detail band prints eight money columns, and the subclase
 * footer totals the same columns with accumulators that GroupHeaderBand3 resets at BeginRender,
 * feeds at Rendering and reads at EndRender. Those totals and the page counter print a "#%#{...}"
 * placeholder first and get their final text later from a *_GetValue_End delegate.
 */
namespace Reports
{
    using System;
    using Stimulsoft.Base;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Events;
    using Stimulsoft.Report.Export;
    using Stimulsoft.Report.Print;
    using System.Data;
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using System.Drawing.Imaging;
    using Stimulsoft.Report.Context;
    
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Start of the reported range, printed in the title through Text29 and formatted by that
        /// component's TextFormat.
        /// </summary>
        public System.DateTime FECINI;
        
        /// <summary>
        /// End of the reported range, printed through Text27 with Text27's own TextFormat, so the
        /// two dates can be formatted differently.
        /// </summary>
        public System.DateTime FECFIN;
        
        public int Sucursales;
        
        public int UnidadIni;
        
        public int UnidadFin;
        
        public string RutEmpresa;
        
        public int Coddoc;
        
        /// <summary>
        /// The single page that holds the footer, title, header, group, data and group footer bands
        /// declared below.
        /// </summary>
        public StiPage Principal;
        
        public StiPageFooterBand PageFooterBand1;
        
        public StiText Text36;
        
        public StiText Text26;
        
        public StiReportTitleBand ReportTitleBand1;
        
        public StiText Text5;
        
        public StiText Text22;
        
        public StiText Text23;
        
        public StiText Text29;
        
        public StiText Text27;
        
        public StiText Text1;
        
        public StiText Text19;
        
        public StiHeaderBand HeaderBand1;
        
        public StiText Text11;
        
        public StiText Text4;
        
        public StiText Text7;
        
        public StiText Text25;
        
        public StiText Text2;
        
        public StiText Text3;
        
        public StiText Text8;
        
        public StiText Text13;
        
        public StiText Text28;
        
        public StiText Text30;
        
        public StiText Text31;
        
        public StiText Text32;
        
        public StiText Text33;
        
        public StiGroupHeaderBand GroupHeaderBand1;
        
        public StiText Text10;
        
        public StiText Text12;
        
        public StiGroupHeaderBand GroupHeaderBand2;
        
        public StiText Text14;
        
        public StiText Text15;
        
        public StiGroupHeaderBand GroupHeaderBand3;
        
        public StiText Text16;
        
        public StiText Text17;
        
        /// <summary>
        /// Detail band over sp_ConBalanceGeneral. It prints one line per row: cuenta, descripcion
        /// and the eight amounts in Text6 through Text35.
        /// </summary>
        public StiDataBand DataFuenteDeDatos1;
        
        public StiText DataFuenteDeDatos1_cuenta;
        
        public StiText DataFuenteDeDatos1_descripcion;
        
        public StiText Text6;
        
        public StiText Text9;
        
        public StiText Text18;
        
        public StiText Text20;
        
        public StiText Text21;
        
        public StiText Text24;
        
        public StiText Text34;
        
        public StiText Text35;
        
        public StiGroupFooterBand GroupFooterBand3;
        
        public StiText Text39;
        
        public StiText Text41;
        
        /// <summary>
        /// Accumulator behind Text41. Each of the eight *_Sum fields pairs with the StiText
        /// declared just before it and sums one column of sp_ConBalanceGeneral within one subclase
        /// group.
        /// </summary>
        public StiSumDecimalFunctionService Text41_Sum;
        
        public StiText Text37;
        
        public StiSumDecimalFunctionService Text37_Sum;
        
        public StiText Text38;
        
        public StiSumDecimalFunctionService Text38_Sum;
        
        public StiText Text40;
        
        public StiSumDecimalFunctionService Text40_Sum;
        
        public StiText Text42;
        
        public StiSumDecimalFunctionService Text42_Sum;
        
        public StiText Text43;
        
        public StiSumDecimalFunctionService Text43_Sum;
        
        public StiText Text44;
        
        public StiSumDecimalFunctionService Text44_Sum;
        
        public StiText Text45;
        
        public StiSumDecimalFunctionService Text45_Sum;
        
        public StiWatermark Principal_Watermark;
        
        public StiPrinterSettings Report_PrinterSettings;

        /// <summary>
        /// Supplies the empresa value shown in the title band by Text1.
        /// </summary>
        public sp_Registro_SelDataSource sp_Registro_Sel;

        public DatosUnidadIniDataSource DatosUnidadIni;

        public DatosUnidadFinDataSource DatosUnidadFin;

        public venUnidadDataSource venUnidad;

        public priSucursalesDataSource priSucursales;

        public DatosSucursalDataSource DatosSucursal;

        /// <summary>
        /// Main data source. Its current row feeds every group key, condition and detail cell, and
        /// the subtotal accumulators.
        /// </summary>
        public sp_ConBalanceGeneralDataSource sp_ConBalanceGeneral;

        public Report()
        {
            // Builds the component tree and data sources. Every field above must be set before any
            // of the handlers below can run.
            this.InitializeComponent();
        }
        
        public void Text36__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Time is the report's current time value; it passes through CheckExcelValue before
            // Text36's format is applied.
            e.Value = Text36.TextFormat.Format(this.CheckExcelValue(sender, Time));
        }
        
        public void Text26__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Prints only a placeholder here, because the page count is not final while pages are
            // still being produced.
            e.Value = "#%#{PageNofM}";
            // StoreToPrinted keeps this printed component so the placeholder can be replaced
            // later, when ReportWordsToEnd__EndRender assigns Text26_GetValue_End.
            e.StoreToPrinted = true;
        }
        
        public string Text26_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Runs only after rendering, when PageNofM can report both the current page and the
            // final page total.
            return this.ToString(sender, PageNofM, true);
        }
        
        public void Text5__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "BALANCE GENERAL\r\n";
        }
        
        public void Text22__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Desde ";
        }
        
        public void Text23__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Hasta";
        }
        
        public void Text29__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // FECINI goes through CheckExcelValue first and is then turned into text by Text29's
            // TextFormat.
            e.Value = Text29.TextFormat.Format(this.CheckExcelValue(sender, this.FECINI));
        }
        
        public void Text27__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text27.TextFormat.Format(this.CheckExcelValue(sender, this.FECFIN));
        }
        
        public void Text1__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Reads the current row of sp_Registro_Sel, so the title shows the empresa of
            // whichever row is current when the title band renders.
            e.Value = this.ToString(sender, this.sp_Registro_Sel.empresa, true);
        }
        
        public void Text19__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Today is the report's current date, formatted by Text19's TextFormat.
            e.Value = Text19.TextFormat.Format(this.CheckExcelValue(sender, Today));
        }
        
        /// <summary>
        /// The header band handlers from here through Text33 return fixed column captions; only the
        /// strings change between them.
        /// </summary>
        public void Text11__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "DEBITOS";
        }
        
        public void Text4__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "MOVIMIENTOS";
        }
        
        public void Text7__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta\r\n";
        }
        
        public void Text25__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "CREDITOS";
        }
        
        public void Text2__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "SALDOS";
        }
        
        public void Text3__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "INVENTARIO";
        }
        
        public void Text8__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "RESULTADO";
        }
        
        public void Text13__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "DEUDOR";
        }
        
        public void Text28__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "ACREEDOR";
        }
        
        public void Text30__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "ACTIVO";
        }
        
        public void Text31__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "PASIVO";
        }
        
        public void Text32__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "PERDIDA";
        }
        
        public void Text33__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "GANANCIA";
        }
        
        /// <summary>
        /// The group breaks when naturaleza changes between consecutive rows, so the data is
        /// expected to arrive ordered by it.
        /// </summary>
        public void GroupHeaderBand1__GetValue(System.Object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_ConBalanceGeneral.naturaleza;
        }
        
        private void GroupHeaderBand1_Conditions(object sender, System.EventArgs e)
        {
            // naturaleza is converted to decimal and compared to 0. For example, a value of 0
            // hides this band for that group, while 3 leaves it shown. When the band is hidden,
            // its border is cloned before its sides are cleared, so the change applies only to
            // this band's own border object. Enabled = false then suppresses the band entirely.
            if ((((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.sp_ConBalanceGeneral.naturaleza, typeof(decimal), true))) == 0))
            {
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone()));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }
        
        /// <summary>
        /// Group headers show cuenta and descripcion from the row that opens the group, not a
        /// separate group record.
        /// </summary>
        public void Text10__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_ConBalanceGeneral.cuenta, true);
        }
        
        public void Text12__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_ConBalanceGeneral.descripcion, true);
        }
        
        /// <summary>
        /// Second grouping level, nested under naturaleza: a new header starts whenever clase
        /// changes.
        /// </summary>
        public void GroupHeaderBand2__GetValue(System.Object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_ConBalanceGeneral.clase;
        }
        
        private void GroupHeaderBand2_Conditions(object sender, System.EventArgs e)
        {
            // Same rule as the naturaleza level, applied to clase: a clase that converts to
            // decimal 0 disables this header.
            if ((((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.sp_ConBalanceGeneral.clase, typeof(decimal), true))) == 0))
            {
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone()));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void Text14__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_ConBalanceGeneral.cuenta, true);
        }
        
        public void Text15__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_ConBalanceGeneral.descripcion, true);
        }
        
        /// <summary>
        /// Innermost grouping level. This band also owns the subtotal accumulators, so its group
        /// boundaries define what each footer total covers.
        /// </summary>
        public void GroupHeaderBand3__GetValue(System.Object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_ConBalanceGeneral.subclase;
        }
        
        private void GroupHeaderBand3_Conditions(object sender, System.EventArgs e)
        {
            // A subclase of decimal 0 disables this header, so rows without a subclase print
            // without a subclase title.
            if ((((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.sp_ConBalanceGeneral.subclase, typeof(decimal), true))) == 0))
            {
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone()));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void Text16__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_ConBalanceGeneral.cuenta, true);
        }
        
        public void Text17__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_ConBalanceGeneral.descripcion, true);
        }

        private void DataFuenteDeDatos1_Conditions(object sender, System.EventArgs e)
        {
            // Detail rows whose imputacion converts to decimal 0 are disabled, so only rows with a
            // nonzero imputacion print a line. A row that is hidden here can still be counted by
            // the accumulators in GroupHeaderBand3__Rendering.
            if ((((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.sp_ConBalanceGeneral.imputacion, typeof(decimal), true))) == 0))
            {
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone()));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void DataFuenteDeDatos1_cuenta__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_ConBalanceGeneral.cuenta, true);
        }
        
        public void DataFuenteDeDatos1_descripcion__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_ConBalanceGeneral.descripcion, true);
        }
        
        public void DataFuenteDeDatos1_descripcion__GetToolTip(System.Object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // The tooltip reuses descripcion but passes false as the final flag, unlike the cell
            // text handler above.
            e.Value = this.ToString(sender, this.sp_ConBalanceGeneral.descripcion, false);
        }
        
        public void Text6__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Each amount column follows this pattern: the current row's field goes through
            // CheckExcelValue and is then formatted by its own component's TextFormat.
            e.Value = Text6.TextFormat.Format(this.CheckExcelValue(sender, this.sp_ConBalanceGeneral.Debitos));
        }
        
        public void Text9__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text9.TextFormat.Format(this.CheckExcelValue(sender, this.sp_ConBalanceGeneral.Creditos));
        }
        
        public void Text18__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text18.TextFormat.Format(this.CheckExcelValue(sender, this.sp_ConBalanceGeneral.Deudor));
        }
        
        public void Text20__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text20.TextFormat.Format(this.CheckExcelValue(sender, this.sp_ConBalanceGeneral.Acreedor));
        }
        
        public void Text21__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text21.TextFormat.Format(this.CheckExcelValue(sender, this.sp_ConBalanceGeneral.Activo));
        }
        
        public void Text24__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text24.TextFormat.Format(this.CheckExcelValue(sender, this.sp_ConBalanceGeneral.Pasivo));
        }
        
        public void Text34__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text34.TextFormat.Format(this.CheckExcelValue(sender, this.sp_ConBalanceGeneral.Perdida));
        }
        
        public void Text35__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text35.TextFormat.Format(this.CheckExcelValue(sender, this.sp_ConBalanceGeneral.Ganancia));
        }
        
        private void GroupFooterBand3_Conditions(object sender, System.EventArgs e)
        {
            // Unlike the decimal test in the headers, this test compares text. subclase is lowered
            // and compared with the report's string form of "0". So "0" hides the footer, but a
            // value such as "0.00" would not match here, even though it converts to decimal 0 and
            // hides the subclase header.
            if ((this.sp_ConBalanceGeneral.subclase.ToString().ToLower() == this.ToString("0").ToLower()))
            {
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone()));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void Text39__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Label for the subclase footer row; the eight sums beside it follow in column order.
            e.Value = "TOTAL SUBCLASE";
        }
        
        public void Text41__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The expression text is a placeholder kept in the printed component; the real total
            // is supplied later by Text41_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_ConBalanceGeneral.Debitos)}";
            // Keeps this printed instance so GroupHeaderBand3__EndRender can later bind the final
            // value to it.
            e.StoreToPrinted = true;
        }
        
        public string Text41_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Reads the Debitos total gathered since the last Init, converts it to decimal and
            // formats it. For example, rows with 100, 250 and 0 in a subclase give 350. The other
            // seven *_GetValue_End methods do the same for their own column.
            return Text41.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text41_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text37__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_ConBalanceGeneral.Creditos)}";
            e.StoreToPrinted = true;
        }
        
        public string Text37_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text37.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text37_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text38__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_ConBalanceGeneral.Deudor)}";
            e.StoreToPrinted = true;
        }
        
        public string Text38_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text38.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text38_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text40__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_ConBalanceGeneral.Acreedor)}";
            e.StoreToPrinted = true;
        }
        
        public string Text40_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text40.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text40_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text42__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_ConBalanceGeneral.Activo)}";
            e.StoreToPrinted = true;
        }
        
        public string Text42_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text42.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text42_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text43__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_ConBalanceGeneral.Pasivo)}";
            e.StoreToPrinted = true;
        }
        
        public string Text43_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text43.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text43_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text44__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_ConBalanceGeneral.Perdida)}";
            e.StoreToPrinted = true;
        }
        
        public string Text44_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text44.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text44_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text45__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_ConBalanceGeneral.Ganancia)}";
            e.StoreToPrinted = true;
        }
        
        public string Text45_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text45.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text45_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Runs when a subclase group starts. Every accumulator is reset and its text cleared, so a
        /// group's footer covers only that group. Without this, a second subclase would add its
        /// rows on top of the first group's 350.
        /// </summary>
        public void GroupHeaderBand3__BeginRender(System.Object sender, System.EventArgs e)
        {
            this.Text41_Sum.Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text41)).TextValue = "";
            this.Text37_Sum.Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text37)).TextValue = "";
            this.Text38_Sum.Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text38)).TextValue = "";
            this.Text40_Sum.Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text40)).TextValue = "";
            this.Text42_Sum.Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text42)).TextValue = "";
            this.Text43_Sum.Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text43)).TextValue = "";
            this.Text44_Sum.Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text44)).TextValue = "";
            this.Text45_Sum.Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text45)).TextValue = "";
        }
        
        /// <summary>
        /// Runs when the subclase group ends. Each total's text is bound to its End delegate, so it
        /// reads the sums collected for the group just finished. Binding before the group's rows
        /// were added would show partial totals.
        /// </summary>
        public void GroupHeaderBand3__EndRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text41)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text41_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text45)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text45_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text44)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text44_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text43)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text43_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text42)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text42_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text40)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text40_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text38)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text38_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text37)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text37_GetValue_End));
        }
        
        public void GroupHeaderBand3__Rendering(System.Object sender, System.EventArgs e)
        {
            // Adds the current row's values to all eight running sums. Rows disabled by
            // DataFuenteDeDatos1_Conditions are still passed here, so they can count toward the
            // footer totals.
            this.Text41_Sum.CalcItem(this.sp_ConBalanceGeneral.Debitos);
            this.Text37_Sum.CalcItem(this.sp_ConBalanceGeneral.Creditos);
            this.Text38_Sum.CalcItem(this.sp_ConBalanceGeneral.Deudor);
            this.Text40_Sum.CalcItem(this.sp_ConBalanceGeneral.Acreedor);
            this.Text42_Sum.CalcItem(this.sp_ConBalanceGeneral.Activo);
            this.Text43_Sum.CalcItem(this.sp_ConBalanceGeneral.Pasivo);
            this.Text44_Sum.CalcItem(this.sp_ConBalanceGeneral.Perdida);
            this.Text45_Sum.CalcItem(this.sp_ConBalanceGeneral.Ganancia);
        }
        
        /// <summary>
        /// Assigns the deferred page-number text once rendering has finished, so every page's
        /// Text26 can show the final page count.
        /// </summary>
        public void ReportWordsToEnd__EndRender(System.Object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text26)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text26_GetValue_End));
        }
    }
}
