/*
 * Builds a two-page "BALANCE CLASIFICADO" report on top of StiReport. Page headers are filled from
 * sp_Registro_Sel and detail rows from the balance data sources. During rendering, the _GetValue
 * handlers supply text, the _Conditions handlers restyle or disable cells and bands, and
 * DataBand1__GetFilter picks the activos rows that reach DataBand1. The public fields mes,
 * periodo, acumulado and identificadorEmp are shared state that every handler reads, so they must
 * hold their values when rendering runs. Group totals come from named row-value methods such as
 * GetTotal1 and from _Sum accumulators read in the _GetValue_End methods.
 */
namespace Reports
{
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Month number read by Text20; only values 1 through 12 match a month name in the Switch
        /// pairs there.
        /// </summary>
        public int mes;
        /// <summary>
        /// Printed after the month name and a comma in Text20, converted through ToString.
        /// </summary>
        public int periodo;
        public int unegocio;
        public string RutEmpresa;
        /// <summary>
        /// Label placed before the company number in Text59; a value of X gives "X: " followed by
        /// the formatted number.
        /// </summary>
        public string identificadorEmp;
        /// <summary>
        /// Compared only against 1. A value of 1 adds "ENERO a " before the month and leaves the
        /// accumulated cells enabled. Any other value makes Text4, Text45, Text7 and Text12 disable
        /// themselves in their _Conditions handlers.
        /// </summary>
        public int acumulado;
        /// <summary>
        /// References to the pages, bands and text components; handlers below read members such as
        /// TextFormat through these fields, so each must be set before rendering reaches that
        /// handler.
        /// </summary>
        public Stimulsoft.Report.Components.StiPage Page1;
        public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand1;
        public Stimulsoft.Report.Components.StiText Text73;
        public Stimulsoft.Report.Components.StiText Text22;
        public Stimulsoft.Report.Components.StiText Text23;
        public Stimulsoft.Report.Components.StiText Text27;
        public Stimulsoft.Report.Components.StiText Text41;
        public Stimulsoft.Report.Components.StiText Text1;
        public Stimulsoft.Report.Components.StiText Text20;
        public Stimulsoft.Report.Components.StiText Text15;
        public Stimulsoft.Report.Components.StiText Text155;
        public Stimulsoft.Report.Components.StiText Text57;
        public Stimulsoft.Report.Components.StiText Text59;
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand1;
        public Stimulsoft.Report.Components.StiText Text2;
        public Stimulsoft.Report.Components.StiText Text3;
        public Stimulsoft.Report.Components.StiText Text4;
        public Stimulsoft.Report.Components.StiText Text24;
        public Stimulsoft.Report.Components.StiText Text45;
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand1;
        public Stimulsoft.Report.Components.StiDataBand DataBand1;
        public Stimulsoft.Report.Components.StiText Text5;
        public Stimulsoft.Report.Components.StiText Text6;
        public Stimulsoft.Report.Components.StiText Text7;
        public Stimulsoft.Report.Components.StiText Text19;
        public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand1;
        public Stimulsoft.Report.Components.StiText Text8;
        public Stimulsoft.Report.Components.StiText Text9;
        public Stimulsoft.Report.Components.StiText Text10;
        /// <summary>
        /// Decimal accumulator whose running value Text10_GetValue_End converts and formats as the
        /// group total of saldoMes.
        /// </summary>
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text10_Sum;
        public Stimulsoft.Report.Components.StiText Text12;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text12_Sum;
        public Stimulsoft.Report.Components.StiText Text18;
        public Stimulsoft.Report.Components.StiText Text21;
        public Stimulsoft.Report.Components.StiFooterBand FooterBand1;
        public Stimulsoft.Report.Components.StiText Text54;
        public Stimulsoft.Report.Components.StiText Text55;
        public Stimulsoft.Report.Components.StiText Text56;
        public Stimulsoft.Report.Components.StiText Text74;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text74_Sum;
        public Stimulsoft.Report.Components.StiText Text75;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text75_Sum;
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand3;
        public Stimulsoft.Report.Components.StiDataBand DataBand3;
        public Stimulsoft.Report.Components.StiText Text60;
        public Stimulsoft.Report.Components.StiText Text61;
        public Stimulsoft.Report.Components.StiText Text62;
        public Stimulsoft.Report.Components.StiText Text63;
        public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand3;
        public Stimulsoft.Report.Components.StiText Text64;
        public Stimulsoft.Report.Components.StiText Text65;
        public Stimulsoft.Report.Components.StiText Text66;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text66_Sum;
        public Stimulsoft.Report.Components.StiText Text67;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text67_Sum;
        public Stimulsoft.Report.Components.StiText Text68;
        public Stimulsoft.Report.Components.StiText Text69;
        public Stimulsoft.Report.Components.StiFooterBand FooterBand2;
        public Stimulsoft.Report.Components.StiText Text70;
        public Stimulsoft.Report.Components.StiText Text71;
        public Stimulsoft.Report.Components.StiText Text72;
        public Stimulsoft.Report.Components.StiText Text76;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text76_Sum;
        public Stimulsoft.Report.Components.StiText Text77;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text77_Sum;
        public Stimulsoft.Report.Components.StiReportSummaryBand ReportSummaryBand1;
        public Stimulsoft.Report.Components.StiText Text11;
        public Stimulsoft.Report.Components.StiText Text13;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text13_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text13_Sum2;
        public Stimulsoft.Report.Components.StiText Text14;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text14_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text14_Sum2;
        public Stimulsoft.Report.Components.StiText Text35;
        public Stimulsoft.Report.Components.StiText Text36;
        public Stimulsoft.Report.Components.StiWatermark Page1_Watermark;
        public Stimulsoft.Report.Components.StiPage Page2;
        public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand2;
        public Stimulsoft.Report.Components.StiText Text46;
        public Stimulsoft.Report.Components.StiText Text51;
        public Stimulsoft.Report.Components.StiText Text52;
        public Stimulsoft.Report.Components.StiText Text16;
        public Stimulsoft.Report.Components.StiText Text17;
        public Stimulsoft.Report.Components.StiText Text47;
        public Stimulsoft.Report.Components.StiText Text48;
        public Stimulsoft.Report.Components.StiText Text49;
        public Stimulsoft.Report.Components.StiText Text50;
        public Stimulsoft.Report.Components.StiText Text58;
        public Stimulsoft.Report.Components.StiText Text119;
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand2;
        public Stimulsoft.Report.Components.StiText Text25;
        public Stimulsoft.Report.Components.StiText Text26;
        public Stimulsoft.Report.Components.StiText Text28;
        public Stimulsoft.Report.Components.StiText Text31;
        public Stimulsoft.Report.Components.StiText Text53;
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand2;
        public Stimulsoft.Report.Components.StiDataBand DataBand2;
        public Stimulsoft.Report.Components.StiText Text32;
        public Stimulsoft.Report.Components.StiText Text33;
        public Stimulsoft.Report.Components.StiText Text34;
        public Stimulsoft.Report.Components.StiText Text37;
        public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand2;
        public Stimulsoft.Report.Components.StiText Text38;
        public Stimulsoft.Report.Components.StiText Text39;
        public Stimulsoft.Report.Components.StiText Text40;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text40_Sum;
        public Stimulsoft.Report.Components.StiText Text42;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text42_Sum;
        public Stimulsoft.Report.Components.StiText Text29;
        public Stimulsoft.Report.Components.StiText Text30;
        public Stimulsoft.Report.Components.StiFooterBand FooterBand3;
        public Stimulsoft.Report.Components.StiText Text78;
        public Stimulsoft.Report.Components.StiText Text79;
        public Stimulsoft.Report.Components.StiText Text80;
        public Stimulsoft.Report.Components.StiText Text81;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text81_Sum;
        public Stimulsoft.Report.Components.StiText Text82;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text82_Sum;
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand4;
        public Stimulsoft.Report.Components.StiDataBand DataBand4;
        public Stimulsoft.Report.Components.StiText Text83;
        public Stimulsoft.Report.Components.StiText Text84;
        public Stimulsoft.Report.Components.StiText Text85;
        public Stimulsoft.Report.Components.StiText Text86;
        public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand4;
        public Stimulsoft.Report.Components.StiText Text87;
        public Stimulsoft.Report.Components.StiText Text88;
        public Stimulsoft.Report.Components.StiText Text89;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text89_Sum;
        public Stimulsoft.Report.Components.StiText Text90;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text90_Sum;
        public Stimulsoft.Report.Components.StiText Text91;
        public Stimulsoft.Report.Components.StiText Text92;
        public Stimulsoft.Report.Components.StiFooterBand FooterBand4;
        public Stimulsoft.Report.Components.StiText Text93;
        public Stimulsoft.Report.Components.StiText Text94;
        public Stimulsoft.Report.Components.StiText Text95;
        public Stimulsoft.Report.Components.StiText Text96;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text96_Sum;
        public Stimulsoft.Report.Components.StiText Text97;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text97_Sum;
        public Stimulsoft.Report.Components.StiFooterBand FooterBand5;
        public Stimulsoft.Report.Components.StiText Text98;
        public Stimulsoft.Report.Components.StiText Text99;
        public Stimulsoft.Report.Components.StiText Text100;
        public Stimulsoft.Report.Components.StiText Text101;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text101_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text101_Sum2;
        public Stimulsoft.Report.Components.StiText Text102;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text102_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text102_Sum2;
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand5;
        public Stimulsoft.Report.Components.StiDataBand DataBand5;
        public Stimulsoft.Report.Components.StiText Text103;
        public Stimulsoft.Report.Components.StiText Text104;
        public Stimulsoft.Report.Components.StiText Text105;
        public Stimulsoft.Report.Components.StiText Text106;
        public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand5;
        public Stimulsoft.Report.Components.StiText Text107;
        public Stimulsoft.Report.Components.StiText Text108;
        public Stimulsoft.Report.Components.StiText Text109;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text109_Sum;
        public Stimulsoft.Report.Components.StiText Text110;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text110_Sum;
        public Stimulsoft.Report.Components.StiText Text111;
        public Stimulsoft.Report.Components.StiText Text112;
        public Stimulsoft.Report.Components.StiDataBand DataBand6;
        public Stimulsoft.Report.Components.StiText Text126;
        public Stimulsoft.Report.Components.StiText Text127;
        public Stimulsoft.Report.Components.StiText Text120;
        public Stimulsoft.Report.Components.StiFooterBand FooterBand6;
        public Stimulsoft.Report.Components.StiText Text113;
        public Stimulsoft.Report.Components.StiText Text114;
        public Stimulsoft.Report.Components.StiText Text115;
        public Stimulsoft.Report.Components.StiText Text116;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text116_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text116_Sum2;
        public Stimulsoft.Report.Components.StiText Text117;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text117_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text117_Sum2;
        public Stimulsoft.Report.Components.StiReportSummaryBand ReportSummaryBand2;
        public Stimulsoft.Report.Components.StiText Text43;
        public Stimulsoft.Report.Components.StiText Text44;
        public Stimulsoft.Report.Components.StiText Text118;
        public Stimulsoft.Report.Components.StiText Text121;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text121_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text121_Sum2;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text121_Sum3;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text121_Sum4;
        public Stimulsoft.Report.Components.StiText Text122;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text122_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text122_Sum2;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text122_Sum3;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text122_Sum4;
        public Stimulsoft.Report.Components.StiWatermark Page2_Watermark;
        public Stimulsoft.Report.Print.StiPrinterSettings Report_PrinterSettings;
        /// <summary>
        /// Data source fields; row-level handlers read the current row's columns through these, for
        /// example sp_conBalanceClasDetActivos.saldoMes, while sp_Registro_Sel supplies the company
        /// and legal representative values printed in the page header.
        /// </summary>
        public Report.sp_conBalanceClasDetActivosDataSource sp_conBalanceClasDetActivos;
        public Report.sp_conBalanceClasDetPasivosDataSource sp_conBalanceClasDetPasivos;
        public Report.sp_Registro_SelDataSource sp_Registro_Sel;
        public Report.sp_conBalanceClasDetResultadoDataSource sp_conBalanceClasDetResultado;
        /// <summary>
        /// Calls InitializeComponent when the report object is created; every handler below reaches
        /// through the component and data source fields, so no rendering may happen before this
        /// call.
        /// </summary>
        public Report()
        {
            this.InitializeComponent();
        }
        /// <summary>
        /// Prints Today after CheckExcelValue, formatted by Text73's own TextFormat, so the date's
        /// appearance is set on that component rather than here.
        /// </summary>
        public void Text73__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text73.TextFormat.Format(this.CheckExcelValue(sender, this.Today));
        }
        public void Text22__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_Registro_Sel.empresa, true);
        }
        public void Text23__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // {0:N0} formats rut_rep with group separators and no decimals, so 1234567 becomes
            // 1,234,567 in a culture that groups with commas; the exact separator follows the
            // current culture. The check value dv_rep is appended after " - ".
            e.Value = "RUT REP.: " + this.ToString(sender, this.Format("{0:N0}", this.sp_Registro_Sel.rut_rep), true) + " - " + this.ToString(sender, this.sp_Registro_Sel.dv_rep, true);
        }
        public void Text27__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Joins diremp, Comuna and ciudad in that fixed order with ", " between each pair.
            e.Value = this.ToString(sender, this.sp_Registro_Sel.diremp, true) + ", " + this.ToString(sender, this.sp_Registro_Sel.Comuna, true) + ", " + this.ToString(sender, this.sp_Registro_Sel.ciudad, true);
        }
        public void Text41__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_Registro_Sel.giremp, true);
        }
        public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Returns the "#%#" template and sets StoreToPrinted, so the component is kept for a
            // second pass; the visible text comes from Text1_GetValue_End, when TotalPageCount is
            // known.
            e.Value = "#%#Pág.{PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;
        }

        public string Text1_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Second-pass text: on page 2 of 5 this builds "Pág.2 de 5", which Text1's TextFormat
            // then formats.
            return this.Text1.TextFormat.Format(this.CheckExcelValue(sender, "Pág." +this.PageNumber+ " de " + this.TotalPageCount));
        }
        public void Text20__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Builds the period line. With acumulado 1 and mes 3 it gives "ENERO a MARZO, "
            // followed by periodo; with acumulado 0 and the same month it gives "MARZO, " plus
            // periodo.
            e.Value = this.ToString(sender, this.IIF(this.acumulado == 1, "ENERO a ", ""), true) + this.ToString(sender, Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch(this.mes == 1, "ENERO", this.mes == 2, "FEBRERO", this.mes == 3, "MARZO", this.mes == 4, "ABRIL", this.mes == 5, "MAYO", this.mes == 6, "JUNIO", this.mes == 7, "JULIO", this.mes == 8, "AGOSTO", this.mes == 9, "SEPTIEMBRE", this.mes == 10, "OCTUBRE", this.mes == 11, "NOVIEMBRE", this.mes == 12, "DICIEMBRE"), true) + ", " + this.ToString(sender, this.periodo, true);
        }
        public void Text15__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "BALANCE CLASIFICADO";
        }
        public void Text155__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Detallado";
        }
        public void Text57__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "REP. LEGAL: " + this.ToString(sender, this.sp_Registro_Sel.nombre_rep, true);
        }
        public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Uses the same N0 formatting as Text23, but for the company: identificadorEmp labels
            // the line, then rutemp with group separators, " - " and digemp.
            e.Value = this.ToString(sender, this.identificadorEmp, true) + ": " + this.ToString(sender, this.Format("{0:N0}", this.sp_Registro_Sel.rutemp), true) + " - " + this.ToString(sender, this.sp_Registro_Sel.digemp, true);
        }
        public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta";
        }
        public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Mes Emisión";
        }
        private void Text4_Conditions(object sender, System.EventArgs e)
        {
            // Runs for each rendering of Text4. Unless acumulado is 1, the cell is restyled and
            // then disabled, so it is left out of the output. The border is cloned before Side is
            // changed, so the change lands on a copy and not on the object the component held
            // before.
            if (this.acumulado != 1)
            {
                (sender as Stimulsoft.Report.Components.IStiTextBrush).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                (sender as Stimulsoft.Report.Components.IStiBrush).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                (sender as Stimulsoft.Report.Components.IStiBorder).Border = ((Stimulsoft.Base.Drawing.StiBorder)(sender as Stimulsoft.Report.Components.IStiBorder).Border.Clone());
                (sender as Stimulsoft.Report.Components.IStiBorder).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                (sender as Stimulsoft.Report.Components.StiComponent).Enabled = false;
            }
        }
        public void Text4__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Acumulado";
        }
        public void Text24__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Activos";
        }
        private void Text45_Conditions(object sender, System.EventArgs e)
        {
            // Applies the same acumulado rule as Text4_Conditions: any value other than 1 disables
            // Text45.
            if (this.acumulado != 1)
            {
                (sender as Stimulsoft.Report.Components.IStiTextBrush).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                (sender as Stimulsoft.Report.Components.IStiBrush).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                (sender as Stimulsoft.Report.Components.IStiBorder).Border = ((Stimulsoft.Base.Drawing.StiBorder)(sender as Stimulsoft.Report.Components.IStiBorder).Border.Clone());
                (sender as Stimulsoft.Report.Components.IStiBorder).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                (sender as Stimulsoft.Report.Components.StiComponent).Enabled = false;
            }
        }
        public void GroupHeaderBand1__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Group key for GroupHeaderBand1: rows are grouped by EERR, and the sums over
            // GroupHeaderBand1 used by GroupFooterBand1_Conditions and Text10 cover one such
            // group.
            e.Value = this.sp_conBalanceClasDetActivos.EERR;
        }
        private void DataBand1_Conditions(object sender, System.EventArgs e)
        {
            // Hides a detail row when both balances are zero. A row with saldoMes 0 and
            // saldoAcumulado 0 is disabled, while saldoMes 0 with saldoAcumulado 500 is kept.
            if ((this.sp_conBalanceClasDetActivos.saldoAcumulado == 0) && (this.sp_conBalanceClasDetActivos.saldoMes == 0))
            {
                (sender as Stimulsoft.Report.Components.IStiBrush).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                (sender as Stimulsoft.Report.Components.IStiBorder).Border = ((Stimulsoft.Base.Drawing.StiBorder)(sender as Stimulsoft.Report.Components.IStiBorder).Border.Clone());
                (sender as Stimulsoft.Report.Components.IStiBorder).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                (sender as Stimulsoft.Report.Components.StiComponent).Enabled = false;
            }
            else
            {
                // For rows with a nonzero balance, a second check hides the row when descripcion
                // equals ToString("") after both sides are lowercased, so the match ignores case.
                if ((this.sp_conBalanceClasDetActivos.descripcion.ToString().ToLower() == this.ToString("").ToLower()))
                {
                    (sender as Stimulsoft.Report.Components.IStiBrush).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    (sender as Stimulsoft.Report.Components.IStiBorder).Border = ((Stimulsoft.Base.Drawing.StiBorder)(sender as Stimulsoft.Report.Components.IStiBorder).Border.Clone());
                    (sender as Stimulsoft.Report.Components.IStiBorder).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    (sender as Stimulsoft.Report.Components.StiComponent).Enabled = false;
                }

            }

        }
        public void DataBand1__GetFilter(object sender, Stimulsoft.Report.Events.StiFilterEventArgs e)
        {
            // Row filter for DataBand1: EERR is converted to decimal, and the row passes only when
            // it lies between 110000 and 119999 inclusive. For example, 110000 and 119999 pass and
            // 120000 fails. ChangeType is called once for each bound.
            e.Value = ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.sp_conBalanceClasDetActivos.EERR, typeof(decimal), true)) >= 110000) && ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.sp_conBalanceClasDetActivos.EERR, typeof(decimal), true)) <= 119999);
        }
        public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conBalanceClasDetActivos.descripcion, true);
        }
        public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // saldoMes goes through CheckExcelValue with the sender and is then formatted by
            // Text6's TextFormat.
            e.Value = this.Text6.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conBalanceClasDetActivos.saldoMes));
        }
        private void Text7_Conditions(object sender, System.EventArgs e)
        {
            // The accumulated-balance cell follows the acumulado rule of Text4_Conditions, so with
            // any value other than 1 this column is absent from every detail row.
            if (this.acumulado != 1)
            {
                (sender as Stimulsoft.Report.Components.IStiTextBrush).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                (sender as Stimulsoft.Report.Components.IStiBrush).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                (sender as Stimulsoft.Report.Components.IStiBorder).Border = ((Stimulsoft.Base.Drawing.StiBorder)(sender as Stimulsoft.Report.Components.IStiBorder).Border.Clone());
                (sender as Stimulsoft.Report.Components.IStiBorder).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                (sender as Stimulsoft.Report.Components.StiComponent).Enabled = false;
            }
        }
        public void Text7__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Formats saldoAcumulado with Text7's TextFormat; this text shows only when acumulado
            // is 1, because Text7_Conditions disables the cell otherwise.
            e.Value = this.Text7.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conBalanceClasDetActivos.saldoAcumulado));
        }
        public void Text19__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conBalanceClasDetActivos.cuenta, true);
        }
        /// <summary>
        /// Row value for the Totals.Sum call that names "GetTotal1": it supplies saldoAcumulado for
        /// each row of the group, and GetTotal2 does the same for saldoMes. Renaming either method
        /// breaks the string lookups in GroupFooterBand1_Conditions.
        /// </summary>
        public void GetTotal1(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoAcumulado;
        }
        public void GetTotal2(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoMes;
        }
        private void GroupFooterBand1_Conditions(object sender, System.EventArgs e)
        {
            // Hides the group footer when both group sums come to zero. Rows with saldoAcumulado
            // 300 and -300 and saldoMes 0 give sums of 0 and 0, so the footer is disabled even
            // though each row is shown.
            if ((Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand1, this, "GetTotal1") == 0) && (Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand1, this, "GetTotal2") == 0))
            {
                (sender as Stimulsoft.Report.Components.IStiBrush).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                (sender as Stimulsoft.Report.Components.IStiBorder).Border = ((Stimulsoft.Base.Drawing.StiBorder)(sender as Stimulsoft.Report.Components.IStiBorder).Border.Clone());
                (sender as Stimulsoft.Report.Components.IStiBorder).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                (sender as Stimulsoft.Report.Components.StiComponent).Enabled = false;
            }
            else
            {
                // Otherwise the footer is hidden when the current row's descripcionEERR equals
                // ToString("") ignoring case, the same test DataBand1_Conditions applies to
                // descripcion.
                if ((this.sp_conBalanceClasDetActivos.descripcionEERR.ToString().ToLower() == this.ToString("").ToLower()))
                {
                    (sender as Stimulsoft.Report.Components.IStiBrush).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    (sender as Stimulsoft.Report.Components.IStiBorder).Border = ((Stimulsoft.Base.Drawing.StiBorder)(sender as Stimulsoft.Report.Components.IStiBorder).Border.Clone());
                    (sender as Stimulsoft.Report.Components.IStiBorder).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    (sender as Stimulsoft.Report.Components.StiComponent).Enabled = false;
                }

            }
        }
        /// <summary>
        /// GetTotal3 and GetTotal4 return the same columns as GetTotal1 and GetTotal2, so a sum
        /// that names them gives the same result over the same band.
        /// </summary>
        public void GetTotal3(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoAcumulado;
        }
        public void GetTotal4(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conBalanceClasDetActivos.saldoMes;
        }
        public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "TOTAL";
        }
        public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Footer caption taken from descripcionEERR of the row that is current when the group
            // footer renders.
            e.Value = this.ToString(sender, this.sp_conBalanceClasDetActivos.descripcionEERR, true);
        }
        public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Deferred like Text1: the template names the group sum of saldoMes, and the printed
            // number comes from Text10_GetValue_End through Text10_Sum.
            e.Value = "#%#{(Sum(GroupHeaderBand1,sp_conBalanceClasDetActivos.saldoMes))}";
            e.StoreToPrinted = true;
        }

        public string Text10_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Reads the accumulator, converts it to decimal and formats it with Text10's
            // TextFormat. Group rows with saldoMes 100 and 250 give 350 before formatting.
            return this.Text10.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this.Text10_Sum.GetValue(), typeof(decimal), true))) ));
        }
        private void Text12_Conditions(object sender, System.EventArgs e)
        {
            // Text12 follows the same acumulado rule as Text4, Text45 and Text7, so the
            // accumulated total disappears along with its column whenever acumulado is not 1.
            if (this.acumulado != 1)
            {
                (sender as Stimulsoft.Report.Components.IStiTextBrush).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                (sender as Stimulsoft.Report.Components.IStiBrush).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                (sender as Stimulsoft.Report.Components.IStiBorder).Border = ((Stimulsoft.Base.Drawing.StiBorder)(sender as Stimulsoft.Report.Components.IStiBorder).Border.Clone());
                (sender as Stimulsoft.Report.Components.IStiBorder).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                (sender as Stimulsoft.Report.Components.StiComponent).Enabled = false;
            }
        }
    }
}
