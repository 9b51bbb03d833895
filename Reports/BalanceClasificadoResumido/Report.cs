/*
 * Defines a Stimulsoft report that prints a summarized classified balance: company header fields,
 * a period title built from the mes, periodo and acumulado fields, and asset rows grouped by the
 * EERR value with month and accumulated balances. The fields set before rendering drive the
 * handlers below. Header texts read the single company row from sp_Registro_Sel, and body texts
 * read the current row of sp_conBalanceClasResActivos. Totals use a two-step pattern: a GetValue
 * handler returns a "#%#" marked expression with StoreToPrinted set, and the matching
 * _GetValue_End method later formats the accumulated sum. Conditions handlers disable components
 * when acumulado is not 1 or when a group's balances are both zero.
 */
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Events;
using Stimulsoft.Report.Components;
using Stimulsoft.Report;
using Stimulsoft.Report.Components.TextFormats;
using System.Drawing.Drawing2D;
using Stimulsoft.Base.Json;
using Stimulsoft.Report.Json;
using Stimulsoft.Base.Localization;
using System;
using System.Data;
using System.Drawing.Design;
using System.Drawing;
using System.Linq;
using Stimulsoft.Report.Chart;
using Stimulsoft.Report.CrossTab;
using Stimulsoft.Report.Maps;
using Stimulsoft.Report.Dashboard;
using Stimulsoft.Report.Print;
using Stimulsoft.Report.Json.Converters;
namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        
        /// <summary>
        /// Month number read by the title handlers; only the values 1 to 12 match a month name in
        /// the Switch calls.
        /// </summary>
        public int mes = 0;
    
        /// <summary>
        /// Period value printed after the month name in the title, as in ", 7" for periodo 7.
        /// </summary>
        public int periodo = 0;
    
        public int unegocio = 0;
    
        /// <summary>
        /// Report parameter holding the company RUT; no handler here reads it.
        /// </summary>
        public string RutEmpresa;
    
        /// <summary>
        /// Label placed before the company RUT in Text119 and Text30, followed by ": ".
        /// </summary>
        public string identificadorEmp;
    
        /// <summary>
        /// Flag where 1 turns on the accumulated view: the title gains an "ENERO a " prefix and the
        /// accumulated columns stay enabled. Any other value, including the default 0, disables
        /// those columns through the Conditions handlers.
        /// </summary>
        public int acumulado = 0;
    
        public StiPage Page1;

        public StiPageHeaderBand PageHeaderBand1;

        public StiText Text73;

        public StiText Text1;

        public StiText Text20;

        public StiText Text5;

        public StiText Text6;

        public StiText Text19;

        public StiText Text48;

        public StiText Text22;

        public StiText Text23;

        public StiText Text27;

        public StiText Text119;

        public StiHeaderBand HeaderBand1;

        public StiText Text2;

        public StiText Text3;

        public StiText Text4;

        public StiText Text24;

        public StiText Text7;

        public StiGroupHeaderBand GroupHeaderBand1;

        public StiDataBand DataBand1;

        public StiText Text8;

        public StiText Text9;

        public StiText Text10;

        /// <summary>
        /// Sum collector whose result Text10_GetValue_End reads once the group's rows have been
        /// processed.
        /// </summary>
        public StiSumDecimalFunctionService Text10_Sum;

        public StiText Text12;

        public StiSumDecimalFunctionService Text12_Sum;

        public StiReportSummaryBand ReportSummaryBand1;

        public StiText Text11;

        public StiText Text13;

        public StiSumDecimalFunctionService Text13_Sum;

        public StiText Text14;

        public StiSumDecimalFunctionService Text14_Sum;

        public StiText Text16;

        public StiText Text17;

        public StiWatermark Page1_Watermark;

        public StiPage Page2;

        public StiPageHeaderBand PageHeaderBand2;

        public StiText Text46;

        public StiText Text51;

        public StiText Text52;

        public StiText Text53;

        public StiText Text15;

        public StiText Text47;

        public StiText Text21;

        public StiText Text49;

        public StiText Text50;

        public StiText Text29;

        public StiText Text30;

        public StiHeaderBand HeaderBand2;

        public StiText Text25;

        public StiText Text26;

        public StiText Text28;

        public StiText Text31;

        public StiText Text18;

        public StiGroupHeaderBand GroupHeaderBand2;

        public StiDataBand DataBand2;

        public StiText Text42;

        public StiSumDecimalFunctionService Text42_Sum;

        public StiText Text40;

        public StiSumDecimalFunctionService Text40_Sum;

        public StiText Text38;

        public StiText Text39;

        public StiDataBand DataBand3;

        public StiText Text32;

        public StiText Text33;

        public StiText Text34;

        public StiText Text37;

        public StiReportSummaryBand ReportSummaryBand2;

        public StiText Text57;

        public StiText Text58;

        /// <summary>
        /// Text58 and Text59 each have two sum collectors; none of the handlers here reads them.
        /// </summary>
        public StiSumDecimalFunctionService Text58_Sum1;

        public StiSumDecimalFunctionService Text58_Sum2;

        public StiText Text59;

        public StiSumDecimalFunctionService Text59_Sum1;

        public StiSumDecimalFunctionService Text59_Sum2;

        public StiText Text35;

        public StiText Text36;

        public StiWatermark Page2_Watermark;

        public StiPrinterSettings Report_PrinterSettings;

        /// <summary>
        /// Data source for the asset rows; every body handler and every GetTotal method here reads
        /// its current row.
        /// </summary>
        public sp_conBalanceClasResActivosDataSource sp_conBalanceClasResActivos;

        public sp_conBalanceClasResPasivosDataSource sp_conBalanceClasResPasivos;

        /// <summary>
        /// Company data source that supplies name, address, business line, legal representative and
        /// RUT digits to both page headers.
        /// </summary>
        public sp_Registro_SelDataSource sp_Registro_Sel;

        public sp_conBalanceClasResResultadoDataSource sp_conBalanceClasResResultado;

        
        /// <summary>
        /// All handlers below dereference component fields such as Text1 and Text10, so the
        /// constructor calls InitializeComponent before the report is used.
        /// </summary>
        public Report()
        {
            this.InitializeComponent();
        }

        #region StiReport Events
        
        /// <summary>
        /// Formats the current date through the component's own TextFormat, so the printed date
        /// pattern comes from the component's settings.
        /// </summary>
        public void Text73__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = Text73.TextFormat.Format(base.CheckExcelValue(sender, Today));
        }
        
        /// <summary>
        /// Page count is unknown while the page renders, so the "#%#" marked expression is stored
        /// on the printed text and resolved later by Text1_GetValue_End.
        /// </summary>
        public void Text1__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#Pág.{PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Builds the final footer text once totals are known; on page 3 of 10 it yields "Pág.3 de
        /// 10" before formatting.
        /// </summary>
        public string Text1_GetValue_End(StiComponent sender)
        {
            return Text1.TextFormat.Format(base.CheckExcelValue(sender, ("Pág." + PageNumber + " de " + TotalPageCount)));
        }
        
        /// <summary>
        /// Builds the title from month and period. With acumulado 1, mes 3 and periodo 7 the result
        /// is "ENERO a MARZO, 7"; with acumulado 0 it is "MARZO, 7".
        /// </summary>
        public void Text20__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ((base.ToString(sender, base.IIF((acumulado == 1), "ENERO a ", ""), true)) + (base.ToString(sender, StiFunctionsProgrammingShortcut.Switch((mes == 1), "ENERO", (mes == 2), "FEBRERO", (mes == 3), "MARZO", (mes == 4), "ABRIL", (mes == 5), "MAYO", (mes == 6), "JUNIO", (mes == 7), "JULIO", (mes == 8), "AGOSTO", (mes == 9), "SEPTIEMBRE", (mes == 10), "OCTUBRE", (mes == 11), "NOVIEMBRE", (mes == 12), "DICIEMBRE"), true) + ", ") + base.ToString(sender, periodo, true));
        }
        
        public void Text5__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "BALANCE CLASIFICADO";
        }
        
        public void Text6__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "Resumido";
        }
        
        public void Text19__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, sp_Registro_Sel.empresa, true);
        }
        
        public void Text48__GetValue(object sender, StiGetValueEventArgs e)
        {
            // "{0:N0}" adds group separators and drops decimals, so the separator printed depends
            // on the current culture; the check digit follows after " - ".
            e.Value = ("RUT REP.: " + (base.ToString(sender, Format("{0:N0}", sp_Registro_Sel.rut_rep), true)) + " - " + base.ToString(sender, sp_Registro_Sel.dv_rep, true));
        }
        
        public void Text22__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Joins address, comuna and city with ", " separators, in that fixed order.
            e.Value = ((((base.ToString(sender, sp_Registro_Sel.diremp, true)) + ", " + base.ToString(sender, sp_Registro_Sel.Comuna, true)) + ", ") + base.ToString(sender, sp_Registro_Sel.ciudad, true));
        }
        
        public void Text23__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, sp_Registro_Sel.giremp, true);
        }
        
        public void Text27__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ("REP. LEGAL: " + base.ToString(sender, sp_Registro_Sel.nombre_rep, true));
        }
        
        public void Text119__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Prefixes the company RUT with the caller-supplied identificadorEmp label, giving the
            // form "label: number - digit".
            e.Value = ((base.ToString(sender, identificadorEmp, true)) + ": " + (base.ToString(sender, Format("{0:N0}", sp_Registro_Sel.rutemp), true)) + " - " + base.ToString(sender, sp_Registro_Sel.digemp, true));
        }
        
        public void Text2__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "Cuenta";
        }
        
        public void Text3__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "Mes Emisión";
        }
        
        /// <summary>
        /// Hides the "Acumulado" column header unless acumulado is 1; the red text and font are
        /// applied together with Enabled = false, so the component is not rendered.
        /// </summary>
        private void Text4_Conditions(object sender, EventArgs e)
        {
            if ((acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(Color.Transparent);
                // Forces Arial 8 regular across all permissions before the component is disabled.
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, FontStyle.Regular), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void Text4__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "Acumulado";
        }
        
        public void Text24__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "Activos";
        }
        
        /// <summary>
        /// Same rule as Text4_Conditions: with acumulado other than 1, this component is restyled
        /// and disabled.
        /// </summary>
        private void Text7_Conditions(object sender, EventArgs e)
        {
            if ((acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, FontStyle.Regular), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        /// <summary>
        /// Groups the asset rows by the EERR value; a new group starts whenever that value changes
        /// between consecutive rows.
        /// </summary>
        public void GroupHeaderBand1__GetValue(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasResActivos.EERR;
        }
        
        /// <summary>
        /// Per-row source of saldoAcumulado for Totals.Sum in DataBand1_Conditions, which calls
        /// this method by name.
        /// </summary>
        public void GetTotal1(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasResActivos.saldoAcumulado;
        }
        
        /// <summary>
        /// Per-row source of saldoMes, paired with GetTotal1 in the zero-group test.
        /// </summary>
        public void GetTotal2(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasResActivos.saldoMes;
        }
        
        /// <summary>
        /// Hides a band instance when its group nets to nothing. For example, a group whose
        /// saldoAcumulado values are 100 and -100 and whose saldoMes values are all 0 gives two
        /// zero sums and is disabled. A group with any nonzero sum is still hidden when its
        /// description is empty.
        /// </summary>
        private void DataBand1_Conditions(object sender, EventArgs e)
        {
            if (((Totals.Sum(GroupHeaderBand1, this, "GetTotal1") == 0) && (Totals.Sum(GroupHeaderBand1, this, "GetTotal2") == 0)))
            {
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(Color.Transparent);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
            else
            {
                // Lowercasing both sides and comparing with an empty string makes this a plain
                // test for an empty descripcionEERR.
                if ((sp_conBalanceClasResActivos.descripcionEERR.ToString().ToLower() == Convert.ToString("").ToLower()))
                {
                    ((IStiBrush)(sender)).Brush = new StiSolidBrush(Color.Transparent);
                    ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                    ((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
                    ((StiComponent)(sender)).Enabled = false;
                }
            }
        }
        
        /// <summary>
        /// GetTotal3 and GetTotal4 return the same columns as GetTotal1 and GetTotal2; no handler
        /// here names them in a Totals call.
        /// </summary>
        public void GetTotal3(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasResActivos.saldoAcumulado;
        }
        
        public void GetTotal4(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasResActivos.saldoMes;
        }
        
        /// <summary>
        /// Fixed label shown next to each group's subtotals.
        /// </summary>
        public void Text8__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "TOTAL";
        }
        
        public void Text9__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Prints the group description; DataBand1_Conditions disables the band when this value
            // is empty.
            e.Value = base.ToString(sender, sp_conBalanceClasResActivos.descripcionEERR, true);
        }
        
        /// <summary>
        /// Deferred group subtotal of saldoMes; the expression text is stored and replaced by
        /// Text10_GetValue_End after the group's rows are summed.
        /// </summary>
        public void Text10__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{(Sum(GroupHeaderBand1,sp_conBalanceClasResActivos.saldoMes))}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Reads the collected sum from Text10_Sum, converts it to decimal, and formats it with the
        /// component's TextFormat. A group with saldoMes values 50 and 25 prints 75 in that format.
        /// </summary>
        public string Text10_GetValue_End(StiComponent sender)
        {
            return Text10.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text10_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Disables the group's accumulated subtotal when acumulado is not 1, keeping it in step
        /// with the hidden "Acumulado" header.
        /// </summary>
        private void Text12_Conditions(object sender, EventArgs e)
        {
            if ((acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, FontStyle.Regular), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        /// <summary>
        /// Deferred group subtotal of saldoAcumulado, resolved by Text12_GetValue_End.
        /// </summary>
        public void Text12__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{(Sum(GroupHeaderBand1,sp_conBalanceClasResActivos.saldoAcumulado))}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Same conversion as Text10_GetValue_End, reading Text12_Sum for the accumulated balance.
        /// </summary>
        public string Text12_GetValue_End(StiComponent sender)
        {
            return Text12.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text12_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text11__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "RESULTADO ACTIVOS";
        }
        
        /// <summary>
        /// Grand total of saldoMes over every DataBand1 row in the summary band, not limited to one
        /// group.
        /// </summary>
        public void Text13__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand1,sp_conBalanceClasResActivos.saldoMes)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Converts the Text13_Sum result to decimal and formats it; with rows of 10, 20 and -5 the
        /// value is 25.
        /// </summary>
        public string Text13_GetValue_End(StiComponent sender)
        {
            return Text13.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text13_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Disables the accumulated grand total when acumulado is not 1.
        /// </summary>
        private void Text14_Conditions(object sender, EventArgs e)
        {
            if ((acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, FontStyle.Regular), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        /// <summary>
        /// Deferred grand total of saldoAcumulado over every DataBand1 row.
        /// </summary>
        public void Text14__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand1,sp_conBalanceClasResActivos.saldoAcumulado)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Formats the Text14_Sum result as a decimal through the component's TextFormat.
        /// </summary>
        public string Text14_GetValue_End(StiComponent sender)
        {
            return Text14.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text14_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Applies the same red, Arial 8, borderless restyling and disabling to Text17 when
        /// acumulado is not 1.
        /// </summary>
        private void Text17_Conditions(object sender, EventArgs e)
        {
            if ((acumulado != 1))
            {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, FontStyle.Regular), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        /// <summary>
        /// GetTotal5 and GetTotal6 supply saldoAcumulado and saldoMes to Totals.Sum in
        /// Page2_Conditions.
        /// </summary>
        public void GetTotal5(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasResActivos.saldoAcumulado;
        }
        
        public void GetTotal6(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasResActivos.saldoMes;
        }
        
        /// <summary>
        /// Uses the same test as DataBand1_Conditions, summed over GroupHeaderBand1 with the asset
        /// source: if both sums are zero, or the description is empty, the sender is made
        /// transparent, borderless and disabled.
        /// </summary>
        private void Page2_Conditions(object sender, EventArgs e)
        {
            if (((Totals.Sum(GroupHeaderBand1, this, "GetTotal5") == 0) && (Totals.Sum(GroupHeaderBand1, this, "GetTotal6") == 0)))
            {
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(Color.Transparent);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
            else
            {
                if ((sp_conBalanceClasResActivos.descripcionEERR.ToString().ToLower() == Convert.ToString("").ToLower()))
                {
                    ((IStiBrush)(sender)).Brush = new StiSolidBrush(Color.Transparent);
                    ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                    ((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
                    ((StiComponent)(sender)).Enabled = false;
                }
            }
        }
        
        /// <summary>
        /// GetTotal7 and GetTotal8 return saldoAcumulado and saldoMes; no handler here names them.
        /// </summary>
        public void GetTotal7(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasResActivos.saldoAcumulado;
        }
        
        public void GetTotal8(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conBalanceClasResActivos.saldoMes;
        }
        
        /// <summary>
        /// Second-page header date, formatted through Text46's own TextFormat.
        /// </summary>
        public void Text46__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = Text46.TextFormat.Format(base.CheckExcelValue(sender, Today));
        }
        
        /// <summary>
        /// Page footer for the second page; resolved by Text51_GetValue_End once TotalPageCount is
        /// known.
        /// </summary>
        public void Text51__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#Pág.{PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Produces "Pág.N de M" for the second page's footer, formatted with Text51's settings.
        /// </summary>
        public string Text51_GetValue_End(StiComponent sender)
        {
            return Text51.TextFormat.Format(base.CheckExcelValue(sender, ("Pág." + PageNumber + " de " + TotalPageCount)));
        }
        
        /// <summary>
        /// Same title rule as Text20: with acumulado 1 and mes 12 and periodo 4 it prints "ENERO a
        /// DICIEMBRE, 4".
        /// </summary>
        public void Text52__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ((base.ToString(sender, base.IIF((acumulado == 1), "ENERO a ", ""), true)) + (base.ToString(sender, StiFunctionsProgrammingShortcut.Switch((mes == 1), "ENERO", (mes == 2), "FEBRERO", (mes == 3), "MARZO", (mes == 4), "ABRIL", (mes == 5), "MAYO", (mes == 6), "JUNIO", (mes == 7), "JULIO", (mes == 8), "AGOSTO", (mes == 9), "SEPTIEMBRE", (mes == 10), "OCTUBRE", (mes == 11), "NOVIEMBRE", (mes == 12), "DICIEMBRE"), true) + ", ") + base.ToString(sender, periodo, true));
        }
        
        public void Text53__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "BALANCE CLASIFICADO";
        }
        
        public void Text15__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "Resumido";
        }
        
        /// <summary>
        /// Company name read from sp_Registro_Sel, repeated on the second page header.
        /// </summary>
        public void Text47__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, sp_Registro_Sel.empresa, true);
        }
        
        /// <summary>
        /// Legal representative RUT with culture-dependent group separators and its check digit.
        /// </summary>
        public void Text21__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ("RUT REP.: " + (base.ToString(sender, Format("{0:N0}", sp_Registro_Sel.rut_rep), true)) + " - " + base.ToString(sender, sp_Registro_Sel.dv_rep, true));
        }
        
        /// <summary>
        /// Address line for the second page, built as address, comuna and city.
        /// </summary>
        public void Text49__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ((((base.ToString(sender, sp_Registro_Sel.diremp, true)) + ", " + base.ToString(sender, sp_Registro_Sel.Comuna, true)) + ", ") + base.ToString(sender, sp_Registro_Sel.ciudad, true));
        }
        
        /// <summary>
        /// Business line text from the company record.
        /// </summary>
        public void Text50__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, sp_Registro_Sel.giremp, true);
        }
        
        /// <summary>
        /// Legal representative name after a fixed "REP. LEGAL: " prefix.
        /// </summary>
        public void Text29__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ("REP. LEGAL: " + base.ToString(sender, sp_Registro_Sel.nombre_rep, true));
        }
        
        /// <summary>
        /// Company RUT line for the second page, prefixed by identificadorEmp as in Text119.
        /// </summary>
        public void Text30__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ((base.ToString(sender, identificadorEmp, true)) + ": " + (base.ToString(sender, Format("{0:N0}", sp_Registro_Sel.rutemp), true)) + " - " + base.ToString(sender, sp_Registro_Sel.digemp, true));
        }
        
        /// <summary>
        /// Column heading for the account description on the second page.
        /// </summary>
        public void Text25__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "Cuenta";
        }
        
        public void Text26__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Column heading for the monthly amounts on the second page.
            e.Value = "Mes Emisión";
        }
        #endregion
    }
}
