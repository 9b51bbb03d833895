/*
 * Defines a Stimulsoft report that prints an income statement. Its page header is built from the
 * sp_Registro_Sel row, and its body bands are fed by sp_conEstadoResultadoResumido. Of the public
 * parameter fields, mes and periodo build the title, and acumulado decides whether the
 * year-to-date cells and the "ENERO a " prefix appear. The engine calls each __GetValue handler as
 * it renders a component; totals return a "#%#" placeholder with StoreToPrinted set, and the
 * matching _GetValue_End method formats the finished sum after rendering. Conditions handlers hide
 * rows, footers and accumulated cells by disabling the sender, and the GetTotal methods feed the
 * Totals.Sum calls those conditions use.
 */
using System;
using System.Drawing;
using System.Security;
using System.Windows.Forms;
using Stimulsoft.Controls;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Base.Localization;
using Stimulsoft.Report.Events;
using Stimulsoft.Report.Expressions;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Engine;
using Stimulsoft.Report.Quality;
using Stimulsoft.Report.Styles;
using Stimulsoft.Report.Stacks;
using Stimulsoft.Report.Design;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Components.ShapeTypes;
using Stimulsoft.Report.CodeDom;
using System.CodeDom;
using Stimulsoft.Report.Correlation;
using Stimulsoft.Report.Dashboard;
using Stimulsoft.Report.CloudServices;
using Stimulsoft.Report.Chart;
using Stimulsoft.Report.Export;
using System.Collections.Concurrent;
using Stimulsoft.Report.Parsers.PrimitiveXml;
using Stimulsoft.Report.BarCodes;
using Stimulsoft.Report.Data;
using Stimulsoft.Report.Dictionary.Design;
using Stimulsoft.Report.CrossTab.Design;
using Stimulsoft.Report.Prepared;
using Stimulsoft.Report.Components.Table;
using Stimulsoft.Report.Check;

namespace Reports
{
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
    #line hidden
        /// <summary>
        /// Month number for the title: each of 1 through 12 maps to a Spanish month name in
        /// Text20__GetValue, and any other value matches no case of that Switch.
        /// </summary>
        public int mes;
    #line hidden
        /// <summary>
        /// Printed after the month name and a comma in the title, so a value of 2024 ends the title
        /// with ", 2024".
        /// </summary>
        public int periodo;
    #line hidden
        public int unegocio;
    #line hidden
        public string RutEmpresa;
    #line hidden
        /// <summary>
        /// Year-to-date switch. Only the value 1 keeps the accumulated heading, cells and sums
        /// enabled and adds the "ENERO a " prefix; 0, 2 or any other value makes each Conditions
        /// handler that tests it disable its component.
        /// </summary>
        public int acumulado;
    #line hidden
        /// <summary>
        /// Free text placed before the company number in Text119, so an empty value makes that line
        /// start with ": ".
        /// </summary>
        public string identificadorEmp;
    #line hidden
        public Stimulsoft.Report.Components.StiPage Page1;
    #line hidden
        public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand1;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text73;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text1;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text20;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text21;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text6;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text11;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text13;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text49;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text50;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text58;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text119;
    #line hidden
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand1;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text2;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text3;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text4;
    #line hidden
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand1;
    #line hidden
        /// <summary>
        /// Rows here are limited by DataBand1__GetFilter and hidden one by one by
        /// DataBand1_Conditions; the FooterBand1 sums and the FooterBand1_Conditions test run over
        /// this band.
        /// </summary>
        public Stimulsoft.Report.Components.StiDataBand DataBand1;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text8;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text9;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text10;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text12;
    #line hidden
        public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand1;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text5;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text7;
    #line hidden
        /// <summary>
        /// Sum service whose result Text7_GetValue_End converts to decimal and formats; Text15_Sum,
        /// Text98_Sum and Text99_Sum are read the same way by their own _GetValue_End methods.
        /// </summary>
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text7_Sum;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text15;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text15_Sum;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text88;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text70;
    #line hidden
        public Stimulsoft.Report.Components.StiFooterBand FooterBand1;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text97;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text98;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text98_Sum;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text99;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text99_Sum;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text101;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text69;
    #line hidden
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand3;
    #line hidden
        public Stimulsoft.Report.Components.StiDataBand DataBand3;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text33;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text34;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text35;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text36;
    #line hidden
        public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand3;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text37;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text38;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text38_Sum;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text39;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text39_Sum;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text42;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text43;
    #line hidden
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand2;
    #line hidden
        public Stimulsoft.Report.Components.StiDataBand DataBand2;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text16;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text17;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text18;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text19;
    #line hidden
        public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand2;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text26;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text28;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text28_Sum;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text29;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text29_Sum;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text30;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text31;
    #line hidden
        public Stimulsoft.Report.Components.StiFooterBand FooterBand2;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text122;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text123;
    #line hidden
        /// <summary>
        /// Unlike Text7_Sum, these totals carry numbered services: two each for Text123 and
        /// Text124, three each for Text103 and Text104, and four each for Text54 and Text55.
        /// </summary>
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text123_Sum1;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text123_Sum2;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text124;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text124_Sum1;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text124_Sum2;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text126;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text40;
    #line hidden
        public Stimulsoft.Report.Components.StiFooterBand FooterBand3;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text102;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text103;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text103_Sum1;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text103_Sum2;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text103_Sum3;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text104;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text104_Sum1;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text104_Sum2;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text104_Sum3;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text106;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text32;
    #line hidden
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand4;
    #line hidden
        public Stimulsoft.Report.Components.StiDataBand DataBand4;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text44;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text45;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text46;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text47;
    #line hidden
        public Stimulsoft.Report.Components.StiFooterBand FooterBand4;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text54;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text54_Sum1;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text54_Sum2;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text54_Sum3;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text54_Sum4;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text55;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text55_Sum1;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text55_Sum2;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text55_Sum3;
    #line hidden
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text55_Sum4;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text56;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text57;
    #line hidden
        public Stimulsoft.Report.Components.StiText Text48;
    #line hidden
        public Stimulsoft.Report.Components.StiWatermark Page1_Watermark;
    #line hidden
        public Stimulsoft.Report.Print.StiPrinterSettings Report_PrinterSettings;
    #line hidden
        /// <summary>
        /// Body data. Each row gives codTipoTotal, descTipoTotal, descripcionER, saldoMes and
        /// saldoAcumulado, which the filter, group keys, conditions and value handlers read from
        /// whichever row is current.
        /// </summary>
        public Report.sp_conEstadoResultadoResumidoDataSource sp_conEstadoResultadoResumido;
    #line hidden
        /// <summary>
        /// Header data. Its empresa, rut_rep, dv_rep, diremp, Comuna, ciudad, giremp, nombre_rep,
        /// rutemp and digemp fields are read by the texts Text11 through Text119.
        /// </summary>
        public Report.sp_Registro_SelDataSource sp_Registro_Sel;

        public Report()
        {
            // All bands, text components, data sources and event wiring are created in
            // InitializeComponent; the fields above stay null until it has run.
            this.InitializeComponent();
        }

        /// <summary>
        /// Prints the report's Today value through Text73's TextFormat, so the date pattern is set
        /// on the component. The date reflects when the report renders, not the period chosen by
        /// mes and periodo.
        /// </summary>
        public void Text73__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = Text73.TextFormat.Format(
                CheckExcelValue(sender, 
                Today
                ));
        }
        public void Text1__GetValue(object sender, StiGetValueEventArgs e)
        {
            // The "#%#" prefix defers the evaluation until rendering ends, when TotalPageCount is
            // known; StoreToPrinted keeps the component so Text1_GetValue_End can fill in the
            // final "Pág. n de m".
            e.Value = "#%#Pág.{PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;
        }
    
        /// <summary>
        /// Called after rendering for the stored Text1; it rebuilds the text from PageNumber and
        /// TotalPageCount. On page 2 of 5 it returns "Pág.2 de 5", with no space after the period,
        /// matching the placeholder.
        /// </summary>
        public string Text1_GetValue_End(StiComponent sender)
        {
            return Text1.TextFormat.Format(
                CheckExcelValue(
                (object)sender,
                "Pág." + PageNumber + 
                " de " + 
                TotalPageCount
                ));
        }
        public void Text20__GetValue(object sender, StiGetValueEventArgs e)
        {
            // The title reads "ENERO a <month>, <year>" for year-to-date runs and "<month>,
            // <year>" otherwise. For example, mes = 3, acumulado = 1 and periodo = 2024 give
            // "ENERO a MARZO, 2024". Switch has no case for a month outside 1..12, so no month
            // name is produced for such a value.
            e.Value = ToString(sender,IIF(acumulado == 1,"ENERO a ",""),true) + ToString(sender,Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch(mes == 1, "ENERO",mes == 2, "FEBRERO",mes == 3, "MARZO",mes == 4, "ABRIL",mes == 5, "MAYO",mes == 6, "JUNIO",mes == 7, "JULIO",mes == 8, "AGOSTO",mes == 9, "SEPTIEMBRE",mes == 10, "OCTUBRE",mes == 11, "NOVIEMBRE",mes == 12, "DICIEMBRE"),true) + ", " + ToString(sender,periodo,true);
        }
        /// <summary>
        /// Fixed title line; like Text6's "Resumido", it depends on no parameter and no data row.
        /// </summary>
        public void Text21__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "ESTADO DE RESULTADOS";
        }
        public void Text6__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "Resumido";
        }
        /// <summary>
        /// Company name from sp_Registro_Sel. Like the other header texts, it reads whichever row
        /// of that source is current and applies no filter to choose one.
        /// </summary>
        public void Text11__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,sp_Registro_Sel.empresa,true);
        }
        public void Text13__GetValue(object sender, StiGetValueEventArgs e)
        {
            // N0 adds digit grouping and no decimals, so a value of 12345678 prints as
            // "12,345,678" or "12.345.678", depending on the culture. The check digit is appended
            // after " - ".
            e.Value = "RUT REP.: " + ToString(sender,Format("{0:N0}", sp_Registro_Sel.rut_rep),true) + " - " + ToString(sender,sp_Registro_Sel.dv_rep,true);
        }
        /// <summary>
        /// Joins street, Comuna and city with ", " without checking for empty parts, so an empty
        /// Comuna gives "street, , city".
        /// </summary>
        public void Text49__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,sp_Registro_Sel.diremp,true) + ", " + ToString(sender,sp_Registro_Sel.Comuna,true) + ", " + ToString(sender,sp_Registro_Sel.ciudad,true);
        }
        public void Text50__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,sp_Registro_Sel.giremp,true);
        }
        public void Text58__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "REP. LEGAL: " + ToString(sender,sp_Registro_Sel.nombre_rep,true);
        }
        public void Text119__GetValue(object sender, StiGetValueEventArgs e)
        {
            // The label before the company number comes from the identificadorEmp parameter and is
            // not fixed text, so the caller sets how it is named.
            e.Value = ToString(sender,identificadorEmp,true) + ": " + ToString(sender,Format("{0:N0}", sp_Registro_Sel.rutemp),true) + " - " + ToString(sender,sp_Registro_Sel.digemp,true);
        }
        public void Text2__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "Cuenta";
        }
        public void Text3__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "Mes Emisión";
        }
        private void Text4_Conditions(object sender, System.EventArgs e)
        {
            // The accumulated column is shown only for year-to-date runs (acumulado == 1). Every
            // other value turns the cell off, and the red text, font and border settings applied
            // before that have no visible effect. The same rule is used for each accumulated cell
            // below.
            if(acumulado != 1)
            {
                   ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 255, 0, 0));
                   ((IStiBrush)sender).Brush = new StiSolidBrush(Color.FromArgb(0, 255, 255, 255));
                   StiConditionHelper.ApplyFont(sender, new Font("Arial", 8), StiConditionPermissions.All);
                   ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                   ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                   ((StiComponent)sender).Enabled = false;
            }
        }
        /// <summary>
        /// Heading of the year-to-date column. Text4_Conditions disables it for any acumulado other
        /// than 1, in step with the accumulated cells and sums.
        /// </summary>
        public void Text4__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "Acumulado";
        }
        /// <summary>
        /// Groups break on codTipoTotal, so rows must arrive ordered by that code or the same type
        /// will split into several groups.
        /// </summary>
        public void GroupHeaderBand1__GetValue(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conEstadoResultadoResumido.codTipoTotal;
        }
        /// <summary>
        /// Runs for each DataBand1 row, and disabling the sender hides just that row. Example:
        /// saldoMes 0 with saldoAcumulado 250 fails the zero test and still prints, unless
        /// descripcionER is empty.
        /// </summary>
        private void DataBand1_Conditions(object sender, System.EventArgs e)
        {
            // A row is hidden only when both the month balance and the year-to-date balance are
            // zero; a row with a zero month but a non-zero accumulated balance still prints,
            // because the accumulated column can be visible.
            if(sp_conEstadoResultadoResumido.saldoAcumulado == 0 && sp_conEstadoResultadoResumido.saldoMes == 0)
            {
                   ((IStiBrush)sender).Brush = new StiSolidBrush(Color.FromArgb(0, 255, 255, 255));
                   ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                   ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                   ((StiComponent)sender).Enabled = false;
                   // Return here so the description check below does not run again on a component
                   // that is already disabled.
                   return;
            }
            
            // The "" literal is routed through the report's ToString so both sides use the same
            // conversion; rows whose description reduces to an empty string are disabled even when
            // their balances are non-zero, so an unlabeled amount never prints.
            if(sp_conEstadoResultadoResumido.descripcionER.ToString().ToLower() == ToString("").ToLower())
            {
                   ((IStiBrush)sender).Brush = new StiSolidBrush(Color.FromArgb(0, 255, 255, 255));
                   ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                   ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                   ((StiComponent)sender).Enabled = false;
            }
        }
        public void DataBand1__GetFilter(object sender, StiFilterEventArgs e)
        {
            // Only total types up to 2 reach this data band; codTipoTotal is converted to decimal
            // so the comparison works whatever numeric type the source column uses. Type 3, for
            // example, is left for the other bands.
            e.Value = (decimal)ChangeType(sp_conEstadoResultadoResumido.codTipoTotal, typeof(decimal), true) <= 2;
        }
        public void Text8__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "TOTAL";
        }
        /// <summary>
        /// Row label from descripcionER, the same field DataBand1_Conditions compares with an empty
        /// string, so a row left enabled has a non-empty label.
        /// </summary>
        public void Text9__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,sp_conEstadoResultadoResumido.descripcionER,true);
        }
        /// <summary>
        /// Month balance of the current row, passed through Text10's TextFormat, so decimals,
        /// separators and the negative style come from that component's setting.
        /// </summary>
        public void Text10__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = Text10.TextFormat.Format(
                CheckExcelValue(sender, 
                sp_conEstadoResultadoResumido.saldoMes
                ));
        }
        private void Text12_Conditions(object sender, System.EventArgs e)
        {
            if(acumulado != 1)
            {
                   ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 255, 0, 0));
                   ((IStiBrush)sender).Brush = new StiSolidBrush(Color.FromArgb(0, 255, 255, 255));
                   StiConditionHelper.ApplyFont(sender, new Font("Arial", 8), StiConditionPermissions.All);
                   ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                   ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                   ((StiComponent)sender).Enabled = false;
            }
        }
        /// <summary>
        /// Year-to-date balance of the current row, formatted by Text12's TextFormat in the same
        /// way Text10 formats the month balance.
        /// </summary>
        public void Text12__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = Text12.TextFormat.Format(
                CheckExcelValue(sender, 
                sp_conEstadoResultadoResumido.saldoAcumulado
                ));
        }
        /// <summary>
        /// GetTotal1 through GetTotal4 each supply the month balance per row to the Totals.Sum
        /// calls in the visibility conditions. They are separate so that each sum is attached to
        /// its own band.
        /// </summary>
        public void GetTotal1(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conEstadoResultadoResumido.saldoMes;
        }
        private void GroupFooterBand1_Conditions(object sender, System.EventArgs e)
        {
            // The group subtotal is hidden when its month sum is zero or when its total-type label
            // is empty. Only the month balance is tested, so a group with a zero month and a
            // non-zero accumulated sum is still hidden.
            if(
                Stimulsoft.Report.Totals.Sum(this.GroupHeaderBand1, this, "GetTotal1") == 0 ||
                sp_conEstadoResultadoResumido.descTipoTotal.ToString().ToLower() == ToString("").ToLower()
            )
            {
                   ((IStiBrush)sender).Brush = new StiSolidBrush(Color.FromArgb(0, 255, 255, 255));
                   ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                   ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                   ((StiComponent)sender).Enabled = false;
            }
        }
        public void GetTotal2(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conEstadoResultadoResumido.saldoMes;
        }
        /// <summary>
        /// Group label from descTipoTotal, the same field GroupFooterBand1_Conditions tests for an
        /// empty string.
        /// </summary>
        public void Text5__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,sp_conEstadoResultadoResumido.descTipoTotal,true);
        }
        public void Text7__GetValue(object sender, StiGetValueEventArgs e)
        {
            // The value is deferred the same way so the group sum is complete before
            // Text7_GetValue_End formats it.
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conEstadoResultadoResumido.saldoMes)}";
            e.StoreToPrinted = true;
        }
    
        public string Text7_GetValue_End(StiComponent sender)
        {
            // The sum service returns an object, so it is converted to decimal before formatting;
            // the format then applies to a number rather than to raw text.
            return Text7.TextFormat.Format(
                CheckExcelValue(
                (object)sender,
                (decimal)ChangeType(
                Text7_Sum.GetValue(), 
                typeof(decimal), true)
                ));
        }
        private void Text15_Conditions(object sender, System.EventArgs e)
        {
            if(acumulado != 1)
            {
                   ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 255, 0, 0));
                   ((IStiBrush)sender).Brush = new StiSolidBrush(Color.FromArgb(0, 255, 255, 255));
                   StiConditionHelper.ApplyFont(sender, new Font("Arial", 8), StiConditionPermissions.All);
                   ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                   ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                   ((StiComponent)sender).Enabled = false;
            }
        }
        public void Text15__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Same deferred pattern as Text7, but it sums saldoAcumulado over GroupHeaderBand1
            // instead of saldoMes.
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conEstadoResultadoResumido.saldoAcumulado)}";
            e.StoreToPrinted = true;
        }
    
        /// <summary>
        /// Converts the finished group sum to decimal before formatting. For rows of 1500.50 and
        /// 2000, it formats 3500.50 with Text15's TextFormat.
        /// </summary>
        public string Text15_GetValue_End(StiComponent sender)
        {
            return Text15.TextFormat.Format(
                CheckExcelValue(
                (object)sender,
                (decimal)ChangeType(
                Text15_Sum.GetValue(), 
                typeof(decimal), true)
                ));
        }
        private void Text88_Conditions(object sender, System.EventArgs e)
        {
            if(acumulado != 1)
            {
                   ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 255, 0, 0));
                   ((IStiBrush)sender).Brush = new StiSolidBrush(Color.FromArgb(0, 255, 255, 255));
                   StiConditionHelper.ApplyFont(sender, new Font("Arial", 8), StiConditionPermissions.All);
                   ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                   ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                   ((StiComponent)sender).Enabled = false;
            }
        }
        /// <summary>
        /// Feeds FooterBand1_Conditions, which sums it over DataBand1 rather than over one group,
        /// so types 1 and 2 are added together.
        /// </summary>
        public void GetTotal3(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conEstadoResultadoResumido.saldoMes;
        }
        private void FooterBand1_Conditions(object sender, System.EventArgs e)
        {
            // The operating-result footer is hidden when the month sum over every row of this band
            // is zero, with the same month-only test as the group footers.
            if(
                Stimulsoft.Report.Totals.Sum(this.DataBand1, this, "GetTotal3") == 0
            )
            {
                   ((IStiBrush)sender).Brush = new StiSolidBrush(Color.FromArgb(0, 255, 255, 255));
                   ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                   ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                   ((StiComponent)sender).Enabled = false;
            }
        }
        public void GetTotal4(object sender, StiValueEventArgs e)
        {
            e.Value = sp_conEstadoResultadoResumido.saldoMes;
        }
        public void Text97__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "TOTAL RESULTADO OPERACIONAL O DE EXPLOTACIÓN";
        }
        public void Text98__GetValue(object sender, StiGetValueEventArgs e)
        {
            // This total covers every row that passes the DataBand1 filter, meaning total types 1
            // and 2 only, and it prints as the operating result.
            e.Value = "#%#{Sum(DataBand1,sp_conEstadoResultadoResumido.saldoMes)}";
            e.StoreToPrinted = true;
        }
    
        /// <summary>
        /// Formats the completed DataBand1 month sum. ChangeType to decimal first turns the
        /// service's object result into a number, the same step Text7_GetValue_End takes.
        /// </summary>
        public string Text98_GetValue_End(StiComponent sender)
        {
            return Text98.TextFormat.Format(
                CheckExcelValue(
                (object)sender,
                (decimal)ChangeType(
                Text98_Sum.GetValue(), 
                typeof(decimal), true)
                ));
        }
        private void Text99_Conditions(object sender, System.EventArgs e)
        {
            if(acumulado != 1)
            {
                   ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 255, 0, 0));
                   ((IStiBrush)sender).Brush = new StiSolidBrush(Color.FromArgb(0, 255, 255, 255));
                   StiConditionHelper.ApplyFont(sender, new Font("Arial", 8), StiConditionPermissions.All);
                   ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                   ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                   ((StiComponent)sender).Enabled = false;
            }
        }
        /// <summary>
        /// Accumulated counterpart of Text98; it sums saldoAcumulado over the same DataBand1 rows
        /// and defers the value the same way.
        /// </summary>
        public void Text99__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand1,sp_conEstadoResultadoResumido.saldoAcumulado)}";
            e.StoreToPrinted = true;
        }
    
        /// <summary>
        /// Applies the same decimal conversion and formatting as Text98_GetValue_End, but to
        /// Text99_Sum.
        /// </summary>
        public string Text99_GetValue_End(StiComponent sender)
        {
            return Text99.TextFormat.Format(
                CheckExcelValue(
                (object)sender,
                (decimal)ChangeType(
                Text99_Sum.GetValue(), 
                typeof(decimal), true)
                ));
        }
        private void Text101_Conditions(object sender, System.EventArgs e)
        {
            // When acumulado is 1, nothing in this block runs, so Text101 stays enabled and keeps
            // its designed brush, font and border.
            if(acumulado != 1)
            {
                   ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 255, 0, 0));
                   ((IStiBrush)sender).Brush = new StiSolidBrush(Color.FromArgb(0, 255, 255, 255));
                   StiConditionHelper.ApplyFont(sender, new Font("Arial", 8), StiConditionPermissions.All);
                   ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                   ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                   ((StiComponent)sender).Enabled = false;
            }
        }
        /// <summary>
        /// Band 3 groups on the same code as band 1, so the sorting rule for band 1 applies here as
        /// well.
        /// </summary>
        public void GroupHeaderBand3__GetValue(object sender, StiValueEventArgs e)
        {
            // Returns codTipoTotal as the data source provides it, without the decimal conversion
            // that DataBand1__GetFilter applies before comparing.
            e.Value = sp_conEstadoResultadoResumido.codTipoTotal;
        }
	}
}
