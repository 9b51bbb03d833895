// Report "Análisis por U. de Negocio / Item" (AnalisisUnidadItem.dll; no Informe case names it): the designer's InitializeComponent chain (pages, bands and texts in the tree
// order of the fields, the handlers wired by their names, the data dictionary).
namespace Reports
{
    using System;
    using System.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Components;
    
    public partial class Informe : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Data sources, variables, totals and the components of the pages; continues in InitializeComponent2.
        /// </summary>
        private void InitializeComponent()
        {
            this.sp_Registro_Sel = new Informe.sp_Registro_SelDataSource();
            this.sp_conAnalisisUnidad = new Informe.sp_conAnalisisUnidadDataSource();
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "FECINI", "FECINI", "", typeof(System.DateTime), "", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "FECFIN", "FECFIN", "", typeof(System.DateTime), "", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "CTAINI", "CTAINI", "", typeof(string), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "CTAFIN", "CTAFIN", "", typeof(string), "99999999", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "UNIDADINI", "UNIDADINI", "", typeof(int), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "UNIDADFIN", "UNIDADFIN", "", typeof(int), "99999999", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "RutEmpresa", "RutEmpresa", "", typeof(string), "", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "ITEMINI", "ITEMINI", "", typeof(int), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "ITEMFIN", "ITEMFIN", "", typeof(int), "9999", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "Condicion", "Condicion", "", typeof(int), "1", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "SoloSaldo", "SoloSaldo", "", typeof(bool), "False", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.NeedsCompiling = false;
            this.Text10_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text11_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text12_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text12_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text70_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text80_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text81_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text81_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text83_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text84_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text85_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text85_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text87_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text90_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text91_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text91_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text95_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text96_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text97_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text97_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text71_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text72_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text74_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text74_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text31_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text32_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text33_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text33_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text76_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text77_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text78_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text78_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.EngineVersion = Stimulsoft.Report.Engine.StiEngineVersion.EngineV2;
            this.ReferencedAssemblies = new System.String[] { "System.Dll", "System.Drawing.Dll", "System.Windows.Forms.Dll", "System.Data.Dll", "System.Xml.Dll", "Stimulsoft.Controls.Dll", "Stimulsoft.Base.Dll", "Stimulsoft.Report.Dll" };
            this.ReportAlias = "Informe";
            this.ReportName = "Informe";
            this.ReportUnit = Stimulsoft.Report.StiReportUnitType.Centimeters;
            this.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.CSharp;
            this.CUENTA = new Stimulsoft.Report.Components.StiPage();
            this.CUENTA.Name = "CUENTA";
            this.CUENTA.Report = this;
            this.CUENTA.Orientation = Stimulsoft.Report.Components.StiPageOrientation.Landscape;
            this.CUENTA.PageHeight = 21.59;
            this.CUENTA.PageWidth = 27.94;
            this.CUENTA.PaperSize = System.Drawing.Printing.PaperKind.Letter;
            this.CUENTA.Margins = new Stimulsoft.Report.Components.StiMargins(0.1, 0.1, 0.5, 0.5);
            this.CUENTA.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.CUENTA.BeforePrint += new System.EventHandler(this.CUENTA_Conditions);
            this.PageHeaderBand2 = new Stimulsoft.Report.Components.StiPageHeaderBand();
            this.PageHeaderBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 27.7, 1.3);
            this.PageHeaderBand2.Name = "PageHeaderBand2";
            this.PageHeaderBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text8 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text8)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text8)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.2, 0.05, 9.3, 0.6);
            ((Stimulsoft.Report.StiBase)(Text8)).Name = "Text8";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text8)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text8__GetValue);
            Text8.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text8.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text8.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text8.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text8.Font = new System.Drawing.Font("Arial", 7F);
            Text8.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text8)).Interaction = null;
            Text8.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text8.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text8.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text17 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text17)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text17)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.65, 1.3, 0.6);
            ((Stimulsoft.Report.StiBase)(Text17)).Name = "Text17";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text17)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text17__GetValue);
            Text17.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text17.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text17.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text17.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text17.Font = new System.Drawing.Font("Arial", 7F);
            Text17.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text17)).Interaction = null;
            Text17.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text17.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text17.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text18 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text18)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text18)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(5.5, 0.65, 1.5, 0.6);
            ((Stimulsoft.Report.StiBase)(Text18)).Name = "Text18";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text18)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text18__GetValue);
            Text18.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text18.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text18.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text18.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text18.Font = new System.Drawing.Font("Arial", 7F);
            Text18.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text18)).Interaction = null;
            Text18.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text18.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text18.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text28 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text28)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text28)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.3, 0.65, 1.6, 0.6);
            ((Stimulsoft.Report.StiBase)(Text28)).Name = "Text28";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text28)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text28__GetValue);
            Text28.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text28.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text28.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text28.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text28.Font = new System.Drawing.Font("Arial", 7F);
            Text28.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text28)).Interaction = null;
            Text28.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text28.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text28)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", "");
            Text28.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text29 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text29)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text29)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3.4, 0.65, 1.6, 0.6);
            ((Stimulsoft.Report.StiBase)(Text29)).Name = "Text29";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text29)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text29__GetValue);
            Text29.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text29.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text29.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text29.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text29.Font = new System.Drawing.Font("Arial", 7F);
            Text29.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text29)).Interaction = null;
            Text29.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text29.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text29)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", "");
            Text29.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text30 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text30)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text30)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7, 0.65, 1.6, 0.6);
            ((Stimulsoft.Report.StiBase)(Text30)).Name = "Text30";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text30)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text30__GetValue);
            Text30.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text30.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text30.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text30.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text30.Font = new System.Drawing.Font("Arial", 7F);
            Text30.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text30)).Interaction = null;
            Text30.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text30.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text30)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text30.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text38 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text38)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text38)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.1, 0.65, 1.6, 0.6);
            ((Stimulsoft.Report.StiBase)(Text38)).Name = "Text38";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text38)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text38__GetValue);
            Text38.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text38.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text38.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text38.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text38.Font = new System.Drawing.Font("Arial", 7F);
            Text38.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text38)).Interaction = null;
            Text38.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text38.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text38)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text38.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text39 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text39)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text39)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.2, 0.65, 2.8, 0.6);
            ((Stimulsoft.Report.StiBase)(Text39)).Name = "Text39";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text39)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text39__GetValue);
            Text39.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text39.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text39.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text39.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text39.Font = new System.Drawing.Font("Arial", 7F);
            Text39.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text39)).Interaction = null;
            Text39.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text39.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text39.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text40 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text40)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text40)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14, 0.65, 1, 0.6);
            ((Stimulsoft.Report.StiBase)(Text40)).Name = "Text40";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text40)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text40__GetValue);
            Text40.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text40.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text40.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text40.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text40.Font = new System.Drawing.Font("Arial", 7F);
            Text40.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text40)).Interaction = null;
            Text40.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text40.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text40)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text40.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text41 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text41)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text41)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.5, 0.65, 1, 0.6);
            ((Stimulsoft.Report.StiBase)(Text41)).Name = "Text41";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text41)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text41__GetValue);
            Text41.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text41.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text41.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text41.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text41.Font = new System.Drawing.Font("Arial", 7F);
            Text41.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text41)).Interaction = null;
            Text41.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text41.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text41)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text41.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text42 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text42)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text42)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(2.9, 0.65, 0.5, 0.6);
            ((Stimulsoft.Report.StiBase)(Text42)).Name = "Text42";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text42)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text42__GetValue);
            Text42.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text42.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text42.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text42.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text42.Font = new System.Drawing.Font("Arial", 7F);
            Text42.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text42)).Interaction = null;
            Text42.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text42.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text42.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text43 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text43)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text43)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(8.6, 0.65, 0.5, 0.6);
            ((Stimulsoft.Report.StiBase)(Text43)).Name = "Text43";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text43)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text43__GetValue);
            Text43.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text43.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text43.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text43.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text43.Font = new System.Drawing.Font("Arial", 7F);
            Text43.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text43)).Interaction = null;
            Text43.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text43.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text43.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text44 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text44)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text44)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15, 0.65, 0.5, 0.6);
            ((Stimulsoft.Report.StiBase)(Text44)).Name = "Text44";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text44)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text44__GetValue);
            Text44.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text44.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text44.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text44.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text44.Font = new System.Drawing.Font("Arial", 7F);
            Text44.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text44)).Interaction = null;
            Text44.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text44.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text44.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text45 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text45)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text45)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 9.2, 0.6);
            ((Stimulsoft.Report.StiBase)(Text45)).Name = "Text45";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text45)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text45__GetValue);
            Text45.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text45.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text45.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text45.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text45.Font = new System.Drawing.Font("Arial", 7F);
            Text45.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text45)).Interaction = null;
            Text45.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text45.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text45.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text46 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text46)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text46)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.7, 0.05, 4, 0.6);
            Text46.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text46)).Name = "Text46";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text46)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text46__GetValue);
            Text46.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text46.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text46.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text46.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text46.Font = new System.Drawing.Font("Arial", 7F);
            Text46.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text46)).Interaction = null;
            Text46.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text46.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text46)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", "");
            Text46.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.PageFooterBand2 = new Stimulsoft.Report.Components.StiPageFooterBand();
            this.PageFooterBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.5, 27.7, 0.7);
            this.PageFooterBand2.Name = "PageFooterBand2";
            this.PageFooterBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text47 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text47)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text47)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 13.85, 0.6);
            ((Stimulsoft.Report.StiBase)(Text47)).Name = "Text47";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text47)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text47__GetValue);
            Text47.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text47.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text47.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text47.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text47.Font = new System.Drawing.Font("Arial", 7F);
            Text47.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text47)).Interaction = null;
            Text47.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text47.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text47)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text47.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text48 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text48)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text48)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.85, 0.05, 13.85, 0.6);
            ((Stimulsoft.Report.StiBase)(Text48)).Name = "Text48";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text48)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text48__GetValue);
            Text48.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text48.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text48.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text48.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text48.Font = new System.Drawing.Font("Arial", 7F);
            Text48.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text48)).Interaction = null;
            Text48.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text48.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text48.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.HeaderBand2 = new Stimulsoft.Report.Components.StiHeaderBand();
            this.HeaderBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 2.4, 27.7, 0.7);
            this.HeaderBand2.Name = "HeaderBand2";
            this.HeaderBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text52 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text52)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text52)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13, 0.05, 3, 0.6);
            Text52.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text52)).Name = "Text52";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text52)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text52__GetValue);
            Text52.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text52.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text52.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text52.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text52.Font = new System.Drawing.Font("Arial", 7F);
            Text52.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text52)).Interaction = null;
            Text52.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text52.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text52.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text53 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text53)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text53)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(22.4, 0.05, 5.3, 0.6);
            ((Stimulsoft.Report.StiBase)(Text53)).Name = "Text53";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text53)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text53__GetValue);
            Text53.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text53.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text53.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text53.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text53.Font = new System.Drawing.Font("Arial", 7F);
            Text53.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text53)).Interaction = null;
            Text53.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text53.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text53.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text54 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text54)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text54)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16, 0.05, 3, 0.6);
            Text54.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text54)).Name = "Text54";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text54)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text54__GetValue);
            Text54.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text54.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text54.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text54.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text54.Font = new System.Drawing.Font("Arial", 7F);
            Text54.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text54)).Interaction = null;
            Text54.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text54.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text54.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text56 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text56)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text56)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19, 0.05, 3, 0.6);
            Text56.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text56)).Name = "Text56";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text56)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text56__GetValue);
            Text56.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text56.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text56.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text56.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text56.Font = new System.Drawing.Font("Arial", 7F);
            Text56.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text56)).Interaction = null;
            Text56.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text56.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text56.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupHeaderBand4 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            this.GroupHeaderBand4.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.3, 27.7, 0.6);
            this.GroupHeaderBand4.Name = "GroupHeaderBand4";
            this.GroupHeaderBand4.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.GroupHeaderBand4.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand4__GetValue);
            this.GroupHeaderBand4.GetBookmark += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand4__GetBookmark);
            Text59 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text59)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text59)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 27.7, 0.5);
            ((Stimulsoft.Report.StiBase)(Text59)).Name = "Text59";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text59)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text59__GetValue);
            Text59.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text59.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text59.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text59.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text59.Font = new System.Drawing.Font("Arial", 7F);
            Text59.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text59)).Interaction = null;
            Text59.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text59.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text59)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text59.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupHeaderBand2 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            this.GroupHeaderBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 4.1, 27.7, 0.6);
            this.GroupHeaderBand2.Name = "GroupHeaderBand2";
            this.GroupHeaderBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.GroupHeaderBand2.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand2__GetValue);
            this.GroupHeaderBand2.GetBookmark += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand2__GetBookmark);
            Text58 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text58)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text58)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 27.7, 0.5);
            ((Stimulsoft.Report.StiBase)(Text58)).Name = "Text58";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text58)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text58__GetValue);
            Text58.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text58.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text58.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text58.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text58.Font = new System.Drawing.Font("Arial", 7F);
            Text58.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text58)).Interaction = null;
            Text58.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text58.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text58)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text58.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupHeaderBand6 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            this.GroupHeaderBand6.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 4.9, 27.7, 0.6);
            this.GroupHeaderBand6.Name = "GroupHeaderBand6";
            this.GroupHeaderBand6.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.GroupHeaderBand6.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand6__GetValue);
            this.GroupHeaderBand6.GetBookmark += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand6__GetBookmark);
            this.DataBand1 = new Stimulsoft.Report.Components.StiDataBand();
            this.DataBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 5.7, 27.7, 0.6);
            this.DataBand1.Name = "DataBand1";
            this.DataBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.DataBand1.DataSourceName = "sp_conAnalisisUnidad";
            this.DataBand1.Sort = new string[0];
            Text61 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text61)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text61)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.4, 0.05, 1.6, 0.5);
            ((Stimulsoft.Report.StiBase)(Text61)).Name = "Text61";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text61)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text61__GetValue);
            Text61.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text61.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text61.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text61.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text61.Font = new System.Drawing.Font("Arial", 7F);
            Text61.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text61)).Interaction = null;
            Text61.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text61.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text61)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", "");
            Text61.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text62 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text62)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text62)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3, 0.05, 1, 0.5);
            Text62.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text62)).Name = "Text62";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text62)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text62__GetValue);
            ((Stimulsoft.Report.Components.StiComponent)(Text62)).GetTag += new Stimulsoft.Report.Events.StiValueEventHandler(this.Text62__GetTag);
            Text62.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text62.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text62.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text62.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text62.Font = new System.Drawing.Font("Arial", 7F);
            Text62.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text62)).Interaction = null;
            Text62.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text62.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text62.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text63 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text63)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text63)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 1.6, 0.5);
            ((Stimulsoft.Report.StiBase)(Text63)).Name = "Text63";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text63)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text63__GetValue);
            Text63.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text63.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text63.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text63.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text63.Font = new System.Drawing.Font("Arial", 7F);
            Text63.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text63)).Interaction = null;
            Text63.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text63.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text63.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text64 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text64)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text64)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6.2, 0.05, 6.8, 0.5);
            ((Stimulsoft.Report.StiBase)(Text64)).Name = "Text64";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text64)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text64__GetValue);
            Text64.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text64.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text64.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text64.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text64.Font = new System.Drawing.Font("Arial", 7F);
            Text64.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text64)).Interaction = null;
            Text64.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text64.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text64.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text65 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text65)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text65)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13, 0.05, 3, 0.5);
            Text65.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text65)).Name = "Text65";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text65)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text65__GetValue);
            Text65.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text65.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text65.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text65.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text65.Font = new System.Drawing.Font("Arial", 7F);
            Text65.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text65)).Interaction = null;
            Text65.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text65.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text65)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text65.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text66 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text66)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text66)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16, 0.05, 3, 0.5);
            Text66.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text66)).Name = "Text66";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text66)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text66__GetValue);
            Text66.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text66.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text66.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text66.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text66.Font = new System.Drawing.Font("Arial", 7F);
            Text66.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text66)).Interaction = null;
            Text66.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text66.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text66)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text66.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text67 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text67)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text67)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4, 0.05, 0.6, 0.5);
            Text67.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            ((Stimulsoft.Report.StiBase)(Text67)).Name = "Text67";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text67)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text67__GetValue);
            Text67.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text67.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text67.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text67.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text67.Font = new System.Drawing.Font("Arial", 7F);
            Text67.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text67)).Interaction = null;
            Text67.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text67.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text67.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text68 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text68)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text68)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19, 0.05, 3, 0.5);
            Text68.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text68)).Name = "Text68";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text68)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text68__GetValue);
            Text68.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text68.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text68.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text68.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text68.Font = new System.Drawing.Font("Arial", 7F);
            Text68.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text68)).Interaction = null;
            Text68.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text68.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text68)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text68.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text69 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text69)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text69)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 1.4, 0.5);
            ((Stimulsoft.Report.StiBase)(Text69)).Name = "Text69";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text69)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text69__GetValue);
            Text69.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text69.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text69.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text69.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text69.Font = new System.Drawing.Font("Arial", 7F);
            Text69.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text69)).Interaction = null;
            Text69.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text69.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text69.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupFooterBand6 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            this.GroupFooterBand6.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.5, 27.7, 0.6);
            this.GroupFooterBand6.Name = "GroupFooterBand6";
            this.GroupFooterBand6.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text10 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text10)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text10)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13, 0.05, 3, 0.5);
            Text10.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text10)).Name = "Text10";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text10)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text10__GetValue);
            Text10.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text10.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text10.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text10.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text10.Font = new System.Drawing.Font("Arial", 7F);
            Text10.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text10)).Interaction = null;
            Text10.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text10.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text10)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text10.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text11 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text11)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text11)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16, 0.05, 3, 0.5);
            Text11.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text11)).Name = "Text11";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text11)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text11__GetValue);
            Text11.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text11.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text11.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text11.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text11.Font = new System.Drawing.Font("Arial", 7F);
            Text11.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text11)).Interaction = null;
            Text11.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text11.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text11)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text11.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text12 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text12)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text12)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19, 0.05, 3, 0.5);
            Text12.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text12)).Name = "Text12";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text12)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text12__GetValue);
            Text12.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text12.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text12.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text12.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text12.Font = new System.Drawing.Font("Arial", 7F);
            Text12.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text12)).Interaction = null;
            Text12.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text12.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text12)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text12.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text15 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text15)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text15)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(22.4, 0.05, 5.3, 0.5);
            ((Stimulsoft.Report.StiBase)(Text15)).Name = "Text15";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text15)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text15__GetValue);
            Text15.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text15.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text15.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text15.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text15.Font = new System.Drawing.Font("Arial", 7F);
            Text15.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text15)).Interaction = null;
            Text15.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text15.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text15)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text15.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupFooterBand2 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            this.GroupFooterBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 7.3, 27.7, 0.6);
            this.GroupFooterBand2.Name = "GroupFooterBand2";
            this.GroupFooterBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text82 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text82)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text82)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 13, 0.5);
            ((Stimulsoft.Report.StiBase)(Text82)).Name = "Text82";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text82)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text82__GetValue);
            Text82.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text82.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text82.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text82.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text82.Font = new System.Drawing.Font("Arial", 7F);
            Text82.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text82)).Interaction = null;
            Text82.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text82.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text82)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text82.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text70 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text70)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text70)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13, 0.05, 3, 0.5);
            Text70.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text70)).Name = "Text70";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text70)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text70__GetValue);
            Text70.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text70.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text70.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text70.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text70.Font = new System.Drawing.Font("Arial", 7F);
            Text70.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text70)).Interaction = null;
            Text70.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text70.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text70)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text70.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text80 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text80)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text80)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16, 0.05, 3, 0.5);
            Text80.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text80)).Name = "Text80";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text80)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text80__GetValue);
            Text80.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text80.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text80.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text80.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text80.Font = new System.Drawing.Font("Arial", 7F);
            Text80.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text80)).Interaction = null;
            Text80.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text80.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text80)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text80.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text81 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text81)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text81)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19, 0.05, 3, 0.5);
            Text81.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text81)).Name = "Text81";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text81)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text81__GetValue);
            Text81.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text81.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text81.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text81.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text81.Font = new System.Drawing.Font("Arial", 7F);
            Text81.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text81)).Interaction = null;
            Text81.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text81.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text81)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text81.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupFooterBand4 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            this.GroupFooterBand4.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 8.1, 27.7, 0.6);
            this.GroupFooterBand4.Name = "GroupFooterBand4";
            this.GroupFooterBand4.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text86 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text86)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text86)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 13, 0.5);
            ((Stimulsoft.Report.StiBase)(Text86)).Name = "Text86";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text86)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text86__GetValue);
            Text86.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text86.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text86.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text86.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text86.Font = new System.Drawing.Font("Arial", 7F);
            Text86.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text86)).Interaction = null;
            Text86.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text86.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text86)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text86.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text83 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text83)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text83)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13, 0.05, 3, 0.5);
            Text83.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text83)).Name = "Text83";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text83)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text83__GetValue);
            Text83.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text83.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text83.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text83.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text83.Font = new System.Drawing.Font("Arial", 7F);
            Text83.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text83)).Interaction = null;
            Text83.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text83.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text83)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text83.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text84 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text84)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text84)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16, 0.05, 3, 0.5);
            Text84.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text84)).Name = "Text84";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text84)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text84__GetValue);
            Text84.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text84.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text84.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text84.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text84.Font = new System.Drawing.Font("Arial", 7F);
            Text84.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text84)).Interaction = null;
            Text84.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text84.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text84)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text84.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text85 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text85)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text85)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19, 0.05, 3, 0.5);
            Text85.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text85)).Name = "Text85";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text85)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text85__GetValue);
            Text85.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text85.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text85.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text85.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text85.Font = new System.Drawing.Font("Arial", 7F);
            Text85.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text85)).Interaction = null;
            Text85.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text85.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text85)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text85.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.FooterBand2 = new Stimulsoft.Report.Components.StiFooterBand();
            this.FooterBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 8.9, 27.7, 0.6);
            this.FooterBand2.Name = "FooterBand2";
            this.FooterBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text87 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text87)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text87)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13, 0.05, 3, 0.5);
            Text87.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text87)).Name = "Text87";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text87)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text87__GetValue);
            Text87.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text87.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text87.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text87.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text87.Font = new System.Drawing.Font("Arial", 7F);
            Text87.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text87)).Interaction = null;
            Text87.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text87.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text87)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text87.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text90 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text90)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text90)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16, 0.05, 3, 0.5);
            Text90.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text90)).Name = "Text90";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text90)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text90__GetValue);
            Text90.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text90.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text90.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text90.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text90.Font = new System.Drawing.Font("Arial", 7F);
            Text90.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text90)).Interaction = null;
            Text90.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text90.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text90)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text90.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text91 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text91)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text91)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19, 0.05, 3, 0.5);
            Text91.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text91)).Name = "Text91";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text91)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text91__GetValue);
            Text91.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text91.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text91.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text91.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text91.Font = new System.Drawing.Font("Arial", 7F);
            Text91.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text91)).Interaction = null;
            Text91.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text91.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text91)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text91.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text94 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text94)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text94)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 13, 0.5);
            ((Stimulsoft.Report.StiBase)(Text94)).Name = "Text94";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text94)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text94__GetValue);
            Text94.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text94.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text94.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text94.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text94.Font = new System.Drawing.Font("Arial", 7F);
            Text94.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text94)).Interaction = null;
            Text94.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text94.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text94)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text94.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.CUENTA_Watermark = new Stimulsoft.Report.Components.StiWatermark();
            this.CUENTA_Watermark.Font = new System.Drawing.Font("Arial", 100F);
            this.CUENTA.Watermark = this.CUENTA_Watermark;
            this.UNIDAD = new Stimulsoft.Report.Components.StiPage();
            this.UNIDAD.Name = "UNIDAD";
            this.UNIDAD.Report = this;
            this.UNIDAD.Orientation = Stimulsoft.Report.Components.StiPageOrientation.Landscape;
            this.UNIDAD.PageHeight = 21.59;
            this.UNIDAD.PageWidth = 27.94;
            this.UNIDAD.PaperSize = System.Drawing.Printing.PaperKind.Letter;
            this.UNIDAD.Margins = new Stimulsoft.Report.Components.StiMargins(0.1, 0.1, 0.5, 0.5);
            this.UNIDAD.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.UNIDAD.BeforePrint += new System.EventHandler(this.UNIDAD_Conditions);
            this.PageHeaderBand1 = new Stimulsoft.Report.Components.StiPageHeaderBand();
            this.PageHeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 27.7, 1.3);
            this.PageHeaderBand1.Name = "PageHeaderBand1";
            this.PageHeaderBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text1 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text1)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text1)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.2, 0.05, 9.3, 0.6);
            ((Stimulsoft.Report.StiBase)(Text1)).Name = "Text1";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text1)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text1__GetValue);
            Text1.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text1.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text1.Font = new System.Drawing.Font("Arial", 7F);
            Text1.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text1)).Interaction = null;
            Text1.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text1.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text1.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text2 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text2)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text2)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.65, 1.3, 0.6);
            ((Stimulsoft.Report.StiBase)(Text2)).Name = "Text2";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text2)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text2__GetValue);
            Text2.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text2.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text2.Font = new System.Drawing.Font("Arial", 7F);
            Text2.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text2)).Interaction = null;
            Text2.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text2.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text2.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text3 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text3)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text3)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(5.5, 0.65, 1.5, 0.6);
            ((Stimulsoft.Report.StiBase)(Text3)).Name = "Text3";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text3)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text3__GetValue);
            Text3.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text3.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text3.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text3.Font = new System.Drawing.Font("Arial", 7F);
            Text3.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text3)).Interaction = null;
            Text3.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text3.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text3.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text4 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text4)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text4)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.3, 0.65, 1.6, 0.6);
            ((Stimulsoft.Report.StiBase)(Text4)).Name = "Text4";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text4)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text4__GetValue);
            Text4.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text4.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text4.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text4.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text4.Font = new System.Drawing.Font("Arial", 7F);
            Text4.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text4)).Interaction = null;
            Text4.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text4.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text4)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", "");
            Text4.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text5 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text5)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text5)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3.4, 0.65, 1.6, 0.6);
            ((Stimulsoft.Report.StiBase)(Text5)).Name = "Text5";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text5)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text5__GetValue);
            Text5.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text5.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text5.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text5.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text5.Font = new System.Drawing.Font("Arial", 7F);
            Text5.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text5)).Interaction = null;
            Text5.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text5.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text5)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", "");
            Text5.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text6 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text6)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text6)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7, 0.65, 1.6, 0.6);
            ((Stimulsoft.Report.StiBase)(Text6)).Name = "Text6";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text6)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text6__GetValue);
            Text6.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text6.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text6.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text6.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text6.Font = new System.Drawing.Font("Arial", 7F);
            Text6.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text6)).Interaction = null;
            Text6.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text6.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text6)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text6.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text7 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text7)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text7)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.1, 0.65, 1.6, 0.6);
            ((Stimulsoft.Report.StiBase)(Text7)).Name = "Text7";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text7)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text7__GetValue);
            Text7.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text7.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text7.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text7.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text7.Font = new System.Drawing.Font("Arial", 7F);
            Text7.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text7)).Interaction = null;
            Text7.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text7.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text7)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text7.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text19 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text19)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text19)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.2, 0.65, 2.8, 0.6);
            ((Stimulsoft.Report.StiBase)(Text19)).Name = "Text19";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text19)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text19__GetValue);
            Text19.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text19.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text19.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text19.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text19.Font = new System.Drawing.Font("Arial", 7F);
            Text19.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text19)).Interaction = null;
            Text19.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text19.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text19.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text22 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text22)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text22)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14, 0.65, 1, 0.6);
            ((Stimulsoft.Report.StiBase)(Text22)).Name = "Text22";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text22)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text22__GetValue);
            Text22.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text22.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text22.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text22.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text22.Font = new System.Drawing.Font("Arial", 7F);
            Text22.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text22)).Interaction = null;
            Text22.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text22.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text22)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text22.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text23 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text23)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text23)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.5, 0.65, 1, 0.6);
            ((Stimulsoft.Report.StiBase)(Text23)).Name = "Text23";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text23)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text23__GetValue);
            Text23.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text23.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text23.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text23.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text23.Font = new System.Drawing.Font("Arial", 7F);
            Text23.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text23)).Interaction = null;
            Text23.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text23.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text23)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text23.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text27 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text27)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text27)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(2.9, 0.65, 0.5, 0.6);
            ((Stimulsoft.Report.StiBase)(Text27)).Name = "Text27";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text27)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text27__GetValue);
            Text27.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text27.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text27.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text27.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text27.Font = new System.Drawing.Font("Arial", 7F);
            Text27.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text27)).Interaction = null;
            Text27.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text27.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text27.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text35 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text35)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text35)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(8.6, 0.65, 0.5, 0.6);
            ((Stimulsoft.Report.StiBase)(Text35)).Name = "Text35";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text35)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text35__GetValue);
            Text35.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text35.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text35.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text35.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text35.Font = new System.Drawing.Font("Arial", 7F);
            Text35.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text35)).Interaction = null;
            Text35.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text35.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text35.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text36 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text36)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text36)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15, 0.65, 0.5, 0.6);
            ((Stimulsoft.Report.StiBase)(Text36)).Name = "Text36";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text36)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text36__GetValue);
            Text36.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text36.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text36.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text36.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text36.Font = new System.Drawing.Font("Arial", 7F);
            Text36.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text36)).Interaction = null;
            Text36.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text36.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text36.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text37 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text37)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text37)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 9.2, 0.6);
            ((Stimulsoft.Report.StiBase)(Text37)).Name = "Text37";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text37)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text37__GetValue);
            Text37.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text37.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text37.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text37.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text37.Font = new System.Drawing.Font("Arial", 7F);
            Text37.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text37)).Interaction = null;
            Text37.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text37.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text37.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text73 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text73)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text73)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.7, 0.05, 4, 0.6);
            Text73.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text73)).Name = "Text73";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text73)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text73__GetValue);
            Text73.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text73.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text73.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text73.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text73.Font = new System.Drawing.Font("Arial", 7F);
            Text73.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text73)).Interaction = null;
            Text73.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text73.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text73)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", "");
            Text73.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.PageFooterBand1 = new Stimulsoft.Report.Components.StiPageFooterBand();
            this.PageFooterBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.5, 27.7, 0.7);
            this.PageFooterBand1.Name = "PageFooterBand1";
            this.PageFooterBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text88 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text88)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text88)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 13.85, 0.6);
            ((Stimulsoft.Report.StiBase)(Text88)).Name = "Text88";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text88)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text88__GetValue);
            Text88.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text88.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text88.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text88.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text88.Font = new System.Drawing.Font("Arial", 7F);
            Text88.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text88)).Interaction = null;
            Text88.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text88.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text88)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text88.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text89 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text89)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text89)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.85, 0.05, 13.85, 0.6);
            ((Stimulsoft.Report.StiBase)(Text89)).Name = "Text89";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text89)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text89__GetValue);
            Text89.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text89.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text89.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text89.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text89.Font = new System.Drawing.Font("Arial", 7F);
            Text89.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text89)).Interaction = null;
            Text89.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text89.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text89.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.HeaderBand1 = new Stimulsoft.Report.Components.StiHeaderBand();
            this.HeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 2.4, 27.7, 0.7);
            this.HeaderBand1.Name = "HeaderBand1";
            this.HeaderBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text13 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text13)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text13)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13, 0.05, 3, 0.6);
            Text13.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text13)).Name = "Text13";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text13)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text13__GetValue);
            Text13.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text13.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text13.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text13.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text13.Font = new System.Drawing.Font("Arial", 7F);
            Text13.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text13)).Interaction = null;
            Text13.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text13.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text13.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text9 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text9)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text9)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(22.4, 0.05, 5.3, 0.6);
            ((Stimulsoft.Report.StiBase)(Text9)).Name = "Text9";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text9)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text9__GetValue);
            Text9.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text9.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text9.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text9.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text9.Font = new System.Drawing.Font("Arial", 7F);
            Text9.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text9)).Interaction = null;
            Text9.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text9.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text9.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text14 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text14)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text14)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16, 0.05, 3, 0.6);
            Text14.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text14)).Name = "Text14";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text14)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text14__GetValue);
            Text14.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text14.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text14.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text14.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text14.Font = new System.Drawing.Font("Arial", 7F);
            Text14.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text14)).Interaction = null;
            Text14.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text14.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text14.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text20 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text20)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text20)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19, 0.05, 3, 0.6);
            Text20.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text20)).Name = "Text20";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text20)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text20__GetValue);
            Text20.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text20.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text20.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text20.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text20.Font = new System.Drawing.Font("Arial", 7F);
            Text20.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text20)).Interaction = null;
            Text20.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text20.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text20.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupHeaderBand1 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            this.GroupHeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.3, 27.7, 0.6);
            this.GroupHeaderBand1.Name = "GroupHeaderBand1";
            this.GroupHeaderBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.GroupHeaderBand1.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand1__GetValue);
            this.GroupHeaderBand1.GetBookmark += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand1__GetBookmark);
            Text26 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text26)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text26)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 27.7, 0.5);
            ((Stimulsoft.Report.StiBase)(Text26)).Name = "Text26";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text26)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text26__GetValue);
            Text26.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text26.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text26.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text26.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text26.Font = new System.Drawing.Font("Arial", 7F);
            Text26.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text26)).Interaction = null;
            Text26.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text26.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text26)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text26.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupHeaderBand3 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            this.GroupHeaderBand3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 4.1, 27.7, 1);
            this.GroupHeaderBand3.Name = "GroupHeaderBand3";
            this.GroupHeaderBand3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.GroupHeaderBand3.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand3__GetValue);
            this.GroupHeaderBand3.GetBookmark += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand3__GetBookmark);
            Text93 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text93)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text93)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 27.7, 0.9);
            ((Stimulsoft.Report.StiBase)(Text93)).Name = "Text93";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text93)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text93__GetValue);
            Text93.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text93.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text93.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text93.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text93.Font = new System.Drawing.Font("Arial", 7F);
            Text93.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text93)).Interaction = null;
            Text93.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text93.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text93)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text93.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupHeaderBand5 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            this.GroupHeaderBand5.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 4.9, 27.7, 0.6);
            this.GroupHeaderBand5.Name = "GroupHeaderBand5";
            this.GroupHeaderBand5.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.GroupHeaderBand5.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand5__GetValue);
            this.GroupHeaderBand5.GetBookmark += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand5__GetBookmark);
            this.Datasp_conAnalisisCtaCte = new Stimulsoft.Report.Components.StiDataBand();
            this.Datasp_conAnalisisCtaCte.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 5.7, 27.7, 0.6);
            this.Datasp_conAnalisisCtaCte.Name = "Datasp_conAnalisisCtaCte";
            this.Datasp_conAnalisisCtaCte.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Datasp_conAnalisisCtaCte.DataSourceName = "sp_conAnalisisUnidad";
            this.Datasp_conAnalisisCtaCte.Sort = new string[0];
            Datasp_conAnalisisCtaCte_fecha = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_fecha)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_fecha)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.4, 0.05, 1.6, 0.5);
            ((Stimulsoft.Report.StiBase)(Datasp_conAnalisisCtaCte_fecha)).Name = "Datasp_conAnalisisCtaCte_fecha";
            ((Stimulsoft.Report.Components.StiSimpleText)(Datasp_conAnalisisCtaCte_fecha)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Datasp_conAnalisisCtaCte_fecha__GetValue);
            Datasp_conAnalisisCtaCte_fecha.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Datasp_conAnalisisCtaCte_fecha.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Datasp_conAnalisisCtaCte_fecha.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Datasp_conAnalisisCtaCte_fecha.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Datasp_conAnalisisCtaCte_fecha.Font = new System.Drawing.Font("Arial", 7F);
            Datasp_conAnalisisCtaCte_fecha.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_fecha)).Interaction = null;
            Datasp_conAnalisisCtaCte_fecha.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Datasp_conAnalisisCtaCte_fecha.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Datasp_conAnalisisCtaCte_fecha)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", "");
            Datasp_conAnalisisCtaCte_fecha.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Datasp_conAnalisisCtaCte_numero = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_numero)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_numero)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3, 0.05, 1, 0.5);
            Datasp_conAnalisisCtaCte_numero.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Datasp_conAnalisisCtaCte_numero)).Name = "Datasp_conAnalisisCtaCte_numero";
            ((Stimulsoft.Report.Components.StiSimpleText)(Datasp_conAnalisisCtaCte_numero)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Datasp_conAnalisisCtaCte_numero__GetValue);
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_numero)).GetTag += new Stimulsoft.Report.Events.StiValueEventHandler(this.Datasp_conAnalisisCtaCte_numero__GetTag);
            Datasp_conAnalisisCtaCte_numero.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Datasp_conAnalisisCtaCte_numero.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Datasp_conAnalisisCtaCte_numero.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Datasp_conAnalisisCtaCte_numero.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Datasp_conAnalisisCtaCte_numero.Font = new System.Drawing.Font("Arial", 7F);
            Datasp_conAnalisisCtaCte_numero.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_numero)).Interaction = null;
            Datasp_conAnalisisCtaCte_numero.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Datasp_conAnalisisCtaCte_numero.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Datasp_conAnalisisCtaCte_numero.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Datasp_conAnalisisCtaCte_TipoComprobante = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_TipoComprobante)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_TipoComprobante)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 1.6, 0.5);
            ((Stimulsoft.Report.StiBase)(Datasp_conAnalisisCtaCte_TipoComprobante)).Name = "Datasp_conAnalisisCtaCte_TipoComprobante";
            ((Stimulsoft.Report.Components.StiSimpleText)(Datasp_conAnalisisCtaCte_TipoComprobante)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Datasp_conAnalisisCtaCte_TipoComprobante__GetValue);
            Datasp_conAnalisisCtaCte_TipoComprobante.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Datasp_conAnalisisCtaCte_TipoComprobante.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Datasp_conAnalisisCtaCte_TipoComprobante.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Datasp_conAnalisisCtaCte_TipoComprobante.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Datasp_conAnalisisCtaCte_TipoComprobante.Font = new System.Drawing.Font("Arial", 7F);
            Datasp_conAnalisisCtaCte_TipoComprobante.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_TipoComprobante)).Interaction = null;
            Datasp_conAnalisisCtaCte_TipoComprobante.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Datasp_conAnalisisCtaCte_TipoComprobante.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Datasp_conAnalisisCtaCte_TipoComprobante.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Datasp_conAnalisisCtaCte_glosa_linea = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_glosa_linea)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_glosa_linea)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6.2, 0.05, 6.8, 0.5);
            ((Stimulsoft.Report.StiBase)(Datasp_conAnalisisCtaCte_glosa_linea)).Name = "Datasp_conAnalisisCtaCte_glosa_linea";
            ((Stimulsoft.Report.Components.StiSimpleText)(Datasp_conAnalisisCtaCte_glosa_linea)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Datasp_conAnalisisCtaCte_glosa_linea__GetValue);
            Datasp_conAnalisisCtaCte_glosa_linea.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Datasp_conAnalisisCtaCte_glosa_linea.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Datasp_conAnalisisCtaCte_glosa_linea.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Datasp_conAnalisisCtaCte_glosa_linea.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Datasp_conAnalisisCtaCte_glosa_linea.Font = new System.Drawing.Font("Arial", 7F);
            Datasp_conAnalisisCtaCte_glosa_linea.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_glosa_linea)).Interaction = null;
            Datasp_conAnalisisCtaCte_glosa_linea.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Datasp_conAnalisisCtaCte_glosa_linea.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Datasp_conAnalisisCtaCte_glosa_linea.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Datasp_conAnalisisCtaCte_debe = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_debe)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_debe)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13, 0.05, 3, 0.5);
            Datasp_conAnalisisCtaCte_debe.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Datasp_conAnalisisCtaCte_debe)).Name = "Datasp_conAnalisisCtaCte_debe";
            ((Stimulsoft.Report.Components.StiSimpleText)(Datasp_conAnalisisCtaCte_debe)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Datasp_conAnalisisCtaCte_debe__GetValue);
            Datasp_conAnalisisCtaCte_debe.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Datasp_conAnalisisCtaCte_debe.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Datasp_conAnalisisCtaCte_debe.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Datasp_conAnalisisCtaCte_debe.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Datasp_conAnalisisCtaCte_debe.Font = new System.Drawing.Font("Arial", 7F);
            Datasp_conAnalisisCtaCte_debe.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_debe)).Interaction = null;
            Datasp_conAnalisisCtaCte_debe.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Datasp_conAnalisisCtaCte_debe.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Datasp_conAnalisisCtaCte_debe)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Datasp_conAnalisisCtaCte_debe.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Datasp_conAnalisisCtaCte_haber = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_haber)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_haber)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16, 0.05, 3, 0.5);
            Datasp_conAnalisisCtaCte_haber.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Datasp_conAnalisisCtaCte_haber)).Name = "Datasp_conAnalisisCtaCte_haber";
            ((Stimulsoft.Report.Components.StiSimpleText)(Datasp_conAnalisisCtaCte_haber)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Datasp_conAnalisisCtaCte_haber__GetValue);
            Datasp_conAnalisisCtaCte_haber.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Datasp_conAnalisisCtaCte_haber.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Datasp_conAnalisisCtaCte_haber.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Datasp_conAnalisisCtaCte_haber.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Datasp_conAnalisisCtaCte_haber.Font = new System.Drawing.Font("Arial", 7F);
            Datasp_conAnalisisCtaCte_haber.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Datasp_conAnalisisCtaCte_haber)).Interaction = null;
            Datasp_conAnalisisCtaCte_haber.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Datasp_conAnalisisCtaCte_haber.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Datasp_conAnalisisCtaCte_haber)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Datasp_conAnalisisCtaCte_haber.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text16 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text16)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text16)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4, 0.05, 0.6, 0.5);
            Text16.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            ((Stimulsoft.Report.StiBase)(Text16)).Name = "Text16";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text16)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text16__GetValue);
            Text16.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text16.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text16.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text16.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text16.Font = new System.Drawing.Font("Arial", 7F);
            Text16.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text16)).Interaction = null;
            Text16.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text16.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text16.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text21 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text21)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text21)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19, 0.05, 3, 0.5);
            Text21.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text21)).Name = "Text21";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text21)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text21__GetValue);
            Text21.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text21.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text21.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text21.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text21.Font = new System.Drawing.Font("Arial", 7F);
            Text21.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text21)).Interaction = null;
            Text21.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text21.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text21)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text21.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text25 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text25)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text25)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 1.4, 0.5);
            ((Stimulsoft.Report.StiBase)(Text25)).Name = "Text25";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text25)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text25__GetValue);
            Text25.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text25.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text25.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text25.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text25.Font = new System.Drawing.Font("Arial", 7F);
            Text25.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text25)).Interaction = null;
            Text25.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text25.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text25.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupFooterBand5 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            this.GroupFooterBand5.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.5, 27.7, 0.6);
            this.GroupFooterBand5.Name = "GroupFooterBand5";
            this.GroupFooterBand5.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text95 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text95)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text95)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13, 0.05, 3, 0.5);
            Text95.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text95)).Name = "Text95";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text95)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text95__GetValue);
            Text95.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text95.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text95.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text95.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text95.Font = new System.Drawing.Font("Arial", 7F);
            Text95.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text95)).Interaction = null;
            Text95.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text95.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text95)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text95.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text96 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text96)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text96)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16, 0.05, 3, 0.5);
            Text96.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text96)).Name = "Text96";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text96)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text96__GetValue);
            Text96.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text96.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text96.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text96.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text96.Font = new System.Drawing.Font("Arial", 7F);
            Text96.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text96)).Interaction = null;
            Text96.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text96.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text96)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text96.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text97 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text97)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text97)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19, 0.05, 3, 0.5);
            Text97.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text97)).Name = "Text97";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text97)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text97__GetValue);
            Text97.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text97.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text97.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text97.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text97.Font = new System.Drawing.Font("Arial", 7F);
            Text97.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text97)).Interaction = null;
            Text97.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text97.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text97)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text97.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text98 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text98)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text98)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(22.4, 0.05, 5.3, 0.5);
            ((Stimulsoft.Report.StiBase)(Text98)).Name = "Text98";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text98)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text98__GetValue);
            Text98.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text98.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text98.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text98.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text98.Font = new System.Drawing.Font("Arial", 7F);
            Text98.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text98)).Interaction = null;
            Text98.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text98.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text98)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text98.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupFooterBand3 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            this.GroupFooterBand3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 7.3, 27.7, 0.6);
            this.GroupFooterBand3.Name = "GroupFooterBand3";
            this.GroupFooterBand3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text75 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text75)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text75)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 13, 0.5);
            ((Stimulsoft.Report.StiBase)(Text75)).Name = "Text75";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text75)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text75__GetValue);
            Text75.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text75.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text75.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text75.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text75.Font = new System.Drawing.Font("Arial", 7F);
            Text75.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text75)).Interaction = null;
            Text75.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text75.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text75)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text75.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text71 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text71)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text71)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13, 0.05, 3, 0.5);
            Text71.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text71)).Name = "Text71";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text71)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text71__GetValue);
            Text71.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text71.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text71.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text71.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text71.Font = new System.Drawing.Font("Arial", 7F);
            Text71.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text71)).Interaction = null;
            Text71.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text71.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text71)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text71.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text72 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text72)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text72)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16, 0.05, 3, 0.5);
            Text72.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text72)).Name = "Text72";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text72)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text72__GetValue);
            Text72.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text72.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text72.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text72.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text72.Font = new System.Drawing.Font("Arial", 7F);
            Text72.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text72)).Interaction = null;
            Text72.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text72.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text72)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text72.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text74 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text74)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text74)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19, 0.05, 3, 0.5);
            Text74.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text74)).Name = "Text74";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text74)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text74__GetValue);
            Text74.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text74.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text74.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text74.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text74.Font = new System.Drawing.Font("Arial", 7F);
            Text74.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text74)).Interaction = null;
            Text74.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text74.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text74)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text74.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupFooterBand1 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            this.GroupFooterBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 8.1, 27.7, 0.6);
            this.GroupFooterBand1.Name = "GroupFooterBand1";
            this.GroupFooterBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text34 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text34)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text34)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 13, 0.5);
            ((Stimulsoft.Report.StiBase)(Text34)).Name = "Text34";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text34)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text34__GetValue);
            Text34.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text34.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text34.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text34.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text34.Font = new System.Drawing.Font("Arial", 7F);
            Text34.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text34)).Interaction = null;
            Text34.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text34.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text34)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text34.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text31 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text31)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text31)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13, 0.05, 3, 0.5);
            Text31.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text31)).Name = "Text31";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text31)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text31__GetValue);
            Text31.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text31.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text31.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text31.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text31.Font = new System.Drawing.Font("Arial", 7F);
            Text31.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text31)).Interaction = null;
            Text31.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text31.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text31)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text31.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text32 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text32)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text32)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16, 0.05, 3, 0.5);
            Text32.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text32)).Name = "Text32";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text32)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text32__GetValue);
            Text32.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text32.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text32.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text32.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text32.Font = new System.Drawing.Font("Arial", 7F);
            Text32.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text32)).Interaction = null;
            Text32.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text32.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text32)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text32.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text33 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text33)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text33)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19, 0.05, 3, 0.5);
            Text33.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text33)).Name = "Text33";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text33)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text33__GetValue);
            Text33.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text33.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text33.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text33.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text33.Font = new System.Drawing.Font("Arial", 7F);
            Text33.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text33)).Interaction = null;
            Text33.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text33.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text33)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text33.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.FooterBand1 = new Stimulsoft.Report.Components.StiFooterBand();
            this.FooterBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 8.9, 27.7, 0.6);
            this.FooterBand1.Name = "FooterBand1";
            this.FooterBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text76 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text76)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text76)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13, 0.05, 3, 0.5);
            Text76.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text76)).Name = "Text76";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text76)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text76__GetValue);
            Text76.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text76.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text76.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text76.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text76.Font = new System.Drawing.Font("Arial", 7F);
            Text76.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text76)).Interaction = null;
            Text76.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text76.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text76)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text76.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text77 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text77)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text77)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16, 0.05, 3, 0.5);
            Text77.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text77)).Name = "Text77";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text77)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text77__GetValue);
            Text77.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text77.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text77.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text77.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text77.Font = new System.Drawing.Font("Arial", 7F);
            Text77.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text77)).Interaction = null;
            Text77.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text77.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text77)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text77.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text78 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text78)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text78)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19, 0.05, 3, 0.5);
            Text78.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text78)).Name = "Text78";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text78)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text78__GetValue);
            Text78.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text78.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text78.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text78.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text78.Font = new System.Drawing.Font("Arial", 7F);
            Text78.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text78)).Interaction = null;
            Text78.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text78.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text78)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text78.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text79 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text79)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text79)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 13, 0.5);
            ((Stimulsoft.Report.StiBase)(Text79)).Name = "Text79";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text79)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text79__GetValue);
            Text79.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text79.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text79.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text79.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text79.Font = new System.Drawing.Font("Arial", 7F);
            Text79.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text79)).Interaction = null;
            Text79.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text79.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text79)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text79.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.UNIDAD_Watermark = new Stimulsoft.Report.Components.StiWatermark();
            this.UNIDAD_Watermark.Font = new System.Drawing.Font("Arial", 100F);
            this.UNIDAD.Watermark = this.UNIDAD_Watermark;
            this.Informe_PrinterSettings = new Stimulsoft.Report.Print.StiPrinterSettings();
            this.PrinterSettings = this.Informe_PrinterSettings;
            this.InitializeComponent2();
        }
    }
}

namespace Reports
{
    using System;
    using System.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Components;
    
    public partial class Informe : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Pages and parents, band events, totals and the data dictionary.
        /// </summary>
        private void InitializeComponent2()
        {
            this.PageHeaderBand2.Page = this.CUENTA;
            this.PageHeaderBand2.Parent = this.CUENTA;
            this.Text8.Page = this.CUENTA;
            this.Text8.Parent = this.PageHeaderBand2;
            this.Text17.Page = this.CUENTA;
            this.Text17.Parent = this.PageHeaderBand2;
            this.Text18.Page = this.CUENTA;
            this.Text18.Parent = this.PageHeaderBand2;
            this.Text28.Page = this.CUENTA;
            this.Text28.Parent = this.PageHeaderBand2;
            this.Text29.Page = this.CUENTA;
            this.Text29.Parent = this.PageHeaderBand2;
            this.Text30.Page = this.CUENTA;
            this.Text30.Parent = this.PageHeaderBand2;
            this.Text38.Page = this.CUENTA;
            this.Text38.Parent = this.PageHeaderBand2;
            this.Text39.Page = this.CUENTA;
            this.Text39.Parent = this.PageHeaderBand2;
            this.Text40.Page = this.CUENTA;
            this.Text40.Parent = this.PageHeaderBand2;
            this.Text41.Page = this.CUENTA;
            this.Text41.Parent = this.PageHeaderBand2;
            this.Text42.Page = this.CUENTA;
            this.Text42.Parent = this.PageHeaderBand2;
            this.Text43.Page = this.CUENTA;
            this.Text43.Parent = this.PageHeaderBand2;
            this.Text44.Page = this.CUENTA;
            this.Text44.Parent = this.PageHeaderBand2;
            this.Text45.Page = this.CUENTA;
            this.Text45.Parent = this.PageHeaderBand2;
            this.Text46.Page = this.CUENTA;
            this.Text46.Parent = this.PageHeaderBand2;
            this.PageHeaderBand2.Components.Clear();
            this.PageHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text8,
                    this.Text17,
                    this.Text18,
                    this.Text28,
                    this.Text29,
                    this.Text30,
                    this.Text38,
                    this.Text39,
                    this.Text40,
                    this.Text41,
                    this.Text42,
                    this.Text43,
                    this.Text44,
                    this.Text45,
                    this.Text46});
            this.PageFooterBand2.Page = this.CUENTA;
            this.PageFooterBand2.Parent = this.CUENTA;
            this.Text47.Page = this.CUENTA;
            this.Text47.Parent = this.PageFooterBand2;
            this.Text48.Page = this.CUENTA;
            this.Text48.Parent = this.PageFooterBand2;
            this.PageFooterBand2.Components.Clear();
            this.PageFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text47,
                    this.Text48});
            this.HeaderBand2.Page = this.CUENTA;
            this.HeaderBand2.Parent = this.CUENTA;
            this.Text52.Page = this.CUENTA;
            this.Text52.Parent = this.HeaderBand2;
            this.Text53.Page = this.CUENTA;
            this.Text53.Parent = this.HeaderBand2;
            this.Text54.Page = this.CUENTA;
            this.Text54.Parent = this.HeaderBand2;
            this.Text56.Page = this.CUENTA;
            this.Text56.Parent = this.HeaderBand2;
            this.HeaderBand2.Components.Clear();
            this.HeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text52,
                    this.Text53,
                    this.Text54,
                    this.Text56});
            this.GroupHeaderBand4.Page = this.CUENTA;
            this.GroupHeaderBand4.Parent = this.CUENTA;
            this.Text59.Page = this.CUENTA;
            this.Text59.Parent = this.GroupHeaderBand4;
            this.GroupHeaderBand4.Components.Clear();
            this.GroupHeaderBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text59});
            this.GroupHeaderBand2.Page = this.CUENTA;
            this.GroupHeaderBand2.Parent = this.CUENTA;
            this.Text58.Page = this.CUENTA;
            this.Text58.Parent = this.GroupHeaderBand2;
            this.GroupHeaderBand2.Components.Clear();
            this.GroupHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text58});
            this.GroupHeaderBand6.Page = this.CUENTA;
            this.GroupHeaderBand6.Parent = this.CUENTA;
            this.GroupHeaderBand6.Components.Clear();
            this.DataBand1.Page = this.CUENTA;
            this.DataBand1.Parent = this.CUENTA;
            this.Text61.Page = this.CUENTA;
            this.Text61.Parent = this.DataBand1;
            this.Text62.Page = this.CUENTA;
            this.Text62.Parent = this.DataBand1;
            this.Text63.Page = this.CUENTA;
            this.Text63.Parent = this.DataBand1;
            this.Text64.Page = this.CUENTA;
            this.Text64.Parent = this.DataBand1;
            this.Text65.Page = this.CUENTA;
            this.Text65.Parent = this.DataBand1;
            this.Text66.Page = this.CUENTA;
            this.Text66.Parent = this.DataBand1;
            this.Text67.Page = this.CUENTA;
            this.Text67.Parent = this.DataBand1;
            this.Text68.Page = this.CUENTA;
            this.Text68.Parent = this.DataBand1;
            this.Text69.Page = this.CUENTA;
            this.Text69.Parent = this.DataBand1;
            this.DataBand1.Components.Clear();
            this.DataBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text61,
                    this.Text62,
                    this.Text63,
                    this.Text64,
                    this.Text65,
                    this.Text66,
                    this.Text67,
                    this.Text68,
                    this.Text69});
            this.GroupFooterBand6.Page = this.CUENTA;
            this.GroupFooterBand6.Parent = this.CUENTA;
            this.Text10.Page = this.CUENTA;
            this.Text10.Parent = this.GroupFooterBand6;
            this.Text11.Page = this.CUENTA;
            this.Text11.Parent = this.GroupFooterBand6;
            this.Text12.Page = this.CUENTA;
            this.Text12.Parent = this.GroupFooterBand6;
            this.Text15.Page = this.CUENTA;
            this.Text15.Parent = this.GroupFooterBand6;
            this.GroupFooterBand6.Components.Clear();
            this.GroupFooterBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text10,
                    this.Text11,
                    this.Text12,
                    this.Text15});
            this.GroupFooterBand2.Page = this.CUENTA;
            this.GroupFooterBand2.Parent = this.CUENTA;
            this.Text82.Page = this.CUENTA;
            this.Text82.Parent = this.GroupFooterBand2;
            this.Text70.Page = this.CUENTA;
            this.Text70.Parent = this.GroupFooterBand2;
            this.Text80.Page = this.CUENTA;
            this.Text80.Parent = this.GroupFooterBand2;
            this.Text81.Page = this.CUENTA;
            this.Text81.Parent = this.GroupFooterBand2;
            this.GroupFooterBand2.Components.Clear();
            this.GroupFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text82,
                    this.Text70,
                    this.Text80,
                    this.Text81});
            this.GroupFooterBand4.Page = this.CUENTA;
            this.GroupFooterBand4.Parent = this.CUENTA;
            this.Text86.Page = this.CUENTA;
            this.Text86.Parent = this.GroupFooterBand4;
            this.Text83.Page = this.CUENTA;
            this.Text83.Parent = this.GroupFooterBand4;
            this.Text84.Page = this.CUENTA;
            this.Text84.Parent = this.GroupFooterBand4;
            this.Text85.Page = this.CUENTA;
            this.Text85.Parent = this.GroupFooterBand4;
            this.GroupFooterBand4.Components.Clear();
            this.GroupFooterBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text86,
                    this.Text83,
                    this.Text84,
                    this.Text85});
            this.FooterBand2.Page = this.CUENTA;
            this.FooterBand2.Parent = this.CUENTA;
            this.Text87.Page = this.CUENTA;
            this.Text87.Parent = this.FooterBand2;
            this.Text90.Page = this.CUENTA;
            this.Text90.Parent = this.FooterBand2;
            this.Text91.Page = this.CUENTA;
            this.Text91.Parent = this.FooterBand2;
            this.Text94.Page = this.CUENTA;
            this.Text94.Parent = this.FooterBand2;
            this.FooterBand2.Components.Clear();
            this.FooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text87,
                    this.Text90,
                    this.Text91,
                    this.Text94});
            this.CUENTA.Components.Clear();
            this.CUENTA.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.PageHeaderBand2,
                    this.PageFooterBand2,
                    this.HeaderBand2,
                    this.GroupHeaderBand4,
                    this.GroupHeaderBand2,
                    this.GroupHeaderBand6,
                    this.DataBand1,
                    this.GroupFooterBand6,
                    this.GroupFooterBand2,
                    this.GroupFooterBand4,
                    this.FooterBand2});
            this.PageHeaderBand1.Page = this.UNIDAD;
            this.PageHeaderBand1.Parent = this.UNIDAD;
            this.Text1.Page = this.UNIDAD;
            this.Text1.Parent = this.PageHeaderBand1;
            this.Text2.Page = this.UNIDAD;
            this.Text2.Parent = this.PageHeaderBand1;
            this.Text3.Page = this.UNIDAD;
            this.Text3.Parent = this.PageHeaderBand1;
            this.Text4.Page = this.UNIDAD;
            this.Text4.Parent = this.PageHeaderBand1;
            this.Text5.Page = this.UNIDAD;
            this.Text5.Parent = this.PageHeaderBand1;
            this.Text6.Page = this.UNIDAD;
            this.Text6.Parent = this.PageHeaderBand1;
            this.Text7.Page = this.UNIDAD;
            this.Text7.Parent = this.PageHeaderBand1;
            this.Text19.Page = this.UNIDAD;
            this.Text19.Parent = this.PageHeaderBand1;
            this.Text22.Page = this.UNIDAD;
            this.Text22.Parent = this.PageHeaderBand1;
            this.Text23.Page = this.UNIDAD;
            this.Text23.Parent = this.PageHeaderBand1;
            this.Text27.Page = this.UNIDAD;
            this.Text27.Parent = this.PageHeaderBand1;
            this.Text35.Page = this.UNIDAD;
            this.Text35.Parent = this.PageHeaderBand1;
            this.Text36.Page = this.UNIDAD;
            this.Text36.Parent = this.PageHeaderBand1;
            this.Text37.Page = this.UNIDAD;
            this.Text37.Parent = this.PageHeaderBand1;
            this.Text73.Page = this.UNIDAD;
            this.Text73.Parent = this.PageHeaderBand1;
            this.PageHeaderBand1.Components.Clear();
            this.PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text1,
                    this.Text2,
                    this.Text3,
                    this.Text4,
                    this.Text5,
                    this.Text6,
                    this.Text7,
                    this.Text19,
                    this.Text22,
                    this.Text23,
                    this.Text27,
                    this.Text35,
                    this.Text36,
                    this.Text37,
                    this.Text73});
            this.PageFooterBand1.Page = this.UNIDAD;
            this.PageFooterBand1.Parent = this.UNIDAD;
            this.Text88.Page = this.UNIDAD;
            this.Text88.Parent = this.PageFooterBand1;
            this.Text89.Page = this.UNIDAD;
            this.Text89.Parent = this.PageFooterBand1;
            this.PageFooterBand1.Components.Clear();
            this.PageFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text88,
                    this.Text89});
            this.HeaderBand1.Page = this.UNIDAD;
            this.HeaderBand1.Parent = this.UNIDAD;
            this.Text13.Page = this.UNIDAD;
            this.Text13.Parent = this.HeaderBand1;
            this.Text9.Page = this.UNIDAD;
            this.Text9.Parent = this.HeaderBand1;
            this.Text14.Page = this.UNIDAD;
            this.Text14.Parent = this.HeaderBand1;
            this.Text20.Page = this.UNIDAD;
            this.Text20.Parent = this.HeaderBand1;
            this.HeaderBand1.Components.Clear();
            this.HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text13,
                    this.Text9,
                    this.Text14,
                    this.Text20});
            this.GroupHeaderBand1.Page = this.UNIDAD;
            this.GroupHeaderBand1.Parent = this.UNIDAD;
            this.Text26.Page = this.UNIDAD;
            this.Text26.Parent = this.GroupHeaderBand1;
            this.GroupHeaderBand1.Components.Clear();
            this.GroupHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text26});
            this.GroupHeaderBand3.Page = this.UNIDAD;
            this.GroupHeaderBand3.Parent = this.UNIDAD;
            this.Text93.Page = this.UNIDAD;
            this.Text93.Parent = this.GroupHeaderBand3;
            this.GroupHeaderBand3.Components.Clear();
            this.GroupHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text93});
            this.GroupHeaderBand5.Page = this.UNIDAD;
            this.GroupHeaderBand5.Parent = this.UNIDAD;
            this.GroupHeaderBand5.Components.Clear();
            this.Datasp_conAnalisisCtaCte.Page = this.UNIDAD;
            this.Datasp_conAnalisisCtaCte.Parent = this.UNIDAD;
            this.Datasp_conAnalisisCtaCte_fecha.Page = this.UNIDAD;
            this.Datasp_conAnalisisCtaCte_fecha.Parent = this.Datasp_conAnalisisCtaCte;
            this.Datasp_conAnalisisCtaCte_numero.Page = this.UNIDAD;
            this.Datasp_conAnalisisCtaCte_numero.Parent = this.Datasp_conAnalisisCtaCte;
            this.Datasp_conAnalisisCtaCte_TipoComprobante.Page = this.UNIDAD;
            this.Datasp_conAnalisisCtaCte_TipoComprobante.Parent = this.Datasp_conAnalisisCtaCte;
            this.Datasp_conAnalisisCtaCte_glosa_linea.Page = this.UNIDAD;
            this.Datasp_conAnalisisCtaCte_glosa_linea.Parent = this.Datasp_conAnalisisCtaCte;
            this.Datasp_conAnalisisCtaCte_debe.Page = this.UNIDAD;
            this.Datasp_conAnalisisCtaCte_debe.Parent = this.Datasp_conAnalisisCtaCte;
            this.Datasp_conAnalisisCtaCte_haber.Page = this.UNIDAD;
            this.Datasp_conAnalisisCtaCte_haber.Parent = this.Datasp_conAnalisisCtaCte;
            this.Text16.Page = this.UNIDAD;
            this.Text16.Parent = this.Datasp_conAnalisisCtaCte;
            this.Text21.Page = this.UNIDAD;
            this.Text21.Parent = this.Datasp_conAnalisisCtaCte;
            this.Text25.Page = this.UNIDAD;
            this.Text25.Parent = this.Datasp_conAnalisisCtaCte;
            this.Datasp_conAnalisisCtaCte.Components.Clear();
            this.Datasp_conAnalisisCtaCte.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Datasp_conAnalisisCtaCte_fecha,
                    this.Datasp_conAnalisisCtaCte_numero,
                    this.Datasp_conAnalisisCtaCte_TipoComprobante,
                    this.Datasp_conAnalisisCtaCte_glosa_linea,
                    this.Datasp_conAnalisisCtaCte_debe,
                    this.Datasp_conAnalisisCtaCte_haber,
                    this.Text16,
                    this.Text21,
                    this.Text25});
            this.GroupFooterBand5.Page = this.UNIDAD;
            this.GroupFooterBand5.Parent = this.UNIDAD;
            this.Text95.Page = this.UNIDAD;
            this.Text95.Parent = this.GroupFooterBand5;
            this.Text96.Page = this.UNIDAD;
            this.Text96.Parent = this.GroupFooterBand5;
            this.Text97.Page = this.UNIDAD;
            this.Text97.Parent = this.GroupFooterBand5;
            this.Text98.Page = this.UNIDAD;
            this.Text98.Parent = this.GroupFooterBand5;
            this.GroupFooterBand5.Components.Clear();
            this.GroupFooterBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text95,
                    this.Text96,
                    this.Text97,
                    this.Text98});
            this.GroupFooterBand3.Page = this.UNIDAD;
            this.GroupFooterBand3.Parent = this.UNIDAD;
            this.Text75.Page = this.UNIDAD;
            this.Text75.Parent = this.GroupFooterBand3;
            this.Text71.Page = this.UNIDAD;
            this.Text71.Parent = this.GroupFooterBand3;
            this.Text72.Page = this.UNIDAD;
            this.Text72.Parent = this.GroupFooterBand3;
            this.Text74.Page = this.UNIDAD;
            this.Text74.Parent = this.GroupFooterBand3;
            this.GroupFooterBand3.Components.Clear();
            this.GroupFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text75,
                    this.Text71,
                    this.Text72,
                    this.Text74});
            this.GroupFooterBand1.Page = this.UNIDAD;
            this.GroupFooterBand1.Parent = this.UNIDAD;
            this.Text34.Page = this.UNIDAD;
            this.Text34.Parent = this.GroupFooterBand1;
            this.Text31.Page = this.UNIDAD;
            this.Text31.Parent = this.GroupFooterBand1;
            this.Text32.Page = this.UNIDAD;
            this.Text32.Parent = this.GroupFooterBand1;
            this.Text33.Page = this.UNIDAD;
            this.Text33.Parent = this.GroupFooterBand1;
            this.GroupFooterBand1.Components.Clear();
            this.GroupFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text34,
                    this.Text31,
                    this.Text32,
                    this.Text33});
            this.FooterBand1.Page = this.UNIDAD;
            this.FooterBand1.Parent = this.UNIDAD;
            this.Text76.Page = this.UNIDAD;
            this.Text76.Parent = this.FooterBand1;
            this.Text77.Page = this.UNIDAD;
            this.Text77.Parent = this.FooterBand1;
            this.Text78.Page = this.UNIDAD;
            this.Text78.Parent = this.FooterBand1;
            this.Text79.Page = this.UNIDAD;
            this.Text79.Parent = this.FooterBand1;
            this.FooterBand1.Components.Clear();
            this.FooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text76,
                    this.Text77,
                    this.Text78,
                    this.Text79});
            this.UNIDAD.Components.Clear();
            this.UNIDAD.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.PageHeaderBand1,
                    this.PageFooterBand1,
                    this.HeaderBand1,
                    this.GroupHeaderBand1,
                    this.GroupHeaderBand3,
                    this.GroupHeaderBand5,
                    this.Datasp_conAnalisisCtaCte,
                    this.GroupFooterBand5,
                    this.GroupFooterBand3,
                    this.GroupFooterBand1,
                    this.FooterBand1});
            this.Pages.Clear();
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
                    this.CUENTA,
                    this.UNIDAD});
            this.GroupHeaderBand4.BeginRender += new System.EventHandler(this.GroupHeaderBand4__BeginRender);
            this.GroupHeaderBand4.EndRender += new System.EventHandler(this.GroupHeaderBand4__EndRender);
            this.GroupHeaderBand4.Rendering += new System.EventHandler(this.GroupHeaderBand4__Rendering);
            this.GroupHeaderBand2.BeginRender += new System.EventHandler(this.GroupHeaderBand2__BeginRender);
            this.GroupHeaderBand2.EndRender += new System.EventHandler(this.GroupHeaderBand2__EndRender);
            this.GroupHeaderBand2.Rendering += new System.EventHandler(this.GroupHeaderBand2__Rendering);
            this.GroupHeaderBand6.BeginRender += new System.EventHandler(this.GroupHeaderBand6__BeginRender);
            this.GroupHeaderBand6.EndRender += new System.EventHandler(this.GroupHeaderBand6__EndRender);
            this.GroupHeaderBand6.Rendering += new System.EventHandler(this.GroupHeaderBand6__Rendering);
            this.DataBand1.BeginRender += new System.EventHandler(this.DataBand1__BeginRender);
            this.DataBand1.EndRender += new System.EventHandler(this.DataBand1__EndRender);
            this.DataBand1.Rendering += new System.EventHandler(this.DataBand1__Rendering);
            this.GroupHeaderBand1.BeginRender += new System.EventHandler(this.GroupHeaderBand1__BeginRender);
            this.GroupHeaderBand1.EndRender += new System.EventHandler(this.GroupHeaderBand1__EndRender);
            this.GroupHeaderBand1.Rendering += new System.EventHandler(this.GroupHeaderBand1__Rendering);
            this.GroupHeaderBand3.BeginRender += new System.EventHandler(this.GroupHeaderBand3__BeginRender);
            this.GroupHeaderBand3.EndRender += new System.EventHandler(this.GroupHeaderBand3__EndRender);
            this.GroupHeaderBand3.Rendering += new System.EventHandler(this.GroupHeaderBand3__Rendering);
            this.GroupHeaderBand5.BeginRender += new System.EventHandler(this.GroupHeaderBand5__BeginRender);
            this.GroupHeaderBand5.EndRender += new System.EventHandler(this.GroupHeaderBand5__EndRender);
            this.GroupHeaderBand5.Rendering += new System.EventHandler(this.GroupHeaderBand5__Rendering);
            this.Datasp_conAnalisisCtaCte.BeginRender += new System.EventHandler(this.Datasp_conAnalisisCtaCte__BeginRender);
            this.Datasp_conAnalisisCtaCte.EndRender += new System.EventHandler(this.Datasp_conAnalisisCtaCte__EndRender);
            this.Datasp_conAnalisisCtaCte.Rendering += new System.EventHandler(this.Datasp_conAnalisisCtaCte__Rendering);
            this.EndRender += new System.EventHandler(this.InformeWordsToEnd__EndRender);
            this.AggregateFunctions = new object[] {
                    this.Text10_Sum,
                    this.Text11_Sum,
                    this.Text12_Sum1,
                    this.Text12_Sum2,
                    this.Text70_Sum,
                    this.Text80_Sum,
                    this.Text81_Sum1,
                    this.Text81_Sum2,
                    this.Text83_Sum,
                    this.Text84_Sum,
                    this.Text85_Sum1,
                    this.Text85_Sum2,
                    this.Text87_Sum,
                    this.Text90_Sum,
                    this.Text91_Sum1,
                    this.Text91_Sum2,
                    this.Text95_Sum,
                    this.Text96_Sum,
                    this.Text97_Sum1,
                    this.Text97_Sum2,
                    this.Text71_Sum,
                    this.Text72_Sum,
                    this.Text74_Sum1,
                    this.Text74_Sum2,
                    this.Text31_Sum,
                    this.Text32_Sum,
                    this.Text33_Sum1,
                    this.Text33_Sum2,
                    this.Text76_Sum,
                    this.Text77_Sum,
                    this.Text78_Sum1,
                    this.Text78_Sum2};
            this.sp_Registro_Sel.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("idcomuna", "idcomuna", "idcomuna", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("empresa", "empresa", "empresa", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rutemp", "rutemp", "rutemp", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("digemp", "digemp", "digemp", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("diremp", "diremp", "diremp", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("regemp", "regemp", "regemp", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("ciudad", "ciudad", "ciudad", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fonemp1", "fonemp1", "fonemp1", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("faxemp1", "faxemp1", "faxemp1", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("emaemp", "emaemp", "emaemp", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("giremp", "giremp", "giremp", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("codigo_postal", "codigo_postal", "codigo_postal", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("codigo_actividad", "codigo_actividad", "codigo_actividad", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_rep", "nombre_rep", "nombre_rep", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rut_rep", "rut_rep", "rut_rep", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("dv_rep", "dv_rep", "dv_rep", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("giro", "giro", "giro", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("oficina_sii", "oficina_sii", "oficina_sii", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_resol", "fecha_resol", "fecha_resol", typeof(DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("numero_resol", "numero_resol", "numero_resol", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("observaciones", "observaciones", "observaciones", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Comuna", "Comuna", "Comuna", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_fantasia", "nombre_fantasia", "nombre_fantasia", typeof(string))});
            this.Dictionary.DataSources.Add(this.sp_Registro_Sel);
            this.sp_conAnalisisUnidad.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("TipoComprobante", "TipoComprobante", "TipoComprobante", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("numero", "numero", "numero", typeof(long)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("linea", "linea", "linea", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("NombreCuenta", "NombreCuenta", "NombreCuenta", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("clasificacion", "clasificacion", "clasificacion", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha", "fecha", "fecha", typeof(DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("debe", "debe", "debe", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("haber", "haber", "haber", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("glosa_linea", "glosa_linea", "glosa_linea", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("ctacte", "ctacte", "ctacte", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tipo_docto", "tipo_docto", "tipo_docto", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("num_docto", "num_docto", "num_docto", typeof(long)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("vencimiento", "vencimiento", "vencimiento", typeof(DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("uni_negocio", "uni_negocio", "uni_negocio", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("UnidadNegocio", "UnidadNegocio", "UnidadNegocio", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("item", "item", "item", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("coditem", "coditem", "coditem", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(int))});
            this.sp_conAnalisisUnidad.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@fecini", 4, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@fecfin", 4, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@uninegini", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@uninegfin", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@ctaini", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@ctafin", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@itemini", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@itemfin", 8, 0)});
            this.Dictionary.DataSources.Add(this.sp_conAnalisisUnidad);
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("ConexiónPeldarexAlremex", "ConexiónPeldarexAlremex", "Initial Catalog=PELDAREX_7;Integrated Security=False;Data Source=reports-db.example;Persist Security Info=False", false));
            this.sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
            this.sp_conAnalisisUnidad.Connecting += new System.EventHandler(this.Getsp_conAnalisisUnidad_SqlCommand);
        }
    }
}
